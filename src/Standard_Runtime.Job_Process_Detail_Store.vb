Imports System.Data.Common
Imports System.Data.SQLite
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Database Code"

    ''' <summary>
    ''' Returns True only after the commit succeeds. The rows go to Data_Path\Result\Result.db
    ''' (copied from the template when missing).
    ''' </summary>
    Private Function Store_Job_Process_Detail_Data_To_Database(Job_Process_Detail_DataTable As DataTable) As Boolean

        Store_Job_Process_Detail_Data_To_Database = False

        'Open SQLite Database
        Dim SQLite_ConnectString As String = Result_Connection_String(Result_DB)
        Dim SQLite_Connect As New SQLiteConnection(SQLite_ConnectString)   ' Create SQLite Connection

        Try
            SQLite_Connect.Open()                                               ' Open SQLite Connection

        Catch ex As Exception

            SQLite_Connect.Dispose()                                            ' SQLite Connection Dispose

            Store_Job_Process_Detail_Data_To_Database = False

            Return Store_Job_Process_Detail_Data_To_Database

        End Try

        Dim SQLite_Command As DbCommand = SQLite_Connect.CreateCommand() 'SQLite Create Command
        ' All rows go in under one transaction. Any failed insert rolls back every row of the
        ' call, so none of the table is saved.
        Dim SQLite_Transaction As SQLiteTransaction = SQLite_Connect.BeginTransaction() 'Create SQLite Transaction

        Try
            ' The 29 "?" placeholders are bound by position, so this column list must stay in the
            ' same order as the columns of the table passed in. Adding a column means changing
            ' this list, the placeholder count and both loop bounds together.
            SQLite_Command.CommandText = "INSERT INTO Job_Process_Detail (" & "UPDATE_TIME," & "USER_NAME," & "JOB_ID," & "JOB_NAME," & "JOB_CODE," & "PROCESS_NO," & "PROCESS_NAME," & "PROCESS_STATUS," & "PSET_TYPE," & "PROCESS_ID," & "ACTION_CODE," & "STATION_NAME," & "ACTION_NAME," & "ACTION_KEY," & "PROCESS_TYPE," & "PROCESS_TYPE_NAME," & "ACTION_STATUS," & "ACTION_SCORE," & "PSET_NAME," & "EXTRA_CODE_01," & "EXTRA_CODE_02," & "EXTRA_CODE_03," & "EXTRA_CODE_04," & "EXTRA_CODE_05," & "EXTRA_CODE_06," & "EXTRA_CODE_07," & "EXTRA_CODE_08," & "EXTRA_CODE_09," & "EXTRA_CODE_10" & ") VALUES (" & "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?,?," & "?,?,?,?,?,?,?,?,?" & ")"

            ' 0 To 28 gives 29 parameters, one per placeholder. The inner loop below uses the same
            ' bound.
            For Param_Index As Integer = 0 To 28

                'Add Parameter
                Dim Param As DbParameter = SQLite_Command.CreateParameter
                SQLite_Command.Parameters.Add(Param)

            Next

            Dim Row_Count As Integer = Job_Process_Detail_DataTable.Rows.Count

            For i As Integer = 0 To Row_Count - 1
                For j As Integer = 0 To 28

                    ' Values are read by column index, not by name, and stored as text through
                    ' ToString, so the Short columns are written as strings. The same 29
                    ' parameters are reused for every row and overwritten each time.
                    SQLite_Command.Parameters(j).Value = Job_Process_Detail_DataTable.Rows(i).ItemArray(j).ToString()

                Next

                SQLite_Command.ExecuteNonQuery()               'SQLite Command Execute Non Query 
            Next

            SQLite_Transaction.Commit()                    'SQLite Transaction Commit

            Store_Job_Process_Detail_Data_To_Database = True

        Catch ex As Exception

            SQLite_Transaction.Rollback()                  ' SQLite Transaction Rollback

            Store_Job_Process_Detail_Data_To_Database = False

        End Try

        ' Errors while disposing are swallowed so that the connection below is still closed.
        Try
            SQLite_Command.Dispose()                       'SQLite Command Dispose
            SQLite_Transaction.Dispose()                   'SQLite Transaction Dispose

        Catch ex As Exception

        End Try

        Try
            SQLite_Connect.Close()                         ' SQLite Connection Close
            SQLite_Connect.Dispose()                       ' SQLite Connection Dispose

        Catch ex As Exception

        End Try

        Return Store_Job_Process_Detail_Data_To_Database

    End Function

#End Region

#Region "Create Job Process Detail Temp DataTable"

    ''' <summary>
    ''' Builds one "Process_Start" row for each process of Job_ID whose type in column 5 is above
    ''' zero. Job_Extra_Code must hold at least 10 entries, because indexes 0 to 9 are read for
    ''' every row.
    ''' </summary>
    Private Sub Create_Job_Process_Detail_Temp_DataTable(table As DataTable, Job_ID As Integer, Job_Code As String, Job_Extra_Code() As String)

        ' The previous table is disposed before it is replaced on each call.
        If Job_Process_Detail_Temp_DataTable IsNot Nothing Then
            Job_Process_Detail_Temp_DataTable.Dispose()
        End If

        'Create Job_Process_Detail Temp Table
        Job_Process_Detail_Temp_DataTable = New DataTable
        ' The order of these columns is the parameter order used by
        ' Store_Job_Process_Detail_Data_To_Database, so do not reorder them.
        Job_Process_Detail_Temp_DataTable.Columns.Add("UPDATE_TIME", GetType(String)) 'Create Update Time Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("USER_NAME", GetType(String)) 'Create User_Name Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("JOB_ID", GetType(String)) 'Create Job_ID Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("JOB_NAME", GetType(String)) 'Create Job_Name Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("JOB_CODE", GetType(String)) 'Create Job_Code Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("PROCESS_NO", GetType(String)) 'Create Process No Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("PROCESS_NAME", GetType(String)) 'Create Process Name Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("PROCESS_STATUS", GetType(String)) 'Create Process Status Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("PSET_TYPE", GetType(String)) 'Create Pset Type Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("PROCESS_ID", GetType(String)) 'Create Process ID Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("ACTION_CODE", GetType(String)) 'Create Action Code Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("STATION_NAME", GetType(String)) 'Create Station_Name Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("ACTION_NAME", GetType(String)) 'Create Action Name Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("ACTION_KEY", GetType(String)) 'Create Action Key Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("PROCESS_TYPE", GetType(Short)) 'Create Process Type Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("PROCESS_TYPE_NAME", GetType(String)) 'Create Process Type Name Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("ACTION_STATUS", GetType(String)) 'Create Action Status Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("ACTION_SCORE", GetType(Short)) 'Create Action Score Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("PSET_NAME", GetType(String)) 'Create Pset Name Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("EXTRA_CODE_01", GetType(String)) 'Create Extra Code 01 Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("EXTRA_CODE_02", GetType(String)) 'Create Extra Code 02 Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("EXTRA_CODE_03", GetType(String)) 'Create Extra Code 03 Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("EXTRA_CODE_04", GetType(String)) 'Create Extra Code 04 Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("EXTRA_CODE_05", GetType(String)) 'Create Extra Code 05 Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("EXTRA_CODE_06", GetType(String)) 'Create Extra Code 06 Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("EXTRA_CODE_07", GetType(String)) 'Create Extra Code 07 Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("EXTRA_CODE_08", GetType(String)) 'Create Extra Code 08 Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("EXTRA_CODE_09", GetType(String)) 'Create Extra Code 09 Column
        Job_Process_Detail_Temp_DataTable.Columns.Add("EXTRA_CODE_10", GetType(String)) 'Create Extra Code 10 Column

        ' The time is taken once, so every row built in this call shares the same UPDATE_TIME.
        Dim Update_Time As String = Format(Now, "yyyy/MM/dd-HH:mm:ss")

        ' Job_ID is an Integer, so the filter is a numeric comparison. If no rows match, nothing
        ' is stored.
        Dim Row() As DataRow = table.Select("JOB_ID=" & Job_ID.ToString())

        Dim Is_Output_File As Boolean = (Row.Length > 0)                                                        ' Check Is Output File

        If Is_Output_File Then

            Dim Max_Process As Integer = Row.Length - 1                                                         ' Get Max Process Count (Max Process Count = (Row Length - 1))

            For i As Integer = 0 To Max_Process                                                                 ' Loop All Job Process

                Dim Has_Action As Boolean = CInt(Row(i)(5)) > 0      'Check Process Has Action (Process Type > 0)

                If Has_Action Then

                    Dim PsetType As Integer = Read_Pset_Type(Pset_DataTable, CInt(Row(i).Item(5)))

                    ' Only the first action is used. An empty list still splits into one empty
                    ' element, so index 0 always exists.
                    Dim Action_List() As String = Row(i).Item(6).ToString.Split(","c)                               'Split Action List (Separator = ",")

                    ' Add Job Process Detail Temp Table
                    Job_Process_Detail_Temp_DataTable.Rows.Add(Update_Time, User_Name, Job_ID, Current_Job_Name, Job_Code, Row(i).Item(1), Row(i).Item(2), "", PsetType, System.Guid.NewGuid.ToString, Action_List(0), "MachineName", "Process", "0", 0, "", "Process_Start", 0, "Process_Start", Job_Extra_Code(0), Job_Extra_Code(1), Job_Extra_Code(2), Job_Extra_Code(3), Job_Extra_Code(4), Job_Extra_Code(5), Job_Extra_Code(6), Job_Extra_Code(7), Job_Extra_Code(8), Job_Extra_Code(9))

                End If

            Next

            ' This can run with an empty table when every matching process has type zero or less.
            Store_Job_Process_Detail_Temp_Data_To_Database(Job_Process_Detail_Temp_DataTable)

        End If

        ' The timer is disabled whether or not any rows were found.
        Screen_Protect_Timer.Enabled = False

        Dim Has_Output_Excel_File As Boolean = Current_Job_Excel_Output_Signal > 0

        If Has_Output_Excel_File Then

            Try
                ' For example, job code "J01" gives "J01-" followed by 14 digits of year, month,
                ' day, hour, minute and second. When the signal is zero or less, the previous file
                ' name is left unchanged.
                Current_Job_Excel_FileName = Current_Job_Code & "-" & Format(DateTime.Now, "yyyyMMddHHmmss") 'Set Excel Output FileName 
            Catch ex As Exception

                Current_Job_Excel_FileName = ""

            End Try

        End If

    End Sub

#End Region

End Class
