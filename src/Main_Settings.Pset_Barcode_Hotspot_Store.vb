' Writes the rows of a DataTable into one of three tables of the settings SQLite database file:
' suitcase pset setup, barcode rule setup and hotspot setup. All three functions follow the same
' path: open a connection to the database file under After_Settings_Path, begin a transaction,
' prepare one INSERT command with a fixed count of unnamed parameters, then fill those parameters
' by position from each row and execute. The rows are committed together, or the transaction is
' rolled back and the function returns False, so a call leaves either every row stored or none.
' The functions share no state besides the settings path, and they can be called in any order.
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    '=============================================== STORE DATABASE ================================================

    ''' <summary>
    ''' Store settings suitcase psets
    ''' </summary>
    Private Function Store_Pset_Data_To_Database(table As DataTable) As Boolean
        ' Stays False unless Commit has succeeded, so every failure path below returns False.
        Dim Success As Boolean = False

        ' Opens a Connection to a SQLite DB File (if file doesn't exist, it will create one)
        Dim SQLite_Connection_Str As String = "Data Source=" & After_Settings_Path & "\TELVIRIX_DataBase.db;Version=3;"
        Dim SQLite_Connection As New SQLiteConnection(SQLite_Connection_Str)

        Try
            ' If the file or folder cannot be opened, the connection is disposed here and no
            ' command or transaction is created, so the later cleanup steps never run.
            SQLite_Connection.Open()
        Catch ex As Exception
            SQLite_Connection.Dispose()
            Return False
        End Try

        ' Creates an SQLite command which can be executed
        Dim SQLite_Command As DbCommand = SQLite_Connection.CreateCommand()
        ' Every ExecuteNonQuery below runs inside this transaction, so no row is visible in the
        ' file until Commit; a failure on row 5 of 10 leaves none of the 10 stored.
        Dim SQLite_Transaction As SQLiteTransaction = SQLite_Connection.BeginTransaction()

        ' Sets how many parameters are created and how many leading columns of each row are read;
        ' column c of a row feeds parameter c.
        Const number_of_column As Integer = 14
        Dim Sqlite_Param As DbParameter

        Try
            SQLite_Command.CommandText = "INSERT INTO suitcase_pset_setup(" &
      "ID, " &
      "name, " &
      "duty, " &
      "component, " &
      "material, " &
      "scan_order, " &
      "thickness, " &
      "length, " &
      "templateindex, " &
      "verprogram, " &
      "verline, " &
      "template, " &
      "location_ID, " &
      "location_name, " &
      "transfer_belt" &
      ") " &
      "VALUES (" &
      "@ID, " &
      "@name, " &
      "@duty, " &
      "@component, " &
      "@material, " &
      "@scan_order, " &
      "@thickness, " &
      "@length, " &
      "@templateindex, " &
      "@verprogram, " &
      "@verline, " &
      "@template, " &
      "@location_ID, " &
      "@location_name, " &
      "@transfer_belt" &
      ");"

            ' The parameters are given no names and are reached only by index below, so what each
            ' placeholder receives depends on the order of the row's columns.
            For c As Integer = 0 To number_of_column - 1
                Sqlite_Param = SQLite_Command.CreateParameter()
                SQLite_Command.Parameters.Add(Sqlite_Param)
            Next

            ' An empty table skips the loop and commits an empty transaction, which still returns
            ' True.
            Dim row_count As Integer = table.Rows.Count
            For r As Integer = 0 To row_count - 1
                For c As Integer = 0 To number_of_column - 1
                    ' Every value is stored as trimmed text: a cell holding 12.5 becomes "12.5", "
                    ' A1 " becomes "A1", and a DBNull cell becomes an empty string rather than
                    ' NULL. A row with fewer than number_of_column columns throws here and rolls
                    ' back the whole batch.
                    SQLite_Command.Parameters(c).Value = table.Rows(r).ItemArray(c).ToString.Trim
                Next
                ' The same command is reused for each row, with only the parameter values changed.
                SQLite_Command.ExecuteNonQuery()
            Next
            SQLite_Transaction.Commit()

            Success = True
        Catch ex As Exception
            ' Undoes every insert made in this call, including rows that executed before the
            ' failing one.
            SQLite_Transaction.Rollback()
            Success = False
        End Try

        ' Cleanup errors are swallowed so they cannot change the result already decided above.
        Try
            SQLite_Command.Dispose()
            SQLite_Transaction.Dispose()
        Catch ex As Exception
        End Try

        ' Kept in a separate Try from the command cleanup, so a failure there still lets the
        ' connection be closed.
        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception
        End Try

        ' True only when every row was inserted and committed.
        Return Success
    End Function

    ''' <summary>
    ''' Store barcode rule database
    ''' </summary>
    Private Function Store_Barcode_Rule_Data_To_Database(table As DataTable) As Boolean
        ' Stays False unless the barcode rule rows are committed.
        Dim Success As Boolean = False
        Dim SQLite_Connection_Str As String = "Data Source=" & After_Settings_Path & "\TELVIRIX_DataBase.db;Version=3;"
        Dim SQLite_Connection As New SQLiteConnection(SQLite_Connection_Str)

        Try
            SQLite_Connection.Open()
        Catch ex As Exception
            SQLite_Connection.Dispose()
            Return False
        End Try

        Dim SQLite_Command As DbCommand = SQLite_Connection.CreateCommand()
        Dim SQLite_Transaction As SQLiteTransaction = SQLite_Connection.BeginTransaction()

        ' Insert data
        Const number_of_column As Integer = 10
        Dim Sqlite_Param As DbParameter

        Try
            ' ID is given as a literal NULL instead of a parameter, so it takes no value from the
            ' rows.
            SQLite_Command.CommandText = "INSERT INTO barcode_rule_setup(" &
                "ID, " &
                "duty, " &
                "component, " &
                "one, " &
                "two, " &
                "three, " &
                "four, " &
                "five, " &
                "six, " &
                "seven, " &
                "eight, " &
                "nine, " &
                "ten " &
                ") " &
                "VALUES (" &
                "NULL, " &
                "@duty, " &
                "@component, " &
                "@one, " &
                "@two, " &
                "@three, " &
                "@four, " &
                "@five, " &
                "@six, " &
                "@seven, " &
                "@eight, " &
                "@nine, " &
                "@ten " &
                ");"

            ' Ten unnamed parameters are created; the first ten columns of each row are read into
            ' them in order.
            For c As Integer = 0 To number_of_column - 1
                Sqlite_Param = SQLite_Command.CreateParameter()
                SQLite_Command.Parameters.Add(Sqlite_Param)
            Next

            Dim row_count As Integer = table.Rows.Count
            For r As Integer = 0 To row_count - 1
                For c As Integer = 0 To number_of_column - 1
                    ' Same conversion as in the pset store: trimmed text, with DBNull becoming an
                    ' empty string.
                    SQLite_Command.Parameters(c).Value = table.Rows(r).ItemArray(c).ToString.Trim
                Next
                SQLite_Command.ExecuteNonQuery()
            Next
            ' Commits only after every row has executed; an empty table still commits and reports
            ' True.
            SQLite_Transaction.Commit()

            Success = True
        Catch ex As Exception
            SQLite_Transaction.Rollback()
            Success = False
        End Try

        Try
            SQLite_Command.Dispose()
            SQLite_Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception
        End Try

        Return Success
    End Function

    ''' <summary>
    ''' For storing downloaded hotspot setting in database
    ''' </summary>
    Private Function Store_Hotspot_Data_To_Database(table As DataTable) As Boolean
        ' Set to True only after the hotspot rows have been committed.
        Dim Success As Boolean = False

        ' Opens a Connection to a SQLite DB File (if file doesn't exist, it will create one)
        Dim SQLite_Connection_Str As String = "Data Source=" & After_Settings_Path & "\TELVIRIX_DataBase.db;Version=3;"
        Dim SQLite_Connection As New SQLiteConnection(SQLite_Connection_Str)

        Try
            SQLite_Connection.Open()
        Catch ex As Exception
            SQLite_Connection.Dispose()
            Return False
        End Try

        ' Creates an SQLite command which can be executed
        Dim SQLite_Command As DbCommand = SQLite_Connection.CreateCommand()
        Dim SQLite_Transaction As SQLiteTransaction = SQLite_Connection.BeginTransaction()

        ' Insert data
        Const number_of_column As Integer = 19
        Dim Sqlite_Param As DbParameter

        Try
            ' As in the barcode rule insert, ID is a literal NULL, so the rows supply values only
            ' for the other columns.
            SQLite_Command.CommandText = "INSERT INTO hotspot_setup(" &
                "ID, " &
                "name, " &
                "component, " &
                "hotspotref, " &
                "location_name, " &
                "location_ID, " &
                "transfer_belt, " &
                "program, " &
                "line, " &
                "scan_order, " &
                "verification1, " &
                "camera1, " &
                "spot1, " &
                "function1, " &
                "verification2, " &
                "camera2, " &
                "spot2, " &
                "function2, " &
                "verification3, " &
                "camera3, " &
                "spot3, " &
                "function3 " &
                ") " &
                "VALUES (" &
                "NULL, " &
                "@name, " &
                "@component, " &
                "@hotspotref, " &
                "@location_name, " &
                "@location_ID, " &
                "@transfer_belt, " &
                "@program, " &
                "@line, " &
                "@scan_order, " &
                "@verification1, " &
                "@camera1, " &
                "@spot1, " &
                "@function1, " &
                "@verification2, " &
                "@camera2, " &
                "@spot2, " &
                "@function2, " &
                "@verification3, " &
                "@camera3, " &
                "@spot3, " &
                "@function3 " &
                ");"

            For c As Integer = 0 To number_of_column - 1
                Sqlite_Param = SQLite_Command.CreateParameter()
                SQLite_Command.Parameters.Add(Sqlite_Param)
            Next

            ' Each hotspot row is inserted with the same command, so row order in the table is the
            ' insert order.
            Dim row_count As Integer = table.Rows.Count
            For r As Integer = 0 To row_count - 1
                For c As Integer = 0 To number_of_column - 1
                    ' The first 19 columns of the row, trimmed to text, fill the parameters in
                    ' index order.
                    SQLite_Command.Parameters(c).Value = table.Rows(r).ItemArray(c).ToString.Trim
                Next
                SQLite_Command.ExecuteNonQuery()
            Next
            SQLite_Transaction.Commit()

            Success = True
        Catch ex As Exception
            ' Any failed hotspot row, such as one with fewer than 19 columns, discards all rows of
            ' this call.
            SQLite_Transaction.Rollback()
            Success = False
        End Try

        Try
            SQLite_Command.Dispose()
            SQLite_Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception
        End Try

        ' False means either the connection could not be opened or the hotspot rows were rolled
        ' back; the caller cannot tell which.
        Return Success
    End Function

End Class
