' Copies the rows of a DataTable into a SQLite table, with one method per target table. Each
' method opens its own connection to a database file under After_Settings_Path and builds one
' insert command. It refills that command's parameters for each row and executes it, all inside a
' single transaction. The method returns True only when every insert commits. A failure to open
' the file returns False at once, and an error during the inserts rolls back all rows from that
' call.
Imports System.Data.Common
Imports System.Data.SQLite

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Stores each row's columns 0 to 3 into Protocol_Module in Settings_Info.db. Any further
    ''' columns in the table are ignored, and a table with fewer than four columns throws inside the
    ''' insert block, which rolls back and returns False.
    ''' </summary>
    Private Function Store_Protocol_Module_Data_To_Database(ByVal table As DataTable) As Boolean
        Dim Sqlite_connection As SQLiteConnection
        Dim Sqlite_command As DbCommand
        Dim Transaction As SQLiteTransaction
        Dim _Count As Integer
        Dim i As Integer
        Dim param As DbParameter
        Dim row_count As Integer
        Dim Store_Result As Boolean
        Dim load_row As Integer
        Dim load_Colum As Integer
        Dim Sqlite_Address As String

        Store_Result = False
        ' The connection string is the value returned by L3hoFlcqP6, followed by
        ' After_Settings_Path and the database file name.
        Sqlite_Address = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(19172) & After_Settings_Path & "\Settings_Info.db"
        Sqlite_connection = New SQLiteConnection(Sqlite_Address)
        ' If opening fails, the connection is disposed and False is returned before any command or
        ' transaction exists, so the cleanup blocks below never run against Nothing.
        Try
            Sqlite_connection.Open()
        Catch ex As Exception
            Store_Result = False
            Sqlite_connection.Dispose()
            Return Store_Result
        End Try
        Sqlite_command = Sqlite_connection.CreateCommand()
        ' The transaction begins before the first insert, so either all rows commit together or
        ' none of them stay.
        Transaction = Sqlite_connection.BeginTransaction()
        Try
            Sqlite_command.CommandText = "INSERT INTO Protocol_Module (col0, col1, col2, col3) Values(@sql0, @sql1,@sql2, @sql3)"

            ' Four parameters are created once and reused for every row. Values are assigned to
            ' them by index, in the order they were added.
            For i = 0 To 3
                param = Sqlite_command.CreateParameter()
                Sqlite_command.Parameters.Add(param)
            Next

            _Count = table.Rows.Count
            ' With an empty table row_count is -1, so the loop body never runs. An empty
            ' transaction then commits and the method returns True.
            row_count = _Count - 1
            For load_row = 0 To row_count
                For load_Colum = 0 To 3
                    ' Every cell is stored as its trimmed ToString text, so numbers become strings
                    ' and a DBNull cell becomes an empty string.
                    Sqlite_command.Parameters(load_Colum).Value = table.Rows(load_row).ItemArray(load_Colum).ToString().Trim()
                Next
                Sqlite_command.ExecuteNonQuery()
            Next

            Transaction.Commit()
            Store_Result = True
        Catch ex As Exception
            ' Rollback discards rows already inserted in this call, so a failure on row 5 of 10
            ' leaves the table unchanged.
            Transaction.Rollback()
            Store_Result = False
        End Try

        ' Errors during disposal are swallowed, so only the commit outcome decides the return
        ' value.
        Try
            Sqlite_command.Dispose()
            Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            Sqlite_connection.Close()
            Sqlite_connection.Dispose()
        Catch ex As Exception
        End Try

        Return Store_Result
    End Function

    ''' <summary>
    ''' Follows the same open, insert, commit or rollback flow, targeting Position_Module in
    ''' Settings_Info.db. For each row it takes values from columns 0 to 6.
    ''' </summary>
    Private Function Store_Position_Module_Data_To_Database(ByVal table As DataTable) As Boolean
        Dim Sqlite_connection As SQLiteConnection
        Dim Sqlite_command As DbCommand
        Dim Transaction As SQLiteTransaction
        Dim _Count As Integer
        Dim i As Integer
        Dim param As DbParameter
        Dim row_count As Integer
        Dim Store_Result As Boolean
        Dim load_Colum As Integer
        Dim Sqlite_Address As String

        Store_Result = False
        Sqlite_Address = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(19172) & After_Settings_Path & "\Settings_Info.db"
        Sqlite_connection = New SQLiteConnection(Sqlite_Address)
        Try
            Sqlite_connection.Open()
        Catch ex As Exception
            Store_Result = False
            Sqlite_connection.Dispose()
            Return Store_Result
        End Try
        Sqlite_command = Sqlite_connection.CreateCommand()
        Transaction = Sqlite_connection.BeginTransaction()
        Try
            Sqlite_command.CommandText = "INSERT INTO Position_Module (col0, col1, col2,col3, col4,col5,col6,col7,col8) " & _
                "Values(@sql0, @sql1,@sql2,@sql3,@sql4,@sql5,@sql6,@sql7,@sql8)"

            ' Parameters are created for indexes 0 to 6 and filled per row from the matching
            ' columns.
            For i = 0 To 6
                param = Sqlite_command.CreateParameter()
                Sqlite_command.Parameters.Add(param)
            Next

            _Count = table.Rows.Count
            row_count = _Count - 1
            For load_row As Integer = 0 To row_count
                For load_Colum = 0 To 6
                    Sqlite_command.Parameters(load_Colum).Value = table.Rows(load_row).ItemArray(load_Colum).ToString().Trim()
                Next
                Sqlite_command.ExecuteNonQuery()
            Next

            Transaction.Commit()
            Store_Result = True
        Catch ex As Exception
            Transaction.Rollback()
            Store_Result = False
        End Try

        Try
            Sqlite_command.Dispose()
            Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            Sqlite_connection.Close()
            Sqlite_connection.Dispose()
        Catch ex As Exception
        End Try

        Return Store_Result
    End Function

    ''' <summary>
    ''' Follows the same flow, but opens Station_Info.db and writes Station_Module. Each row must
    ''' supply at least 17 columns, 0 to 16, or the insert block rolls back and returns False.
    ''' </summary>
    Private Function Store_Station_Data_To_Database(ByVal table As DataTable) As Boolean
        Dim Sqlite_connection As SQLiteConnection
        Dim Sqlite_command As DbCommand
        Dim Transaction As SQLiteTransaction
        Dim _Count As Integer
        Dim i As Integer
        Dim param As DbParameter
        Dim row_count As Integer
        Dim Store_Result As Boolean
        Dim load_row As Integer
        Dim load_Colum As Integer
        Dim Sqlite_Address As String

        Store_Result = False
        Sqlite_Address = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(19172) & After_Settings_Path & "\Station_Info.db"
        Sqlite_connection = New SQLiteConnection(Sqlite_Address)
        Try
            Sqlite_connection.Open()
        Catch ex As Exception
            Store_Result = False
            Sqlite_connection.Dispose()
            Return Store_Result
        End Try
        Sqlite_command = Sqlite_connection.CreateCommand()
        Transaction = Sqlite_connection.BeginTransaction()
        Try
            Sqlite_command.CommandText = "INSERT INTO Station_Module (col0, col1, col2, col3, col4, col5, col6, col7, col8, col9, col10, col11, col12, col13, col14, col15, col16) Values(@sql0, @sql1,@sql2,@sql3,@sql4,@sql5,@sql6,@sql7,@sql8,@sql9,@sql10,@sql11,@sql12,@sql13,@sql14,@sql15,@sql16)"

            ' Seventeen parameters are created, one for each placeholder @sql0 to @sql16, and
            ' matched by position.
            For i = 0 To 16
                param = Sqlite_command.CreateParameter()
                Sqlite_command.Parameters.Add(param)
            Next

            _Count = table.Rows.Count
            row_count = _Count - 1
            For load_row = 0 To row_count
                For load_Colum = 0 To 16
                    Sqlite_command.Parameters(load_Colum).Value = table.Rows(load_row).ItemArray(load_Colum).ToString().Trim()
                Next
                Sqlite_command.ExecuteNonQuery()
            Next

            Transaction.Commit()
            Store_Result = True
        Catch ex As Exception
            Transaction.Rollback()
            Store_Result = False
        End Try

        Try
            Sqlite_command.Dispose()
            Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            Sqlite_connection.Close()
            Sqlite_connection.Dispose()
        Catch ex As Exception
        End Try

        Return Store_Result
    End Function

End Class
