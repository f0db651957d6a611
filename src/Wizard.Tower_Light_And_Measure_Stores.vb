' Writes the rows of a DataTable into one of two tables in a single SQLite database file and
' reports success as a Boolean. Each method opens its own connection, binds positional parameters
' and inserts every row inside one transaction. It then commits, or rolls back on any error, and
' closes the connection. Because the statement is INSERT OR REPLACE, a row that conflicts with a
' uniqueness constraint replaces the existing one.
Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Store_Tower_Light_Data_To_Database(ByVal table As DataTable) As Boolean
        Dim returnValue As Boolean = False
        Dim connection As SQLite.SQLiteConnection = Nothing
        Dim dsnString As String = Settings_Path + TOWER_LIGHT_DATABASE
        connection = New SQLite.SQLiteConnection(dsnString)
        Try
            ' If opening fails, the connection is disposed and False is returned before any
            ' transaction exists, so no rollback is needed.
            connection.Open()
        Catch ex As Exception
            connection.Dispose()
            Return False
        End Try
        Dim command As Common.DbCommand = connection.CreateCommand
        Dim transaction As SQLite.SQLiteTransaction = connection.BeginTransaction
        Try
            command.CommandText = "INSERT OR REPLACE INTO Tower_Light (Category, Name, Value) VALUES (?, ?, ?)"
            Dim parameter As System.Data.Common.DbParameter
            Dim llop1 As Integer
            Dim llop2 As Integer
            Dim llop3 As Integer
            ' Three parameters are created once and reused for every row, filling the three ?
            ' placeholders by position.
            For llop3 = 0 To 2
                parameter = command.CreateParameter
                command.Parameters.Add(parameter)
            Next
            ' An empty table gives total = -1, so the loop never runs and the empty transaction
            ' still commits and returns True.
            Dim total As Integer = table.Rows.Count - 1
            For llop1 = 0 To total
                For llop2 = 0 To 2
                    ' Columns are read by index, so they must be in Category, Name, Value order.
                    ' Each value is stored as text, and a table with fewer than three columns
                    ' throws.
                    command.Parameters(llop2).Value = table.Rows(llop1).Item(llop2).ToString
                Next
                command.ExecuteNonQuery()
            Next
            transaction.Commit()
            returnValue = True
        Catch ex As Exception
            ' Rolling back discards the rows already inserted in this call, so the store is
            ' all-or-nothing.
            transaction.Rollback()
            returnValue = False
        End Try
        ' Errors on close are swallowed, so the result reflects only the insert.
        Try
            connection.Close()
            connection.Dispose()
        Catch ex As Exception
        End Try
        Return returnValue
    End Function
    Private Function Store_Measure_Module_Data_To_Database(ByVal table As DataTable) As Boolean
        Dim returnValue As Boolean = False
        Dim connection As SQLite.SQLiteConnection = Nothing
        Dim dsnString As String = Settings_Path + TOWER_LIGHT_DATABASE
        connection = New SQLite.SQLiteConnection(dsnString)
        Try
            connection.Open()
        Catch ex As Exception
            connection.Dispose()
            Return False
        End Try
        Dim command As Common.DbCommand = connection.CreateCommand
        Dim transaction As SQLite.SQLiteTransaction = connection.BeginTransaction
        Try
            command.CommandText = "INSERT OR REPLACE INTO Measure_Module (Cavity, Line_DO_Output_Channel, DO_Module_Name, Counter_Path) VALUES (?, ?, ?, ?)"
            Dim parameter As System.Data.Common.DbParameter
            Dim llop1 As Integer
            Dim llop2 As Integer
            Dim llop3 As Integer
            For llop3 = 0 To 3
                parameter = command.CreateParameter
                command.Parameters.Add(parameter)
            Next
            Dim total As Integer = table.Rows.Count - 1
            For llop1 = 0 To total
                ' The four columns must be in Cavity, Line_DO_Output_Channel, DO_Module_Name,
                ' Counter_Path order.
                For llop2 = 0 To 3
                    command.Parameters(llop2).Value = table.Rows(llop1).Item(llop2).ToString
                Next
                command.ExecuteNonQuery()
            Next
            transaction.Commit()
            returnValue = True
        Catch ex As Exception
            transaction.Rollback()
            returnValue = False
        End Try
        Try
            command.Dispose()
            transaction.Dispose()
        Catch ex As Exception
        End Try
        Try
            connection.Close()
            connection.Dispose()
        Catch ex As Exception
        End Try
        Return returnValue
    End Function

End Class
