' Saves three hardware-settings tables (barcode scanner, card reader, IO boxes) into separate
' SQLite files in the Hardware_Settings folder under After_Settings_Path. Each method opens a
' connection and starts one transaction. It prepares a single command with a fixed number of
' unnamed parameters, then fills and runs that command once per DataTable row, passing every cell
' through Str_Encrypt as text. A commit returns True, and any exception during the inserts rolls
' back, so no partial rows remain and the result is False. Cleanup runs afterwards in separate Try
' blocks, so a failing dispose never changes the returned value.
Imports System.Data.Common
Imports System.Data.SQLite
Imports DevExpress.XtraBars.FluentDesignSystem

Partial Public Class Main_Settings
    Inherits FluentDesignForm
    Implements IDisposable

#Region "do not remove this part code"
    ''' <summary>
    ''' Writes columns 0 to 10 of every row and ignores any later columns; a table with fewer than
    ''' 11 columns makes ItemArray(c) throw, which rolls back the whole batch and returns False.
    ''' </summary>
    Private Function Store_Barcode_Scanner_Data_To_Database(ByVal table As DataTable) As Boolean

        Dim completedWOErrors As Boolean

        Dim sqliteDatabasLocation As String =
        "Data Source=" + After_Settings_Path + "\Hardware_Settings\Barcode_Scanner.s3db"

        Dim conn As New SQLiteConnection(sqliteDatabasLocation)

        ' If the file cannot be opened, the method returns False before any command or transaction
        ' exists, so only the connection needs disposing here.
        Try
            conn.Open()
        Catch ex As Exception
            completedWOErrors = False
            conn.Dispose()
            Return False
        End Try

        Dim cmd As DbCommand = conn.CreateCommand
        Dim Save_Transaction As SQLiteTransaction

        Save_Transaction = conn.BeginTransaction()

        Try
            Dim sql As String

            sql = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(955924)

            cmd.CommandText = sql

            Dim New_Parameter As DbParameter

            ' The eleven parameters are built once and reused; each row only overwrites their
            ' Value, so parameter position c always matches column c.
            For x As Integer = 0 To 10
                New_Parameter = cmd.CreateParameter
                cmd.Parameters.Add(New_Parameter)
            Next

            ' With 3 rows, Last_Row_Index is 2 and the insert runs three times. With an empty table,
            ' nothing runs, the empty commit succeeds, and the function returns True.
            Dim Last_Row_Index As Integer = table.Rows.Count - 1

            Dim r As Integer = 0
            Dim c As Integer = 0

            For r = 0 To Last_Row_Index

                For c = 0 To 10
                    ' ToString turns a DBNull cell into an empty string, so null cells reach
                    ' Str_Encrypt as empty text instead of failing.
                    cmd.Parameters(c).Value = Str_Encrypt(table.Rows(r).ItemArray(c).ToString())
                Next

                cmd.ExecuteNonQuery()
            Next

            Save_Transaction.Commit()

            completedWOErrors = True

        Catch ex As Exception
            ' Rollback discards every row already inserted in this call and leaves the file as it
            ' was before.
            Save_Transaction.Rollback()
            completedWOErrors = False
        End Try

        ' Errors from disposing are swallowed so they cannot turn a committed save into a False
        ' result.
        Try
            cmd.Dispose()
            Save_Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try

        Return completedWOErrors

    End Function
    ''' <summary>
    ''' Same flow as the barcode scanner save, but it targets the card reader file; it also binds
    ''' exactly columns 0 to 10 of each row.
    ''' </summary>
    Private Function Store_Card_Reader_Data_To_Database(ByVal table As DataTable) As Boolean

        Dim completedWOErrors As Boolean

        Dim sqliteDatabasLocation As String =
        "Data Source=" + After_Settings_Path + "\Hardware_Settings\Legic_IP_Card_Reader.s3db"

        Dim conn As New SQLiteConnection(sqliteDatabasLocation)

        Try
            conn.Open()
        Catch ex As Exception
            completedWOErrors = False
            conn.Dispose()
            Return False
        End Try

        Dim cmd As DbCommand = conn.CreateCommand
        Dim Save_Transaction As SQLiteTransaction

        Save_Transaction = conn.BeginTransaction()

        Try
            Dim sql As String

            sql = RmfdNRDyWebGySZVCsi6(956052)

            cmd.CommandText = sql

            Dim New_Parameter As DbParameter

            For x As Integer = 0 To 10
                New_Parameter = cmd.CreateParameter
                cmd.Parameters.Add(New_Parameter)
            Next

            Dim Last_Row_Index As Integer = table.Rows.Count - 1

            Dim r As Integer = 0
            Dim c As Integer = 0

            For r = 0 To Last_Row_Index

                For c = 0 To 10
                    cmd.Parameters(c).Value = Str_Encrypt(table.Rows(r).ItemArray(c).ToString())
                Next

                cmd.ExecuteNonQuery()
            Next

            Save_Transaction.Commit()

            completedWOErrors = True

        Catch ex As Exception
            Save_Transaction.Rollback()
            completedWOErrors = False
        End Try

        Try
            cmd.Dispose()
            Save_Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try

        Return completedWOErrors

    End Function
    ''' <summary>
    ''' Same flow again for IO boxes, but with seven parameters, so only columns 0 to 6 of each row
    ''' are written.
    ''' </summary>
    Private Function Store_IO_Box_Data_To_Database(ByVal table As DataTable) As Boolean

        Dim completedWOErrors As Boolean = False

        Dim sqliteDatabasLocation As String

        sqliteDatabasLocation =
        "Data Source=" + After_Settings_Path + "\Hardware_Settings\IO_Boxes.s3db"

        Dim conn As New SQLiteConnection(sqliteDatabasLocation)

        Dim trans As SQLiteTransaction

        Dim x As Integer

        Try
            conn.Open()
        Catch ex As Exception
            completedWOErrors = False
            conn.Dispose()
            Return False
        End Try

        Dim cmd As DbCommand = conn.CreateCommand

        trans = conn.BeginTransaction

        Try
            cmd.CommandText = RmfdNRDyWebGySZVCsi6(1160866)

            Dim param As DbParameter

            Dim Param_Index As Integer

            For Param_Index = 0 To 6

                param = cmd.CreateParameter
                cmd.Parameters.Add(param)

            Next

            Dim Row_Total As Integer

            ' Example: 4 rows give Last_Row_Index 3, so the loop runs x = 0 to 3 and issues four
            ' inserts inside the one transaction.
            Row_Total = table.Rows.Count 'exact number of elements

            Dim Last_Row_Index As Integer
            Last_Row_Index = Row_Total - 1

            For x = 0 To Last_Row_Index

                For z As Integer = 0 To 6
                    cmd.Parameters(z).Value = Str_Encrypt(table.Rows(x).ItemArray(z).ToString())
                Next
                cmd.ExecuteNonQuery()
            Next

            trans.Commit()
            completedWOErrors = True

        Catch ec As Exception
            ' Any failure, including a row with fewer than 7 columns, undoes all inserts made in
            ' this call.
            trans.Rollback()
            completedWOErrors = False
        End Try

        Try
            cmd.Dispose()
            trans.Dispose()
        Catch ex As Exception
        End Try

        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try

        Return completedWOErrors

    End Function
#End Region

End Class
