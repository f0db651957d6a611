' Keeps job-process data in local SQLite files. Each routine builds a connection string from the
' separator setting, a folder path, a file name and the connection-string suffix setting. It opens
' the connection, runs one statement or one batch, then closes and disposes it in separate guarded
' steps, logging every exception to both error logs. The temporary job database is copied from an
' empty template when its file is missing, so the read routine and the store routine work on the
' same file whichever runs first.
Imports System.Data.SQLite
Imports System.IO
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraReports.UI
Imports Microsoft.VisualBasic.ApplicationServices
Imports Newtonsoft.Json
Imports System.IO.Directory
Imports DevExpress.XtraSplashScreen
Imports System.Data.OleDb


Partial Module Program

#Region "General Data Control"
    ''' <summary>
    ''' Runs the table-creation SQL kept in settings against the named settings database; returns
    ''' True only when that statement executes without an exception.
    ''' </summary>
    Private Function Add_Protocol_Module_Data_Table(Settings_DB_Name) As Boolean
        Add_Protocol_Module_Data_Table = False
        Dim Settings_DB_Connection_Str As String = My.Settings.Seperator.ToString + Settings_Path + Settings_DB_Name + My.Settings.SQLite_Connection_Str.ToString
        Dim Settings_DB_Connection As SQLiteConnection = New SQLiteConnection(Settings_DB_Connection_Str)
        Dim sql As String
        Dim Settings_DB_Connection_State As Boolean = False
        Try
            Settings_DB_Connection.Open()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
            Return False
        End Try
        ' Open can return without throwing yet leave the connection closed, so the state is
        ' checked before any command is built.
        Settings_DB_Connection_State = Settings_DB_Connection.State = ConnectionState.Open
        If Settings_DB_Connection_State = True Then
            sql = My.Settings.Add_Protocol_Data_Table
            Dim Settings_DB_Create_Table_Command As New SQLite.SQLiteCommand(sql, Settings_DB_Connection)
            Try
                Settings_DB_Create_Table_Command.ExecuteNonQuery()
                Add_Protocol_Module_Data_Table = True
            Catch ex As Exception
                WriteError(ex.ToString)
                Write_Add_On_Error_Log(ex.ToString)
                Add_Protocol_Module_Data_Table = False
            End Try
        End If
        ' Close and Dispose sit in separate Try blocks, so a failure in one still lets the other
        ' run, and neither changes the result already set.
        Try
            Settings_DB_Connection.Close()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
        End Try
        Try
            Settings_DB_Connection.Dispose()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Sets one column to the same value in every row of the table, because the statement has no
    ''' WHERE clause.
    ''' </summary>
    Private Function Update_New_Data_Column_Database(Data_DB_Name, Table_Name, Column_Name, Column_Value) As Boolean
        Update_New_Data_Column_Database = False
        Dim Data_DB_Connection_Str As String = My.Settings.Seperator.ToString + Data_Path + Data_DB_Name + My.Settings.SQLite_Connection_Str.ToString
        Dim Data_DB_Connection As SQLiteConnection = New SQLiteConnection(Data_DB_Connection_Str)
        Dim sql As String = ""
        Dim Data_DB_Connection_State As Boolean = False
        ' The value is pasted into the SQL text as given, so string values must arrive with their
        ' own quotes; for example Table_Name "T", Column_Name "C" and Column_Value "'x'" give
        ' "UPDATE T SET C = 'x';".
        Dim Column_Value_Temp As String = Column_Value
        Try
            Data_DB_Connection.Open()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
            Return False
        End Try
        Data_DB_Connection_State = Data_DB_Connection.State = ConnectionState.Open

        If Data_DB_Connection_State = True Then
            sql = "UPDATE " + Table_Name + " SET " + Column_Name + " = " + Column_Value_Temp + ";"
            Dim Settings_DB_Create_Table_Command As New SQLiteCommand(sql, Data_DB_Connection)
            Try
                Settings_DB_Create_Table_Command.ExecuteNonQuery()
                Update_New_Data_Column_Database = True
            Catch ex As Exception
                WriteError(ex.ToString)
                Write_Add_On_Error_Log(ex.ToString)
                Update_New_Data_Column_Database = False
            End Try
        End If
        Try
            Data_DB_Connection.Close()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
        End Try
        Try
            Data_DB_Connection.Dispose()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
        End Try

        Return Update_New_Data_Column_Database
    End Function

#End Region

    ''' <summary>
    ''' Returns the result of the settings query on the temporary database, or an empty DataTable
    ''' when the connection cannot be opened.
    ''' </summary>
    Private Function Read_All_Temp_Job_Process_Data_Finish() As DataTable
        Dim All_Data_Table As DataTable = New DataTable
        Dim Temp_Data_Not_Saved As Boolean = Not File.Exists(Data_Path + My.Settings.Temporary_DB_Name)
        Dim Data_DB_Connection_Str As String = My.Settings.Seperator.ToString + Data_Path + My.Settings.Temporary_DB_Name + My.Settings.SQLite_Connection_Str.ToString
        Dim Data_DB_Connection As SQLiteConnection = New SQLiteConnection(Data_DB_Connection_Str)
        Dim Data_DB_Connection_State As Boolean = False
        Dim sql As String

        ' A File.Copy failure here is not caught, so the exception reaches the caller before any
        ' connection is tried.
        If Temp_Data_Not_Saved = True Then
            File.Copy(CurDir() + My.Settings.Data_Empty_DB_Name, Data_Path + My.Settings.Temporary_DB_Name)
        End If

        ' Unlike the other routines, a failed Open does not return early; the state check below
        ' skips the query and the empty table is returned.
        Try
            Data_DB_Connection.Open()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
        End Try
        Data_DB_Connection_State = Data_DB_Connection.State = ConnectionState.Open

        If Data_DB_Connection_State = True Then
            sql = My.Settings.Temporary_All_Job_Process_Data_Finish
            Dim Temp_Job_Process_DataSet As DataSet = New DataSet()
            Dim SQLite_DataAdapter As SQLiteDataAdapter = New SQLiteDataAdapter()
            SQLite_DataAdapter.SelectCommand = New SQLiteCommand(sql, Data_DB_Connection)
            Fill_Or_Dispose(SQLite_DataAdapter, Temp_Job_Process_DataSet, Data_DB_Connection)
            ' Tables(0) needs the fill to have produced at least one table.
            All_Data_Table = Temp_Job_Process_DataSet.Tables(0)
        End If
        Try
            Data_DB_Connection.Close()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
        End Try
        Try
            Data_DB_Connection.Dispose()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
        End Try

        Return All_Data_Table
    End Function
    ''' <summary>
    ''' Inserts every row of the given table into the temporary database inside one transaction, so
    ''' either all rows are kept or none are.
    ''' </summary>
    Private Function Store_Job_Process_Detail_Data_To_Database(Job_Process_Detail_DataTable) As Boolean
        Store_Job_Process_Detail_Data_To_Database = False
        Dim Data_DB_Connection_Str As String = My.Settings.Seperator.ToString + Data_Path + My.Settings.Temporary_DB_Name + My.Settings.SQLite_Connection_Str.ToString
        Dim Data_DB_Connection As SQLiteConnection = New SQLiteConnection(Data_DB_Connection_Str)
        Dim Data_DB_Connection_State As Boolean = False

        Dim Temp_Data_Not_Saved As Boolean = Not File.Exists(Data_Path + My.Settings.Temporary_DB_Name)
        ' The command uses unnamed parameters, so values bind by position in the order of the
        ' settings statement.
        Dim Command As System.Data.Common.DbCommand
        Dim Parameter As System.Data.Common.DbParameter

        If Temp_Data_Not_Saved = True Then
            File.Copy(CurDir() + My.Settings.Data_Empty_DB_Name, Data_Path + My.Settings.Temporary_DB_Name)
        End If

        Try
            Data_DB_Connection.Open()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
            Return False
        End Try
        Data_DB_Connection_State = Data_DB_Connection.State = ConnectionState.Open

        If Data_DB_Connection_State = True Then
            Command = Data_DB_Connection.CreateCommand
            Command.CommandText = My.Settings.Temporary_Job_Process_Detail

            Dim i, j As Integer
            Dim Data_Counting As Integer = Job_Process_Detail_DataTable.Rows.Count
            Dim Maximum_Amount_Of_Column As Integer
            Dim tr As SQLiteTransaction = Data_DB_Connection.BeginTransaction()
            Try
                j = 0
                ' Creates exactly 29 parameters, indexes 0 through 28, once, and reuses them for
                ' every row.
                While j <= 28
                    Parameter = Command.CreateParameter()
                    Command.Parameters.Add(Parameter)
                    j += 1
                End While
                i = 0
                ' For 3 rows the limit is 2, so rows 0, 1 and 2 are each inserted once; for an
                ' empty table the limit is -1, the loop is skipped, the empty transaction commits
                ' and the result is True.
                Maximum_Amount_Of_Column = Data_Counting - 1
                While i <= Maximum_Amount_Of_Column
                    j = 0
                    While j <= 28
                        ' Each of the first 29 column values is sent as text, and a DBNull becomes
                        ' an empty string. A row with fewer than 29 columns throws here, which
                        ' rolls back every row inserted so far.
                        Command.Parameters(j).Value = Job_Process_Detail_DataTable.Rows(i).ItemArray(j).ToString()
                        j += 1
                    End While
                    Command.ExecuteNonQuery()
                    i += 1
                End While
                ' The result becomes True only after the commit succeeds, so any exception in the
                ' loop or commit leaves it False.
                tr.Commit()
                Store_Job_Process_Detail_Data_To_Database = True
            Catch ex As Exception
                WriteError(ex.ToString)
                Write_Add_On_Error_Log(ex.ToString)
                ' A rollback that itself fails is swallowed so the connection is still closed and
                ' disposed below.
                Try
                    tr.Rollback()
                Catch
                    Store_Job_Process_Detail_Data_To_Database = False
                End Try
            End Try
        End If

        Try
            Data_DB_Connection.Close()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
        End Try
        Try
            Data_DB_Connection.Dispose()
        Catch ex As Exception
            WriteError(ex.ToString)
            Write_Add_On_Error_Log(ex.ToString)
        End Try
    End Function
End Module
