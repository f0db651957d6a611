' Writes Pset02 detail rows into a SQLite result database, and builds and fills an in-memory table
' of Pset03 detail rows. Create_Pset03_Detail_DataTable must run before
' Store_Pset03_Data_To_DataTable, because rows go into the shared Pset03_Detail_DataTable field.
' Both store routines return success as a Boolean and catch exceptions instead of raising them.
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Store_Pset02_Detail_Data_To_Database(Mode As Integer, Pset02_Detail_DataTable As DataTable) As Boolean
        Store_Pset02_Detail_Data_To_Database = False
        ' Both modes store into Data_Path\Result\Result.db / Pset02_Detail_Data (mode 1 is the retry).
        Dim JobPath As String = Result_Connection_String(Result_DB)

        Dim Parameter As Data.Common.DbParameter
        Dim DB_Connection As Data.SQLite.SQLiteConnection
        Dim DB_Command As Data.Common.DbCommand
        Dim SQL_Transaction As Data.SQLite.SQLiteTransaction

        DB_Connection = New Data.SQLite.SQLiteConnection(JobPath)
        ' If the connection cannot open, the function returns False before any command or
        ' transaction exists.
        Try
            DB_Connection.Open()
        Catch ex As Exception
            DB_Connection.Dispose()
            Store_Pset02_Detail_Data_To_Database = False
            Exit Function
        End Try

        DB_Command = DB_Connection.CreateCommand()
        ' All inserts run in one transaction, so a failure on any row rolls back the whole batch
        ' and no rows are kept.
        SQL_Transaction = DB_Connection.BeginTransaction
        Try
            DB_Command.CommandText = "INSERT INTO [Pset02_Detail_Data] VALUES (?, ?, ?, ?, ?, ?, ?, ?)"
            ' Eight positional parameters are created once and reused for every row. The source
            ' table needs at least eight columns, and each value is sent as ToString text, so a
            ' DBNull cell becomes an empty string.
            For m As Integer = 0 To 7
                Parameter = DB_Command.CreateParameter
                DB_Command.Parameters.Add(Parameter)
            Next

            Dim Row_Count As Integer = Pset02_Detail_DataTable.Rows.Count
            For Row_Index As Integer = 0 To Row_Count - 1
                For Column_Index As Integer = 0 To 7
                    DB_Command.Parameters(Column_Index).Value = Pset02_Detail_DataTable.Rows(Row_Index).ItemArray(Column_Index).ToString()
                Next
                DB_Command.ExecuteNonQuery()
            Next
            SQL_Transaction.Commit()

            Store_Pset02_Detail_Data_To_Database = True

        Catch ex As Exception
            SQL_Transaction.Rollback()
            Store_Pset02_Detail_Data_To_Database = False
        End Try

        ' Cleanup runs after success or rollback. Errors here are ignored so they do not change
        ' the result already set.
        Try
            DB_Command.Dispose()
            SQL_Transaction.Dispose()
        Catch ex As Exception
        End Try
        Try
            DB_Connection.Close()
            DB_Connection.Dispose()
        Catch ex As Exception
        End Try

    End Function

    Private Sub Create_Pset03_Detail_DataTable()

        ' Disposing the previous table means each call starts with a new, empty nine-column table.
        If Not Pset03_Detail_DataTable Is Nothing Then
            Pset03_Detail_DataTable.Dispose()
        End If

        Pset03_Detail_DataTable = New Data.DataTable

        Pset03_Detail_DataTable.Columns.Add("Lot_No", GetType(String))
        Pset03_Detail_DataTable.Columns.Add("Pset_03", GetType(String))
        Pset03_Detail_DataTable.Columns.Add("Pset_03_Unit", GetType(String))
        Pset03_Detail_DataTable.Columns.Add("Detail_03", GetType(String))
        ' Rows.Add converts the string passed in for a Short column. Non-numeric or out-of-range
        ' text such as "40000" throws, and the store function then returns False.
        Pset03_Detail_DataTable.Columns.Add("Detail_04", GetType(Short))
        Pset03_Detail_DataTable.Columns.Add("Detail_05", GetType(String))
        Pset03_Detail_DataTable.Columns.Add("Detail_06", GetType(String))
        Pset03_Detail_DataTable.Columns.Add("Detail_07", GetType(String))
        Pset03_Detail_DataTable.Columns.Add("Detail_08", GetType(Short))
    End Sub


    Private Function Store_Pset03_Data_To_DataTable(Detail_Data() As String) As Boolean
        Store_Pset03_Data_To_DataTable = False

        Try
            ' The array needs at least nine elements. Every value has its single quotes doubled,
            ' so "O'Neil" becomes "O''Neil". Elements 5 and 7 are also trimmed.
            Pset03_Detail_DataTable.Rows.Add(Replace(Detail_Data(0), "'", "''"), Replace(Detail_Data(1), "'", "''"), Replace(Detail_Data(2), "'", "''"), Replace(Detail_Data(3), "'", "''"), Replace(Detail_Data(4), "'", "''"), Replace(Detail_Data(5), "'", "''").Trim, Replace(Detail_Data(6), "'", "''"), Detail_Data(7).Replace("'", "''").Trim, Replace(Detail_Data(8), "'", "''"))

            Store_Pset03_Data_To_DataTable = True

        Catch ex As Exception
            Store_Pset03_Data_To_DataTable = False
        End Try

    End Function

End Class
