' Stores job process records in the temporary result SQLite database, whose connection string
' comes from Result_Connection_String(Temp_Result_DB). Each function opens its own connection,
' runs its statements, then closes and disposes it, reporting database failures as False. One
' function bulk-inserts table rows inside a transaction, one updates the row keyed by job and step
' ID, and one sets a job's status to '2'. The only things they share are Temp_Result_DB and
' Result_Connection_String, and no call order is required between them.
Imports System.IO
Imports System.Data.Common
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
Imports DevExpress.XtraRichEdit.Model
Imports HslCommunication
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Design Update"
#End Region
    ''' <summary>
    ''' Writes every row of the table into Temp_Result.db / Job_Process_Detail in one transaction, so either all
    ''' rows are stored or none are. Returns False if the file cannot be opened or any insert fails.
    ''' </summary>
    Private Function Store_Job_Process_Detail_Temp_Data_To_Database(Job_Process_Detail_Temp_DataTable As DataTable) As Boolean
        ' The result defaults to False, so every path reports failure unless the commit is
        ' reached.
        Store_Job_Process_Detail_Temp_Data_To_Database = False
        'Job Process Detail Temp Data
        Dim ConnectionString As String = Result_Connection_String(Temp_Result_DB)
        Dim sqlConnection As New SQLiteConnection(ConnectionString)
        Dim cmd As DbCommand
        Dim transaction As SQLiteTransaction

        ' If the file cannot be opened, the connection is disposed and the function returns before
        ' any command or transaction exists.
        Try
            sqlConnection.Open()
        Catch sqlex As Exception
            sqlConnection.Dispose()
            Store_Job_Process_Detail_Temp_Data_To_Database = False
            Return False
        End Try

        cmd = sqlConnection.CreateCommand()
        ' The command runs on the connection that owns this transaction, so every insert in the
        ' loop belongs to it instead of committing on its own.
        transaction = sqlConnection.BeginTransaction()

        Try
            ' The placeholders are positional, so this column list must follow the DataTable's
            ' column order, because values are bound by index 0 to 28.
            cmd.CommandText = "INSERT INTO Job_Process_Detail (UPDATE_TIME, USER_NAME, JOB_ID, JOB_NAME, JOB_CODE, PROCESS_NO, PROCESS_NAME, PROCESS_STATUS, PSET_TYPE, PROCESS_ID, ACTION_CODE, STATION_NAME, ACTION_NAME, ACTION_KEY, PROCESS_TYPE, PROCESS_TYPE_NAME, ACTION_STATUS, ACTION_SCORE, PSET_NAME, EXTRA_CODE_01, EXTRA_CODE_02, EXTRA_CODE_03, EXTRA_CODE_04, EXTRA_CODE_05, EXTRA_CODE_06, EXTRA_CODE_07, EXTRA_CODE_08, EXTRA_CODE_09, EXTRA_CODE_10) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            Dim Create_By_id As DbParameter

            ' The 29 unnamed parameters are created once and reused for every row, with only their
            ' Value changing.
            For i = 0 To 28
                Create_By_id = cmd.CreateParameter()

                cmd.Parameters.Add(Create_By_id)
            Next

            ' With an empty table no insert runs, so the empty transaction commits and the
            ' function returns True.
            For i = 0 To Job_Process_Detail_Temp_DataTable.Rows.Count - 1

                For j = 0 To 28
                    ' Each cell is converted with ToString, so a DBNull cell is stored as an empty
                    ' string and numbers are stored as text. The table needs at least 29 columns,
                    ' and any columns past index 28 are ignored.
                    cmd.Parameters(j).Value = Job_Process_Detail_Temp_DataTable.Rows(i).Item(j).ToString
                Next
                cmd.ExecuteNonQuery()

            Next

            transaction.Commit()
            Store_Job_Process_Detail_Temp_Data_To_Database = True
        Catch ex As Exception
            ' A failing row also discards the rows already inserted in this call. For example, if
            ' row 3 of 5 fails, rows 1 and 2 are rolled back too.
            transaction.Rollback()
            Store_Job_Process_Detail_Temp_Data_To_Database = False
        End Try

        ' Cleanup errors are swallowed so they cannot change the result that was already set.
        Try
            cmd.Dispose()
            transaction.Dispose()
        Catch ex As Exception

        End Try

        Try
            sqlConnection.Close()
            sqlConnection.Dispose()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Overwrites 18 fields of the Job_Process_Detail_Temp rows that match both Job_ID and Step_ID,
    ''' taking the values from array positions 0 to 17 in the order of the SET list. It returns True
    ''' when the statement runs without error, even if no row matched.
    ''' </summary>
    Private Function Update_Job_Process_Detail_Temp_Database(Job_Process_Detail_Temp_Data() As String, Job_ID As Integer, Step_ID As Integer) As Boolean
        Update_Job_Process_Detail_Temp_Database = False
        Dim ConnectionString As String = Result_Connection_String(Temp_Result_DB)

        Dim Str_Update_Job_Process_Detail_Temp As String

        Dim SqliteConn As New SQLiteConnection(ConnectionString)
        Dim SqliteCmd As SQLiteCommand
        Dim Sql_Command_Exe_Status As Boolean

        ' A failed Open is caught here, and the state check below then skips the update and
        ' returns False.
        Try
            SqliteConn.Open()
        Catch ex As Exception
            Update_Job_Process_Detail_Temp_Database = False

        End Try

        Str_Update_Job_Process_Detail_Temp = ""
        Sql_Command_Exe_Status = SqliteConn.State = ConnectionState.Open

        If Sql_Command_Exe_Status = True Then
            Str_Update_Job_Process_Detail_Temp = "Update Job_Process_Detail_Temp set Process_ID=@Process_ID, LOT_ID=@LOT_ID, D_NO=@D_NO" &
                ", INSP_VER=@INSP_VER, LINE_NO=@LINE_NO, MC_NO=@MC_NO, PROCESS_NO=@PROCESS_NO" &
                ", HANSU_CODE=@HANSU_CODE, HANSU_VALUE=@HANSU_VALUE, MODEL_CODE=@MODEL_CODE, PROD_NAME=@PROD_NAME" &
                ", PACKAGE_CODE=@PACKAGE_CODE, PCB_CODE=@PCB_CODE, PCB_REV=@PCB_REV, LOT_QTY=@LOT_QTY" &
                ", MFG_DATE=@MFG_DATE, PCB_SEAL_NO=@PCB_SEAL_NO, INPUT_DATE=@INPUT_DATE where Job_ID=@Job_ID and Step_ID=@Step_ID"

            SqliteCmd = New SQLiteCommand(Str_Update_Job_Process_Detail_Temp, SqliteConn)
            ' The array must hold at least 18 entries, since index 17 is read for INPUT_DATE.
            ' These reads sit outside any Try, so a shorter array throws to the caller.
            SqliteCmd.Parameters.AddWithValue("@Process_ID", Job_Process_Detail_Temp_Data(0))
            SqliteCmd.Parameters.AddWithValue("@LOT_ID", Job_Process_Detail_Temp_Data(1))
            SqliteCmd.Parameters.AddWithValue("@D_NO", Job_Process_Detail_Temp_Data(2))
            SqliteCmd.Parameters.AddWithValue("@INSP_VER", Job_Process_Detail_Temp_Data(3))
            SqliteCmd.Parameters.AddWithValue("@LINE_NO", Job_Process_Detail_Temp_Data(4))
            SqliteCmd.Parameters.AddWithValue("@MC_NO", Job_Process_Detail_Temp_Data(5))
            SqliteCmd.Parameters.AddWithValue("@PROCESS_NO", Job_Process_Detail_Temp_Data(6))
            SqliteCmd.Parameters.AddWithValue("@HANSU_CODE", Job_Process_Detail_Temp_Data(7))
            SqliteCmd.Parameters.AddWithValue("@HANSU_VALUE", Job_Process_Detail_Temp_Data(8))
            SqliteCmd.Parameters.AddWithValue("@MODEL_CODE", Job_Process_Detail_Temp_Data(9))
            SqliteCmd.Parameters.AddWithValue("@PROD_NAME", Job_Process_Detail_Temp_Data(10))
            SqliteCmd.Parameters.AddWithValue("@PACKAGE_CODE", Job_Process_Detail_Temp_Data(11))
            SqliteCmd.Parameters.AddWithValue("@PCB_CODE", Job_Process_Detail_Temp_Data(12))
            SqliteCmd.Parameters.AddWithValue("@PCB_REV", Job_Process_Detail_Temp_Data(13))
            SqliteCmd.Parameters.AddWithValue("@LOT_QTY", Job_Process_Detail_Temp_Data(14))
            SqliteCmd.Parameters.AddWithValue("@MFG_DATE", Job_Process_Detail_Temp_Data(15))
            SqliteCmd.Parameters.AddWithValue("@PCB_SEAL_NO", Job_Process_Detail_Temp_Data(16))
            SqliteCmd.Parameters.AddWithValue("@INPUT_DATE", Job_Process_Detail_Temp_Data(17))
            ' Job and step IDs are bound as their decimal text, for example 42 becomes "42".
            SqliteCmd.Parameters.AddWithValue("@Job_ID", Job_ID.ToString)
            SqliteCmd.Parameters.AddWithValue("@Step_ID", Step_ID.ToString)

            Try

                SqliteCmd.ExecuteNonQuery()
                Update_Job_Process_Detail_Temp_Database = True

            Catch ex As Exception
                Update_Job_Process_Detail_Temp_Database = False

            End Try

            SqliteCmd.Dispose()
        Else
            Update_Job_Process_Detail_Temp_Database = False
        End If

        ' Close and Dispose errors are ignored, so the result already set is kept.
        Try
            SqliteConn.Close()
            SqliteConn.Dispose()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Sets Status to the text '2' on Job_Process rows whose Job_ID equals the given code. It
    ''' returns True whenever the statement executes, including when zero rows match.
    ''' </summary>
    Private Function Update_Job_Code_Database(Job_Code As String) As Boolean
        Update_Job_Code_Database = False
        Dim ConnectionString As String = Result_Connection_String(Temp_Result_DB)
        Dim str_Query As String

        Dim SqliteConn As New SQLiteConnection(ConnectionString)
        Dim SqliteCmd As SQLiteCommand
        Dim Sql_Command_Exe_Status As Boolean

        ' If Open fails, the State check below sees a closed connection and the function returns
        ' False without building a command.
        Try
            SqliteConn.Open()
        Catch ex As Exception
            Update_Job_Code_Database = False

        End Try

        str_Query = ""
        Sql_Command_Exe_Status = SqliteConn.State = ConnectionState.Open

        If Sql_Command_Exe_Status = True Then
            str_Query = "Update Job_Process set Status='2' where Job_ID=@Job_ID"

            SqliteCmd = New SQLiteCommand(str_Query, SqliteConn)
            SqliteCmd.Parameters.AddWithValue("@Job_ID", Job_Code)

            Try
                SqliteCmd.ExecuteNonQuery()
                Update_Job_Code_Database = True
            Catch ex As Exception
                Update_Job_Code_Database = False

            End Try

            SqliteCmd.Dispose()
        Else
            Update_Job_Code_Database = False
        End If

        ' Close and Dispose errors are ignored, just as in the other two functions.
        Try
            SqliteConn.Close()
            SqliteConn.Dispose()
        Catch ex As Exception

        End Try
    End Function
#Region "Design Update"



#End Region
End Class
