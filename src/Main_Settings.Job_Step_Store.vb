' Writes every row of a DataTable into one of two tables in the History.db SQLite file under
' After_Settings_Path, and returns True only if the whole batch was committed. Both functions
' follow the same sequence: open a connection, start a transaction, reuse one command with
' positional parameters for each row, then commit or roll back and dispose everything.
Imports System.Data.Common
Imports System.Data.SQLite

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Function Store_Job_Data_To_Database(table As DataTable) As Boolean
        Dim connectionString As String
        Dim cnn As SQLiteConnection
        Dim Completed As Boolean = False
        Dim dbcmd As DbCommand
        Dim dbTrans As SQLiteTransaction
        connectionString = "Data Source=" & After_Settings_Path & "\History.db"
        cnn = New SQLiteConnection(connectionString)

        ' If the connection cannot open, the function returns False without reading the table,
        ' disposing the connection here because the cleanup at the end is never reached.
        Try
            cnn.Open()
        Catch ex As Exception
            Completed = False
            cnn.Dispose()
            Return Completed
        End Try
        dbcmd = cnn.CreateCommand
        ' A single transaction makes the batch all-or-nothing, so a failure on any row leaves
        ' Job_Data unchanged.
        dbTrans = cnn.BeginTransaction

        Try
            dbcmd.CommandText = "INSERT INTO Job_Data VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            Dim param As DbParameter
            ' The 16 parameters are created once to match the 16 placeholders, and only their
            ' values change per row; values bind to Job_Data's columns by position.
            For j As Integer = 0 To 15
                param = dbcmd.CreateParameter
                dbcmd.Parameters.Add(param)
            Next
            For k As Integer = 0 To table.Rows.Count - 1
                For i As Integer = 0 To 15
                    ' The source table needs at least 16 columns, read by index; each value is
                    ' sent as its string form.
                    dbcmd.Parameters(i).Value = table.Rows(k).Item(i).ToString()
                Next
                dbcmd.ExecuteNonQuery()
            Next
            dbTrans.Commit()
            Completed = True
        Catch ex As Exception
            dbTrans.Rollback()
            Completed = False
        End Try
        ' Cleanup errors are ignored so the returned value reflects only the insert outcome.
        Try
            dbcmd.Dispose()
            dbTrans.Dispose()
        Catch ex As Exception
        End Try
        Try
            cnn.Close()
            cnn.Dispose()
        Catch ex As Exception
        End Try
        Return Completed
    End Function

    Private Function Store_Step_Data_To_Database(table As DataTable) As Boolean
        Dim connectionString As String
        Dim cnn As SQLiteConnection
        Dim Completed As Boolean = False
        Dim dbcmd As DbCommand
        Dim dbTrans As SQLiteTransaction
        connectionString = "Data Source=" & After_Settings_Path & "\History.db"
        cnn = New SQLiteConnection(connectionString)

        Try
            cnn.Open()
        Catch ex As Exception
            Completed = False
            cnn.Dispose()
            Return Completed
        End Try
        dbcmd = cnn.CreateCommand
        dbTrans = cnn.BeginTransaction

        Try
            ' Same pattern as the Job_Data insert, with 11 positional values for Filled_Form.
            dbcmd.CommandText = "INSERT INTO Filled_Form VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            Dim param As DbParameter
            For j As Integer = 0 To 10
                param = dbcmd.CreateParameter
                dbcmd.Parameters.Add(param)
            Next
            For k As Integer = 0 To table.Rows.Count - 1
                ' The source table needs at least 11 columns, read by index.
                For i As Integer = 0 To 10
                    dbcmd.Parameters(i).Value = table.Rows(k).Item(i).ToString()
                Next
                dbcmd.ExecuteNonQuery()
            Next
            dbTrans.Commit()
            Completed = True
        Catch ex As Exception
            dbTrans.Rollback()
            Completed = False
        End Try
        Try
            dbcmd.Dispose()
            dbTrans.Dispose()
        Catch ex As Exception
        End Try
        Try
            cnn.Close()
            cnn.Dispose()
        Catch ex As Exception
        End Try
        Return Completed
    End Function

End Class
