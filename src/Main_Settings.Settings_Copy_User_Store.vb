' Copies station settings files and databases between two folders, and writes user rows from a
' DataTable into the Users table of the gateway database. The copy picks its file list from the
' form's User_Settings_Signal field. The store opens TELVIRIX_Gateway.db under the form's
' After_Settings_Path, so both routines depend on state set elsewhere on the form. The store runs
' every insert in one transaction and reports success as a Boolean instead of throwing.
Imports System.Data.Common
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.Xml.XPath
Imports System.Xml.Serialization
Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm


    ''' <summary>
    ''' User_Settings_Signal picks the set: 0 copies the settings files, 1 the database, 2 both, and
    ''' any other value copies nothing. Settings.db (every settings table) is in each set; a source
    ''' file that is not there is left out.
    ''' </summary>
    Private Sub Settings_File_Copy(Origin_Address As String, Target_Address As String)
        ' Eleven names that join the copy list only for signals 0 and 2, after the database names.
        Dim Settings_Files As String() = {"DataSetting.txt", "Machine.txt", "Motion.ini", "PartDate.txt", "Settings.txt", "SSCR_Path.txt",
            "SystemCycleTime.ini", "SystemSettingCycleTime.txt", "Vision.txt", "Settings_File_10.txt", "Settings_File_11.txt"}
        Dim Files As New List(Of String)
        Select Case User_Settings_Signal
            Case 0
                Files.Add("Settings.db")
                Files.AddRange(Settings_Files)
            Case 1
                Files.AddRange({"Settings.db", "TELVIRIX_Gateway.db"})
            Case 2
                Files.AddRange({"Settings.db", "TELVIRIX_Gateway.db"})
                Files.AddRange(Settings_Files)
        End Select
        ' The folders hold only the files the station uses: a file that is not there is left out.
        For Each File_Name As String In Files
            If IO.File.Exists(Origin_Address & "\" & File_Name) Then FileCopy(Origin_Address & "\" & File_Name, Target_Address & "\" & File_Name)
        Next
    End Sub
    ''' <summary>
    ''' Returns True only after all rows are inserted and committed; an empty table commits nothing
    ''' and still returns True, while a failed open returns False before any transaction exists.
    ''' </summary>
    Private Function Store_User_Data_To_Database(table As DataTable) As Boolean
        Dim status As Boolean
        Dim Column_Count As Integer
        Dim User_Count As Integer
        Dim User_Column_Count As Integer
        Dim Column_Param As DbParameter
        Dim SQL_Conn As SQLiteConnection
        Dim connectionstring As String
        status = False
        ' For example, "C:\Data" gives "Data source=C:\Data\TELVIRIX_Gateway.db;".
        connectionstring = String.Format("Data source={0}{1};", After_Settings_Path, "\TELVIRIX_Gateway.db")
        SQL_Conn = New SQLiteConnection(connectionstring)
        Try
            SQL_Conn.Open()
        Catch ex As Exception
            status = False
            SQL_Conn.Dispose()
            Return status
        End Try
        Dim Sql_cmd As DbCommand = SQL_Conn.CreateCommand
        ' A single transaction covers every row, so a failure on any row rolls back the rows
        ' already inserted.
        Dim SQL_Tx As SQLiteTransaction = SQL_Conn.BeginTransaction
        Try
            Sql_cmd.CommandText = "INSERT INTO [Users] (UserName, Status, Language, PermissionLevel, Password) VALUES (?, ?, ?, ?, ?) ;"
            For Column_Count = 0 To 8
                Column_Param = Sql_cmd.CreateParameter
                Sql_cmd.Parameters.Add(Column_Param)
            Next
            For User_Count = 0 To table.Rows.Count - 1
                ' Each row's first nine items are converted with ToString and bound by position,
                ' so a DBNull item becomes an empty string; a row with fewer than nine items
                ' throws and leads to the rollback.
                For User_Column_Count = 0 To 8
                    Sql_cmd.Parameters(User_Column_Count).Value = table.Rows(User_Count).ItemArray(User_Column_Count).ToString()
                Next
                Sql_cmd.ExecuteNonQuery()
            Next
            SQL_Tx.Commit()
            status = True
        Catch ex As Exception
            SQL_Tx.Rollback()
            status = False
        End Try
        ' Cleanup errors are swallowed so they cannot change the status already decided above.
        Try
            Sql_cmd.Dispose()
            SQL_Tx.Dispose()
        Catch ex As Exception
        End Try
        Try
            SQL_Conn.Close()
            SQL_Conn.Dispose()
        Catch ex As Exception
        End Try
        Return status
    End Function

End Class
