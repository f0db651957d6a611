' Keeps per-device bolt counters in a SQLite HISTORY table, with one row for each DateTime string
' and device name. Each function first copies a template ASD.db from the application's DB folder
' into Data_Path when no database exists there. It then opens its own connection, runs one
' statement, and closes and disposes the connection before returning. Insert_Bolt_Data_To_Database
' must create the row first, because the update only adds to the counters of an existing row and
' the read only fetches them; neither creates a row. Failures are caught and reported as False or
' as an "Error" array rather than thrown.
Imports System.Data.SQLite
Imports HslCommunication
Imports System.IO
Imports HslCommunication.Profinet.Melsec
Imports System.Drawing.Imaging
Imports Vision_Inspection
Imports TELVIRIX_Logger
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class ASD
    Implements IDisposable


    ''' <summary>
    ''' Adds a HISTORY row keyed by the given DateTime string and device name, with no counter
    ''' values supplied. Returns True only when the insert runs without an exception.
    ''' </summary>
    Private Function Insert_Bolt_Data_To_Database(Datetime As String, Device_Name As String) As Boolean
        Dim Result As Boolean = False
        Dim Connection As SQLiteConnection
        Dim Command As SQLiteCommand
        Dim SQL_Command As String

        ' Creates the database on first use by copying the bundled template, so the open below
        ' finds the HISTORY table.
        If Not File.Exists(Data_Path & "ASD.db") Then
            Call File.Copy(System.AppDomain.CurrentDomain.BaseDirectory & "\DB\ASD.db", Data_Path & "ASD.db")
        End If

        Connection = New SQLiteConnection("Data Source = " & Data_Path & "ASD.db")
        ' An open failure is swallowed here; the State check below then routes the call to the
        ' False branch.
        Try
            Call Connection.Open()
        Catch ex As System.Exception
            Result = False
        End Try

        'Update history record data
        SQL_Command = ""
        If Connection.State = ConnectionState.Open Then
            SQL_Command = "INSERT INTO HISTORY ([DateTime], Device_Name) VALUES (@DateTime, @Device_Name)"
            Command = New SQLiteCommand(SQL_Command, Connection)
            Call Command.Parameters.AddWithValue("@DateTime", Datetime)
            Call Command.Parameters.AddWithValue("@Device_Name", Device_Name)
            Try
                ' Any SQL error from the insert lands in the Catch and turns the result into False
                ' instead of propagating.
                Call Command.ExecuteNonQuery()
                Result = True
            Catch ex As System.Exception
                Result = False
            End Try
            Call Command.Dispose()
        Else
            Result = False
        End If

        Try
            ' Errors while closing are ignored, so the returned value reflects only the insert.
            Call Connection.Close()
            Call Connection.Dispose()
        Catch ex As System.Exception
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Adds Total, Auto_Size, Manual_Size and NG_Size to the four counters of one channel in the
    ''' matching row. Returns True whenever the statement runs without an exception, even when no
    ''' row matches and nothing changes.
    ''' </summary>
    Private Function Update_Bolt_Data_To_Database(Datetime As String, Device_Name As String, Channel_ID As Integer, Total As Integer, Auto_Size As Integer, Manual_Size As Integer, NG_Size As Integer) As Boolean
        Dim Result As Boolean = False
        Dim Connection As SQLiteConnection
        Dim Command As SQLiteCommand
        Dim SQL_Command As String

        If Not File.Exists(Data_Path & "ASD.db") Then
            Call File.Copy(System.AppDomain.CurrentDomain.BaseDirectory & "\DB\ASD.db", Data_Path & "ASD.db")
        End If

        Connection = New SQLiteConnection("Data Source = " & Data_Path & "ASD.db")
        Try
            Call Connection.Open()
        Catch ex As System.Exception
            Result = False
        End Try

        'Update history record data
        SQL_Command = ""
        If Connection.State = ConnectionState.Open Then
            ' Column names cannot be bound as parameters, so the channel number is spliced into
            ' each name. For example, Channel_ID 2 with Total 5 yields Channel_2_Threshold_Total =
            ' Channel_2_Threshold_Total + 5. The sums are computed in SQL, so repeated calls
            ' accumulate.
            SQL_Command = "UPDATE HISTORY SET Channel_" & Channel_ID.ToString & "_Threshold_Total = Channel_" & Channel_ID.ToString & "_Threshold_Total + " & Total.ToString &
                ", Channel_" & Channel_ID.ToString & "_Threshold_Auto_Size = Channel_" & Channel_ID.ToString & "_Threshold_Auto_Size + " & Auto_Size.ToString &
                ", Channel_" & Channel_ID.ToString & "_Threshold_Manual_Size = Channel_" & Channel_ID.ToString & "_Threshold_Manual_Size + " & Manual_Size.ToString &
                ", Channel_" & Channel_ID.ToString & "_Threshold_NG = Channel_" & Channel_ID.ToString & "_Threshold_NG + " & NG_Size.ToString &
                " WHERE [DateTime] = @DateTime AND Device_Name = @Device_Name;"
            Command = New SQLiteCommand(SQL_Command, Connection)
            ' The row key is bound as parameters, while only the integer counts and the channel
            ' number are concatenated into the text.
            Call Command.Parameters.AddWithValue("@DateTime", Datetime)
            Call Command.Parameters.AddWithValue("@Device_Name", Device_Name)
            Try
                Call Command.ExecuteNonQuery()
                Result = True
            Catch ex As System.Exception
                Result = False
            End Try
            Call Command.Dispose()
        Else
            Result = False
        End If

        Try
            Call Connection.Close()
            Call Connection.Dispose()
        Catch ex As System.Exception
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Returns one channel's four counters as strings, ordered total, auto, manual, NG. Returns a
    ''' one-element array holding "Error" when the database cannot be opened or no row matches.
    ''' Callers can tell the two outcomes apart by the array length.
    ''' </summary>
    Private Function Read_Bolt_Data_From_DB(Datetime As String, Device_Name As String, Channel_ID As Integer) As String()
        Dim Result() As String
        Dim Connection As SQLiteConnection
        Dim SQL_Command As String
        Dim DataAdapter As SQLiteDataAdapter
        Dim TimeDS As DataSet
        Dim Table As DataTable

        If Not File.Exists(Data_Path & "ASD.db") Then
            Call File.Copy(System.AppDomain.CurrentDomain.BaseDirectory & "\DB\ASD.db", Data_Path & "ASD.db")
        End If

        Connection = New SQLiteConnection("Data Source = " & Data_Path & "ASD.db")
        Try
            Call Connection.Open()
        Catch ex As System.Exception
        End Try

        If Connection.State = ConnectionState.Open Then
            SQL_Command = "SELECT * FROM HISTORY WHERE [DateTime] = @DateTime AND Device_Name = @Device_Name;"
            TimeDS = New DataSet
            DataAdapter = New SQLiteDataAdapter
            DataAdapter.SelectCommand = New SQLiteCommand(SQL_Command, Connection)
            Call DataAdapter.SelectCommand.Parameters.AddWithValue("@DateTime", Datetime)
            Call DataAdapter.SelectCommand.Parameters.AddWithValue("@Device_Name", Device_Name)
            Call Fill_Or_Dispose(DataAdapter, TimeDS, Connection)
            Table = TimeDS.Tables(0)
            ' Only the first matching row is read; any further rows with the same key are ignored.
            If Table.Rows.Count > 0 Then
                ReDim Result(3)
                ' Channel numbers 1 to 4 each map to their own fixed set of column names.
                Select Case Channel_ID

                    Case 1
                        Result(0) = Table.Rows(0)("Channel_1_Threshold_Total").ToString
                        Result(1) = Table.Rows(0)("Channel_1_Threshold_Auto_Size").ToString
                        Result(2) = Table.Rows(0)("Channel_1_Threshold_Manual_Size").ToString
                        Result(3) = Table.Rows(0)("Channel_1_Threshold_NG").ToString

                    Case 2
                        Result(0) = Table.Rows(0)("Channel_2_Threshold_Total").ToString
                        Result(1) = Table.Rows(0)("Channel_2_Threshold_Auto_Size").ToString
                        Result(2) = Table.Rows(0)("Channel_2_Threshold_Manual_Size").ToString
                        Result(3) = Table.Rows(0)("Channel_2_Threshold_NG").ToString

                    Case 3
                        Result(0) = Table.Rows(0)("Channel_3_Threshold_Total").ToString
                        Result(1) = Table.Rows(0)("Channel_3_Threshold_Auto_Size").ToString
                        Result(2) = Table.Rows(0)("Channel_3_Threshold_Manual_Size").ToString
                        Result(3) = Table.Rows(0)("Channel_3_Threshold_NG").ToString

                    Case 4
                        Result(0) = Table.Rows(0)("Channel_4_Threshold_Total").ToString
                        Result(1) = Table.Rows(0)("Channel_4_Threshold_Auto_Size").ToString
                        Result(2) = Table.Rows(0)("Channel_4_Threshold_Manual_Size").ToString
                        Result(3) = Table.Rows(0)("Channel_4_Threshold_NG").ToString

                End Select
            Else
                ReDim Result(0)
                Result(0) = "Error"
            End If
            ' The command, adapter and dataset are released before the connection is closed below.
            Call DataAdapter.SelectCommand.Dispose()
            Call DataAdapter.Dispose()
            Call TimeDS.Dispose()
        Else
            ReDim Result(0)
            Result(0) = "Error"
        End If

        Try
            Call Connection.Close()
            Call Connection.Dispose()
        Catch ex As System.Exception
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Only suppresses finalization and releases nothing itself. Each database function already
    ''' closes and disposes its own connection.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Call GC.SuppressFinalize(Me)
    End Sub
End Class
