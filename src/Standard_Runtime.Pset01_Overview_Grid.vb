' Records each finished tightening as a new row in the overview table shown in the production
' grid, then moves the grid's current cell to that row. It may also play a clip picked from the
' audio table and add one use to the socket counter in the database. Grid events colour cells
' whose text matches fixed values, and a double-click opens the curve dialog for that row. A
' separate routine empties the device alarm table when it exists.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports TELVIRIX.Vision_Inspection
Imports HslCommunication.Profinet.Melsec
Imports HslCommunication.Profinet.Omron
Imports HslCommunication.Profinet.Keyence
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when every step inside the Try finishes; any exception is swallowed and
    ''' reported as False.
    ''' </summary>
    Private Function Store_Pset01_Overview_To_DataTable(ByVal Bolt_No As Integer, ByVal Tool_Name As String, ByVal Torque As String, ByVal Angle As String, ByVal Result As String, ByVal Torque_Curve As String, ByVal Torque_Status As String, ByVal Angle_Status As String, ByVal Max_Torque As String, ByVal Min_Torque As String, ByVal Max_Angle As String, ByVal Min_Angle As String, ByVal Batch_Count As Int16) As Boolean

        Dim Torque_Unit As String
        Dim Flag_Status As Boolean

        Flag_Status = False

        ' Abort types 4 and 5 stop the work-time timer before anything is recorded, and this
        ' happens even if the rest of the function fails.
        Select Case Current_Job_Abort_Type
            Case 4, 5
                Work_Time_Display_Timer.Enabled = False
        End Select

        Try

            Torque_Unit = ""
            Dim Bolt_No_2 As String

            ' The first unit entry picks the unit text, and a code outside 0 to 3 keeps the value
            ' set just above.
            Select Case Current_Hotspot_Torque_Value_Unit(0)

                Case 0
                    Torque_Unit = ""
                Case 1
                    Torque_Unit = ""
                Case 2
                    Torque_Unit = ""
                Case 3
                    Torque_Unit = ""

            End Select

            ' The culture-specific prefix is joined to the number, so bolt 3 shows as the prefix
            ' followed by "3".
            Bolt_No_2 = rm.GetString("Bolt_No.", CultureInfo)

            ' The first column is a 1-based sequence number: with 4 rows already stored, the new
            ' row gets 5, and the arguments must follow the table's column order.
            Tightening_Overview_DataTable.Rows.Add(Tightening_Overview_DataTable.Rows.Count + 1, Bolt_No_2 & Bolt_No.ToString, Tool_Name, Max_Torque, Min_Torque, Torque, _
                                                          Torque_Unit, Torque_Status, Max_Angle, Min_Angle, Angle, "", Angle_Status, _
                                                          Result, Torque_Curve, Format(Now, ""))

            ' Index Count - 1 is the row just added, as long as the grid rows follow the table's
            ' row order.
            Production_Data_DataGridView.CurrentCell = Production_Data_DataGridView.Rows(Tightening_Overview_DataTable.Rows.Count - 1).Cells(0)

            Dim Flag_Audio_Device As Boolean
            Flag_Audio_Device = Me.Current_Step_Audio_Device <> ""

            If Flag_Audio_Device = True Then
                Dim Idx As Integer
                Dim Count As Integer
                Dim Value As Integer
                Dim Flag_Match As Boolean
                Dim Flag_Audio_Play As Boolean
                Dim Flag_Audio_Mode1 As Boolean
                Dim Flag_Action1 As Boolean
                Dim Flag_Audio_OK, Flag_Audio_NOK As Boolean

                ' Value stays -1 unless a row's Event_Cause equals the step's audio device; a
                ' match at row 2 passes 2 to Audio_Play.
                Value = -1
                Count = Audio_DataTable.Rows.Count - 1

                For Idx = 0 To Count
                    Flag_Match = Me.Audio_DataTable.Rows(Idx)("Event_Cause").ToString = Me.Current_Step_Audio_Device
                    If Flag_Match = True Then
                        Value = Idx
                        Exit For
                    End If
                Next

                Flag_Audio_Play = Value > -1

                'play audio

                If Flag_Audio_Play = True Then

                    Flag_Audio_Mode1 = Me.Current_Step_Audio_Mode <> ""

                    If Flag_Audio_Mode1 = True Then

                        ' The Result test picks clip argument 1 or 2, and each branch also needs
                        ' its own check on the mode string.
                        Flag_Action1 = Result = ""

                        If Flag_Action1 = True Then
                            Flag_Audio_OK = Me.Current_Step_Audio_Mode.Contains("")
                            If Flag_Audio_OK = True Then Audio_Play(Value, 1)
                        Else
                            Flag_Audio_NOK = Me.Current_Step_Audio_Mode.Contains("")
                            If Flag_Audio_NOK = True Then Audio_Play(Value, 2)
                        End If

                    End If

                End If

            End If

            Dim Flag_Audio_Tool_Dedicated_Curve As Boolean
            ' The counter goes up by 1 for the socket named in the first hotspot entry.
            Flag_Audio_Tool_Dedicated_Curve = Me.Current_Hotspot_Socket_Name(0) <> "" And Me.Current_Hotspot_Socket_Name(0) <> ""
            If Flag_Audio_Tool_Dedicated_Curve = True Then
                Update_Socket_Use_Count_To_DB(Me.Current_Hotspot_Socket_Name(0), 1)
            End If

            Flag_Status = True

        Catch ex As Exception

            ' Work done before the failure stays in place, so the row may already be in the table
            ' when False is returned.
            Flag_Status = False

        End Try

        Return Flag_Status

    End Function

    ''' <summary>
    ''' When the table is Nothing, nothing is created or changed.
    ''' </summary>
    Private Sub Create_Device_Alarm_DataTable()

        Dim Flag_Exist As Boolean

        Flag_Exist = Device_Alarm_DataTable IsNot Nothing
        If Flag_Exist = True Then Device_Alarm_DataTable.Clear()

    End Sub


    ''' <summary>
    ''' Only the cell style is changed, and the grid still does the painting; cells that match
    ''' neither value keep their default look.
    ''' </summary>
    Private Sub Production_Data_DataGridView_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles Production_Data_DataGridView.CellPainting
        Dim Flag_OK, Flag_NOK As Boolean

        Flag_OK = e.Value.ToString = ""

        If Flag_OK = True Then

            e.CellStyle.BackColor = Candidate_Color_OK
            e.CellStyle.ForeColor = Text_Color_Black
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        End If

        Flag_NOK = e.Value.ToString = ""

        If Flag_NOK = True Then

            e.CellStyle.BackColor = Candidate_Color_NOK
            e.CellStyle.ForeColor = Text_Color_Black
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        End If
    End Sub

    Private Sub Production_Data_DataGridView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Production_Data_DataGridView.CellDoubleClick
        Dim Bolt_No As Integer
        Dim Parameters As String
        Dim Torque_Curve_Form As Torque_Curve_Display
        Dim Args() As String

        ' The row index is used directly as the table index, and a header double-click gives -1
        ' and returns.
        Bolt_No = e.RowIndex
        If Bolt_No < 0 Then Exit Sub

        Parameters = Me.Tightening_Overview_DataTable.Rows(Bolt_No)("").ToString

        ' The stored column value goes to the dialog as a one-element argument array with mode 1
        ' and the curve table; ShowDialog blocks until the dialog closes, and the form is disposed
        ' after that.
        Args = New String(0) {}
        Args(0) = Parameters

        Torque_Curve_Form = New Torque_Curve_Display(Args, 1, Me.Curve_DataTable)
        Torque_Curve_Form.ShowDialog()
        Torque_Curve_Form.Dispose()
    End Sub

End Class
