' Copies the rows of a DataTable into one table of the SQLite tool database for each device kind:
' devices, tools, barcode scanners and card readers. All four functions follow the same path: open
' a connection under Settings_Path, start one transaction, bind one reused set of positional
' parameters, insert every row, then commit. Column i of each row feeds placeholder i, so column
' order must match the INSERT column list. Each returns True only after a commit, and False if the
' open fails or any insert throws, in which case the transaction is rolled back.
Imports System.Data.SQLite
Imports System.Data.Common

Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Database Access Functions"
    ''' <summary>
    ''' Uses INSERT OR IGNORE, so a row that breaks a constraint on Device is skipped quietly and
    ''' the rest of the batch still commits.
    ''' </summary>
    Private Function Store_Device_Data_To_Database(ByVal table As DataTable) As Boolean
        Dim ret As Boolean = False

        Dim db_path As String = "Data Source=" & Settings_Path & "\ToolDatabase.db"

        Dim connection As New SQLiteConnection(db_path)

        Dim cmd As DbCommand
        Dim current As Integer = 0
        Dim end_index As Integer = 0
        Dim param As DbParameter

        Try
            connection.Open()
        Catch ex As Exception
            ' No transaction exists yet, so the connection is simply released and nothing needs
            ' undoing.
            connection.Dispose()
            Return False
        End Try

        cmd = connection.CreateCommand

        ' With one transaction per call, the rows land all together or not at all.
        Dim tran As SQLiteTransaction = connection.BeginTransaction

        Try
            ' Device table 
            cmd.CommandText = "INSERT OR IGNORE INTO Device ( Device_Id, Device_Name, IP, Port, Com_Port, Baud_Rate, Data_Bits, Parity, Stop_Bits, Network_Type ) " +
                                "VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ? );"

            ' Ten parameters are created once and only their values change per row, matching the
            ' ten "?" placeholders.
            For current = 0 To 9
                param = cmd.CreateParameter
                cmd.Parameters.Add(param)
            Next

            ' An empty table gives -1 here, so the loop is skipped and an empty transaction
            ' commits, returning True.
            end_index = table.Rows.Count - 1

            For current = 0 To end_index
                For counter = 0 To 9
                    ' Every value is sent as text; a DBNull becomes an empty string, not NULL. A
                    ' row with fewer than ten columns throws here and the whole batch rolls back.
                    cmd.Parameters(counter).Value = table.Rows(current)(counter).ToString
                Next
                cmd.ExecuteNonQuery()
            Next
            tran.Commit()
            ret = True
        Catch ex As Exception
            ' Undoes every row already inserted by this call, not only the failing one.
            tran.Rollback()
            ret = False
        End Try

        ' The transaction is released before its connection, on both the success and failure
        ' paths.
        tran.Dispose()
        connection.Dispose()
        Return ret
    End Function

    ''' <summary>
    ''' Same flow as the device store, but the file name and statement come from SQLite.Wizard.
    ''' Eleven values per row are bound, so the statement must hold eleven placeholders.
    ''' </summary>
    Private Function Store_Tool_Data_To_Database(ByVal table As DataTable) As Boolean
        Dim ret As Boolean = False

        Dim db_path As String = "Data Source=" & Settings_Path & SQLite.Wizard.DATABASEFILE

        Dim connection As New SQLiteConnection(db_path)

        Dim cmd As DbCommand
        Dim current As Integer = 0
        Dim end_index As Integer = 0
        Dim param As DbParameter

        Try
            connection.Open()
        Catch ex As Exception
            connection.Dispose()
            Return False
        End Try

        cmd = connection.CreateCommand

        Dim tran As SQLiteTransaction = connection.BeginTransaction

        Try
            cmd.CommandText = SQLite.Wizard.INSERTDEFAULTTOOL

            For current = 0 To 10
                param = cmd.CreateParameter
                cmd.Parameters.Add(param)
            Next

            end_index = table.Rows.Count - 1

            For current = 0 To end_index
                For counter = 0 To 10
                    cmd.Parameters(counter).Value = table.Rows(current)(counter).ToString
                Next
                cmd.ExecuteNonQuery()
            Next
            tran.Commit()
            ret = True
        Catch ex As Exception
            tran.Rollback()
            ret = False
        End Try

        tran.Dispose()
        connection.Dispose()
        Return ret
    End Function

    ''' <summary>
    ''' Plain INSERT: unlike the device store, one conflicting row aborts and rolls back the whole
    ''' batch.
    ''' </summary>
    Private Function Store_Barcode_Scanner_Data_To_Database(ByVal table As DataTable) As Boolean
        Dim ret As Boolean = False

        Dim db_path As String = "Data Source=" & Settings_Path & "\ToolDatabase.db"

        Dim connection As New SQLiteConnection(db_path)

        Dim cmd As DbCommand
        Dim current As Integer = 0
        Dim end_index As Integer = 0
        Dim param As DbParameter

        Try
            connection.Open()
        Catch ex As Exception
            connection.Dispose()
            Return False
        End Try

        cmd = connection.CreateCommand

        Dim tran As SQLiteTransaction = connection.BeginTransaction

        Try
            ' Barcode scanner table 
            cmd.CommandText = "INSERT INTO Barcode_Scanner ( Device_Id, IP, Port, Start_Of_Text, Terminator_Characters, Start_Position, Trim_Length ) " +
                                "VALUES ( ?, ?, ?, ?, ?, ?, ? );"

            For current = 0 To 6
                param = cmd.CreateParameter
                cmd.Parameters.Add(param)
            Next

            end_index = table.Rows.Count - 1

            For current = 0 To end_index
                ' Only the first seven columns are read, in the order Device_Id, IP, Port,
                ' Start_Of_Text, Terminator_Characters, Start_Position, Trim_Length.
                For counter = 0 To 6
                    cmd.Parameters(counter).Value = table.Rows(current)(counter).ToString
                Next
                cmd.ExecuteNonQuery()
            Next
            tran.Commit()
            ret = True
        Catch ex As Exception
            tran.Rollback()
            ret = False
        End Try

        tran.Dispose()
        connection.Dispose()
        Return ret
    End Function

    ''' <summary>
    ''' Stores only the first column of each row, as Device_Id. Any further columns are ignored, and
    ''' a conflicting row rolls back the batch.
    ''' </summary>
    Private Function Store_Card_Reader_Data_To_Database(ByVal table As DataTable) As Boolean
        Dim ret As Boolean

        Dim db_path As String = "Data Source=" & Settings_Path & "\ToolDatabase.db"

        Dim connection As New SQLiteConnection(db_path)

        Dim cmd As DbCommand
        Dim current As Integer
        Dim end_idex As Integer
        Dim param As DbParameter

        Try
            connection.Open()
        Catch ex As Exception
            connection.Dispose()
            Return False
        End Try

        cmd = connection.CreateCommand

        Dim tran As SQLiteTransaction = connection.BeginTransaction

        Try
            cmd.CommandText = "INSERT INTO Card_Reader ( Device_Id ) " +
                "VALUES ( ? );"

            For current = 0 To 0
                param = cmd.CreateParameter
                cmd.Parameters.Add(param)
            Next

            end_idex = table.Rows.Count - 1

            For current = 0 To end_idex
                For counter = 0 To 0
                    cmd.Parameters(counter).Value = table.Rows(current)(counter).ToString
                Next
                cmd.ExecuteNonQuery()
            Next
            tran.Commit()
            ret = True
        Catch ex As Exception
            tran.Rollback()
            ret = False
        End Try

        tran.Dispose()
        connection.Dispose()
        Return ret
    End Function


#End Region


End Class
