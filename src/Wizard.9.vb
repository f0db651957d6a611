Imports System.Data.SQLite
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Extensions


Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes every row of table into Log in one transaction and returns True only after that
    ''' transaction commits.
    ''' </summary>
    Private Function Store_Job_Data_To_Database(table As DataTable) As Boolean
        Store_Job_Data_To_Database = False
        Dim databasePath As String = "Data Source=" & Settings_Path & "\Databases\Logs\Jobs_Database.db"
        Dim objSQLiteConnection As SQLiteConnection
        Dim objSQLiteCommand As Common.DbCommand
        Dim objSQLiteTransaction As SQLiteTransaction

        objSQLiteConnection = New SQLiteConnection(databasePath)
        Try
            objSQLiteConnection.Open()
        Catch ex As Exception
            Store_Job_Data_To_Database = False
            Err.Clear()
        End Try
        objSQLiteCommand = objSQLiteConnection.CreateCommand()
        objSQLiteTransaction = objSQLiteConnection.BeginTransaction()
        Try
            objSQLiteCommand.CommandText = "INSERT INTO Log(DateTime,Test_Name,Test_Program_Name,Type_Of_Test,Date,Time,Unit_Part_Number," &
                                           "Sw_Version,Notes,Barcode,Login,Site,Test_Result,Channels,Location,Comments) " &
                                           "VALUES(@DateTime,@Test_Name,@Test_Program_Name,@Type_Of_Test,@Date,@Time,@Unit_Part_Number," &
                                           "@Sw_Version,@Notes,@Barcode,@Login,@Site,@Test_Result,@Channels,@Location,@Comments);"
            Dim Parameter As Common.DbParameter
            Dim ColumnCount As Integer
            Dim RowCount As Integer
            ' This holds the last row index, not the count. An empty table gives -1, so the loop
            ' never runs, an empty transaction commits and the method returns True.
            RowCount = table.Rows.Count - 1
            ' This is an upper bound, not a count. 0 To 15 makes 16 parameters, one for each
            ' column in the INSERT list.
            ColumnCount = 15
            For i = 0 To ColumnCount
                Parameter = objSQLiteCommand.CreateParameter()
                objSQLiteCommand.Parameters.Add(Parameter)
            Next
            For i As Integer = 0 To RowCount Step 1
                For j As Integer = 0 To ColumnCount Step 1
                    ' Column j of the row fills parameter j, so the table's column order must
                    ' follow the INSERT column list. Every value is stored as text, and DBNull
                    ' becomes an empty string.
                    objSQLiteCommand.Parameters(j).Value = table.Rows(i).ItemArray(j).ToString()
                Next
                objSQLiteCommand.ExecuteNonQuery()
            Next
            ' The commit is reached only if every row inserts. A failing row sends control to the
            ' rollback, which also undoes the rows already inserted by this call.
            objSQLiteTransaction.Commit()
            Store_Job_Data_To_Database = True

        Catch ex As Exception
            Store_Job_Data_To_Database = False
            objSQLiteTransaction.Rollback()
            ' The exception is swallowed here, so callers learn of the failure only from the False
            ' result.
            Err.Clear()
        End Try

        Return Store_Job_Data_To_Database

    End Function
    ''' <summary>
    ''' Writes step rows into Log_Step, in the same database file as the job logs.
    ''' </summary>
    Private Function Store_Step_Data_To_Database(table As DataTable) As Boolean
        Store_Step_Data_To_Database = False
        Dim databasePath As String = "Data Source=" & Settings_Path & "\Databases\Logs\Jobs_Database.db"
        Dim objSQLiteConnection As SQLiteConnection
        Dim objSQLiteCommand As Common.DbCommand
        Dim objSQLiteTransaction As SQLiteTransaction

        objSQLiteConnection = New SQLiteConnection(databasePath)
        Try
            objSQLiteConnection.Open()
        Catch ex As Exception
            Store_Step_Data_To_Database = False
            Err.Clear()
        End Try
        objSQLiteCommand = objSQLiteConnection.CreateCommand()
        objSQLiteTransaction = objSQLiteConnection.BeginTransaction()
        Try
            objSQLiteCommand.CommandText = "INSERT INTO Log_Step(DateTime,Test_Result,Job_Number,Step_Name,Sequence,Description) " &
                                           "VALUES(@DateTime,@Test_Result,@Job_Number,@Step_Name,@Sequence,@Description);"
            Dim ColumnCount As Integer
            Dim RowCount As Integer
            Dim Parameter As Common.DbParameter
            ColumnCount = 10
            For i = 0 To ColumnCount
                Parameter = objSQLiteCommand.CreateParameter()
                objSQLiteCommand.Parameters.Add(Parameter)
            Next
            RowCount = table.Rows.Count - 1

            For i As Integer = 0 To RowCount Step 1
                For j As Integer = 0 To ColumnCount Step 1
                    objSQLiteCommand.Parameters(j).Value = table.Rows(i).ItemArray(j).ToString()
                Next
                objSQLiteCommand.ExecuteNonQuery()
            Next
            objSQLiteTransaction.Commit()
            Store_Step_Data_To_Database = True

        Catch ex As Exception
            Store_Step_Data_To_Database = False
            objSQLiteTransaction.Rollback()
            Err.Clear()
        End Try

        Return Store_Step_Data_To_Database

    End Function
    ''' <summary>
    ''' Writes connection records into the Connections table in Local.db.
    ''' </summary>
    Private Function Store_Local_DataBase_Data_To_Database(table As DataTable) As Boolean
        Store_Local_DataBase_Data_To_Database = False
        Dim databasePath As String = "Data Source=" & Settings_Path & "\Databases\Local\Local.db"
        Dim objSQLiteConnection As SQLiteConnection
        Dim objSQLiteCommand As Common.DbCommand
        Dim objSQLiteTransaction As SQLiteTransaction
        objSQLiteConnection = New SQLiteConnection(databasePath)
        Try
            objSQLiteConnection.Open()
        Catch ex As Exception
            Store_Local_DataBase_Data_To_Database = False
            Err.Clear()
        End Try
        objSQLiteCommand = objSQLiteConnection.CreateCommand()
        objSQLiteTransaction = objSQLiteConnection.BeginTransaction()
        Try
            objSQLiteCommand.CommandText = "INSERT INTO Connections(Client_Id,Username,server,port,password,Border,Name) VALUES(@Client_Id,@Username,@server,@port,@password,@Border,@Name);"
            Dim Parameter As Common.DbParameter
            Dim RowCount As Integer
            Dim ColumnCount As Integer
            ' 0 To 6 makes 7 parameters, matching the seven columns from Client_Id to Name.
            ColumnCount = 6
            For i = 0 To ColumnCount
                Parameter = objSQLiteCommand.CreateParameter()
                objSQLiteCommand.Parameters.Add(Parameter)
            Next
            ' Unlike the log methods, this holds the real row count, so the loop bound subtracts
            ' one.
            RowCount = table.Rows.Count
            For i As Integer = 0 To RowCount - 1 Step 1
                For j As Integer = 0 To ColumnCount Step 1
                    objSQLiteCommand.Parameters(j).Value = table.Rows(i).ItemArray(j).ToString()
                Next
                objSQLiteCommand.ExecuteNonQuery()
            Next
            objSQLiteTransaction.Commit()
            Store_Local_DataBase_Data_To_Database = True

        Catch ex As Exception
            Store_Local_DataBase_Data_To_Database = False
            objSQLiteTransaction.Rollback()
            Err.Clear()
        End Try

        Return Store_Local_DataBase_Data_To_Database
    End Function
    ''' <summary>
    ''' Writes to the same Local.db Connections table as the local method.
    ''' </summary>
    Private Function Store_Remote_DataBase_Data_To_Database(table As DataTable) As Boolean
        Store_Remote_DataBase_Data_To_Database = False
        Dim databasePath As String = "Data Source=" & Settings_Path & "\Databases\Local\Local.db"
        Dim objSQLiteConnection As SQLiteConnection
        Dim objSQLiteCommand As Common.DbCommand
        Dim objSQLiteTransaction As SQLiteTransaction

        objSQLiteConnection = New SQLiteConnection(databasePath)
        Try
            objSQLiteConnection.Open()
        Catch ex As Exception
            Store_Remote_DataBase_Data_To_Database = False
            Err.Clear()
        End Try
        objSQLiteCommand = objSQLiteConnection.CreateCommand()
        objSQLiteTransaction = objSQLiteConnection.BeginTransaction()
        Try
            objSQLiteCommand.CommandText = "INSERT INTO Connections(Client_Id,Username,server,port,password,Border,Name) VALUES(@Client_Id,@Username,@server,@port,@password,@Border,@Name);"
            Dim Parameter As Common.DbParameter
            Dim ColumnCount As Integer
            Dim RowCount As Integer
            ColumnCount = 7
            For i = 0 To ColumnCount
                Parameter = objSQLiteCommand.CreateParameter()
                objSQLiteCommand.Parameters.Add(Parameter)
            Next
            RowCount = table.Rows.Count
            For RowIndex As Integer = 0 To RowCount - 1 Step 1
                For ColumnIndex As Integer = 0 To ColumnCount Step 1
                    objSQLiteCommand.Parameters(ColumnIndex).Value = table.Rows(RowIndex).ItemArray(ColumnIndex).ToString()
                Next
                objSQLiteCommand.ExecuteNonQuery()
            Next
            objSQLiteTransaction.Commit()
            Store_Remote_DataBase_Data_To_Database = True

        Catch ex As Exception
            ' The rollback undoes every row this call inserted before the failure.
            objSQLiteTransaction.Rollback()
            Store_Remote_DataBase_Data_To_Database = False
            Err.Clear()
        End Try
        Return Store_Remote_DataBase_Data_To_Database
    End Function
End Class
