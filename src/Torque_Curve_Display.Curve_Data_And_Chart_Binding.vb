' Loads stored torque curves from an SQLite file and binds them to a chart when a background
' worker finishes. Read_Curve_Data_From_DB selects a result's rows and passes them to
' Curve_Points, which builds an Angle/Torque table; it returns Nothing when there is nothing to
' plot. The completion handler binds each non-null table in Detail_DataTable to a pair of chart
' series. Data_Output and StrToHexByte separately pull a field out of a raw byte message at a PID
' marker and turn hex text into bytes.
Imports System.ComponentModel
Imports System.Data.SQLite

Partial Public Class Torque_Curve_Display
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Chart_Display_BackgroundWorker"

    Private Sub Chart_Display_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Chart_Display_BackgroundWorker.RunWorkerCompleted

        Dim i As Integer
        Dim Any_Data As Boolean

        ' Each curve i feeds two adjacent series, 2*i and 2*i+1, from the same table, so curve 1
        ' uses series 2 and 3; a curve whose table is Nothing leaves its series as they were.
        For i = 0 To Curve_Count - 1
            Any_Data = Not (Detail_DataTable(i) Is Nothing)

            If (Any_Data) Then
                Torque_Curve_ChartControl.Series(2 * i).DataSource = Detail_DataTable(i)
                Torque_Curve_ChartControl.Series(2 * i).ArgumentDataMember = Detail_DataTable(i).Columns("Angle").ToString
                Torque_Curve_ChartControl.Series(2 * i).ValueDataMembers(0) = Detail_DataTable(i).Columns("Torque").ToString

                'torque curve cross header
                Torque_Curve_ChartControl.Series(2 * i).CrosshairLabelPattern = "{V:N2} " & rm.GetString("ValueNm:H") & "{A}" & rm.GetString("Angle:W") & ""

                Torque_Curve_ChartControl.Series(2 * i + 1).DataSource = Detail_DataTable(i)
                Torque_Curve_ChartControl.Series(2 * i + 1).ArgumentDataMember = Detail_DataTable(i).Columns("Angle").ToString
                Torque_Curve_ChartControl.Series(2 * i + 1).ValueDataMembers(0) = Detail_DataTable(i).Columns("Torque").ToString

                'torque data cross header
                Torque_Curve_ChartControl.Series(2 * i + 1).CrosshairLabelPattern = "{V:N2} " & rm.GetString("ValueNm:H") & "{A}" & rm.GetString("Torque:H") & ""

            End If
        Next

    End Sub

    Private Function Read_Curve_Data_From_DB(Curve_GUID As String) As DataTable
        Dim dt As DataTable
        Dim cmd As SQLiteCommand
        Dim adp As SQLiteDataAdapter
        Dim ds As DataSet
        Dim with_any_data As Boolean
        Dim Is_Open As Boolean

        Dim conn1 As SQLiteConnection
        ' The curves are Data_Path\Result\Curve_Data.db / Curve_Data (docs/DATA_LAYOUT.md 3.3).
        Dim DB_Name As String = "Data Source=" & Program.Data_Path & "\Result\Curve_Data.db"

        'open SQLite database
        conn1 = New SQLiteConnection(DB_Name)

        ' Open errors are swallowed, and the connection state checked next decides whether to
        ' query, so a file that cannot be opened gives Nothing instead of an exception.
        Try
            conn1.Open()
        Catch ex As Exception
        End Try

        Is_Open = conn1.State = ConnectionState.Open

        If (Is_Open) Then
            Dim sql As String = ""

            ' The curve of a result: its rows by Result_ID (the step's PROCESS_ID).
            sql = "SELECT * FROM Curve_Data WHERE Result_ID = @Result_ID"

            ds = New DataSet
            adp = New SQLiteDataAdapter

            cmd = New SQLiteCommand(sql, conn1)
            ' The key is trimmed so surrounding blanks do not stop the match.
            cmd.Parameters.AddWithValue("@Result_ID", Curve_GUID.Trim)
            adp.SelectCommand = cmd
            Fill_Or_Dispose(adp, ds, conn1)

            ' An empty points table, as when the Angle or Torque row is absent, becomes Nothing
            ' below, so callers only need to test for Nothing.
            dt = Curve_Points(ds.Tables(0))

            with_any_data = dt.Rows.Count > 0

            If Not (with_any_data) Then
                dt = Nothing
            End If
        Else
            dt = Nothing
        End If

        Try
            conn1.Close()
            conn1.Dispose()
        Catch ex As Exception
        End Try

        Return dt

    End Function

#End Region

    ''' <summary>
    ''' The points of a stored curve as Angle and Torque: its Curve_Type "Angle" row and "Torque" row
    ''' each hold the values in order in Curve_Data, separated by commas, semicolons or blanks.
    ''' </summary>
    Private Shared Function Curve_Points(ByVal Rows As DataTable) As DataTable
        Dim Points As New DataTable
        Points.Columns.Add("Angle", GetType(Double))
        Points.Columns.Add("Torque", GetType(Double))
        ' The dictionary ignores case and keys each row by its trimmed Curve_Type, so a later row
        ' with the same type replaces an earlier one; Val gives 0 for an item that does not start
        ' with a number.
        Dim Values As New Dictionary(Of String, Double())(StringComparer.OrdinalIgnoreCase)
        For Each Row As DataRow In Rows.Rows
            Values(Row("Curve_Type").ToString().Trim()) = Row("Curve_Data").ToString().Split({","c, ";"c, " "c}, StringSplitOptions.RemoveEmptyEntries).
                Select(Function(Item) Val(Item)).ToArray()
        Next
        If Values.ContainsKey("Angle") AndAlso Values.ContainsKey("Torque") Then
            ' Only as many points as the shorter list holds are built, so 3 angles and 2 torques
            ' give 2 points.
            For i As Integer = 0 To Math.Min(Values("Angle").Length, Values("Torque").Length) - 1
                Points.Rows.Add(Values("Angle")(i), Values("Torque")(i))
            Next
        End If
        Return Points
    End Function

#Region "Function Data_Output(Data_Byte, Data_Str, PID)"

    Private Function Data_Output(Data_Byte() As Byte, Data_Str As String, PID As String) As String

        Dim pid_pos As Integer
        Dim Exist_PID As Boolean
        Dim start_Pos As Integer
        Dim Data_Len As Integer

        '2. Search PID_Str in Hex_string, and return front of Hex_string
        '2.1 Find pid postion in string

        Dim results As String = ""

        ' The position found in the string is used as an index into the byte array, so the string
        ' must hold one character per byte.
        pid_pos = Data_Str.IndexOf(PID)

        Exist_PID = pid_pos > -1

        If (Exist_PID) Then
            ' Three ASCII digits at offsets 5 to 7 past the PID give the value length in decimal;
            ' with "012", 12 bytes starting 17 past the PID are copied and decoded with the system
            ' default encoding.
            Data_Len = Convert.ToInt16(Chr(Data_Byte(pid_pos + 5)) & Chr(Data_Byte(pid_pos + 6)) & Chr(Data_Byte(pid_pos + 7)))

            start_Pos = pid_pos + 17

            Dim valu_byte(Data_Len - 1) As Byte

            Array.Copy(Data_Byte, start_Pos, valu_byte, 0, valu_byte.Length)

            results = System.Text.Encoding.Default.GetString(valu_byte)
        End If

        Return results

    End Function

#End Region

#Region "extracting hex group from string"

    'Convert a hexadecimal string into an array of byte
    Public Shared Function StrToHexByte(ByVal hexString As String) As Byte()
        ' Blanks are removed before pairing, so "0A 1F" becomes "0A1F" and yields bytes 10 and 31.
        hexString = hexString.Replace(" ", "")
        If (hexString.Length Mod 2) <> 0 Then
            hexString += " "
        End If

        Dim returnBytes(CInt(hexString.Length / 2 - 1)) As Byte
        For i As Integer = 0 To returnBytes.Length - 1
            returnBytes(i) = Convert.ToByte(hexString.Substring(i * 2, 2), 16)
        Next
        Return returnBytes
    End Function

#End Region

End Class
