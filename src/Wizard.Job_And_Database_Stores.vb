Imports System.Data.SQLite
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Extensions


Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The parameter names of an INSERT's VALUES list, in their order, with or without spaces
    ''' around them (an unnamed parameter fills no named place).
    ''' </summary>
    Private Shared Function Values_Parameter_Names(Command_Text As String) As String()
        Return Split(Split(Split(Command_Text, "VALUES")(1), "(")(1), ")")(0).Split(","c).Select(Function(Name) Name.Trim()).ToArray()
    End Function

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
            Exit Function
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
            ' column in the INSERT list, named as its VALUES list names them (an unnamed parameter
            ' fills no named place).
            ColumnCount = 15
            Dim Parameter_Names() As String = Values_Parameter_Names(objSQLiteCommand.CommandText)
            For i = 0 To ColumnCount
                Parameter = objSQLiteCommand.CreateParameter()
                Parameter.ParameterName = Parameter_Names(i)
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
            Exit Function
        End Try
        objSQLiteCommand = objSQLiteConnection.CreateCommand()
        objSQLiteTransaction = objSQLiteConnection.BeginTransaction()
        Try
            objSQLiteCommand.CommandText = "INSERT INTO Log_Step(DateTime,Test_Result,Job_Number,Step_Name,Sequence,Description) " &
                                           "VALUES(@DateTime,@Test_Result,@Job_Number,@Step_Name,@Sequence,@Description);"
            Dim ColumnCount As Integer
            Dim RowCount As Integer
            Dim Parameter As Common.DbParameter
            ' An upper bound: 0 To 5 makes the six parameters of the INSERT column list, named as
            ' its VALUES list names them (an unnamed parameter fills no named place).
            ColumnCount = 5
            Dim Parameter_Names() As String = Values_Parameter_Names(objSQLiteCommand.CommandText)
            For i = 0 To ColumnCount
                Parameter = objSQLiteCommand.CreateParameter()
                Parameter.ParameterName = Parameter_Names(i)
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
    ''' Writes the local database connection into Settings_Path\Settings.db, table Local_DataBase
    ''' (docs/DATA_LAYOUT.md), in place of the row there.
    ''' </summary>
    Private Function Store_Local_DataBase_Data_To_Database(table As DataTable) As Boolean
        Return Store_Settings_Table(table, "Local_DataBase", {"UniqueIdentifier", "Type", "Location", "InitialCatalog", "UserID", "Password", "Table_Name"})
    End Function
    ''' <summary>
    ''' Writes the remote database connection into Settings_Path\Settings.db, table Remote_DataBase
    ''' (docs/DATA_LAYOUT.md), in place of the row there (the settings window updates WHERE ID = 0).
    ''' </summary>
    Private Function Store_Remote_DataBase_Data_To_Database(table As DataTable) As Boolean
        Return Store_Settings_Table(table, "Remote_DataBase", {"ID", "Database_Type", "Data_Source", "Initial_Catalog", "User_ID", "Password", "Addition_Data", "Web_Address"})
    End Function
End Class
