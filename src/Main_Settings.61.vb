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
        Select Case User_Settings_Signal
            Case 0
                Copy_If_Exists(Origin_Address & "\Settings.db", Target_Address & "\Settings.db")
                Copy_If_Exists(Origin_Address & "\DataSetting.txt", Target_Address & "\DataSetting.txt")
                Copy_If_Exists(Origin_Address & "\Machine.txt", Target_Address & "\Machine.txt")
                Copy_If_Exists(Origin_Address & "\Motion.ini", Target_Address & "\Motion.ini")
                Copy_If_Exists(Origin_Address & "\PartDate.txt", Target_Address & "\PartDate.txt")
                Copy_If_Exists(Origin_Address & "\Settings.txt", Target_Address & "\Settings.txt")
                Copy_If_Exists(Origin_Address & "\SSCR_Path.txt", Target_Address & "\SSCR_Path.txt")
                Copy_If_Exists(Origin_Address & "\SystemCycleTime.ini", Target_Address & "\SystemCycleTime.ini")
                Copy_If_Exists(Origin_Address & "\SystemSettingCycleTime.txt", Target_Address & "\SystemSettingCycleTime.txt")
                Copy_If_Exists(Origin_Address & "\Vision.txt", Target_Address & "\Vision.txt")
                Copy_If_Exists(Origin_Address & "\Settings_File_10.txt", Target_Address & "\Settings_File_10.txt")
                Copy_If_Exists(Origin_Address & "\Settings_File_11.txt", Target_Address & "\Settings_File_11.txt")
            Case 1
                Copy_If_Exists(Origin_Address & "\Settings.db", Target_Address & "\Settings.db")
                Copy_If_Exists(Origin_Address & "\TELVIRIX_Gateway.db", Target_Address & "\TELVIRIX_Gateway.db")
            Case 2
                Copy_If_Exists(Origin_Address & "\Settings.db", Target_Address & "\Settings.db")
                Copy_If_Exists(Origin_Address & "\TELVIRIX_Gateway.db", Target_Address & "\TELVIRIX_Gateway.db")
                Copy_If_Exists(Origin_Address & "\DataSetting.txt", Target_Address & "\DataSetting.txt")
                Copy_If_Exists(Origin_Address & "\Machine.txt", Target_Address & "\Machine.txt")
                Copy_If_Exists(Origin_Address & "\Motion.ini", Target_Address & "\Motion.ini")
                Copy_If_Exists(Origin_Address & "\PartDate.txt", Target_Address & "\PartDate.txt")
                Copy_If_Exists(Origin_Address & "\Settings.txt", Target_Address & "\Settings.txt")
                Copy_If_Exists(Origin_Address & "\SSCR_Path.txt", Target_Address & "\SSCR_Path.txt")
                Copy_If_Exists(Origin_Address & "\SystemCycleTime.ini", Target_Address & "\SystemCycleTime.ini")
                Copy_If_Exists(Origin_Address & "\SystemSettingCycleTime.txt", Target_Address & "\SystemSettingCycleTime.txt")
                Copy_If_Exists(Origin_Address & "\Vision.txt", Target_Address & "\Vision.txt")
                Copy_If_Exists(Origin_Address & "\Settings_File_10.txt", Target_Address & "\Settings_File_10.txt")
                Copy_If_Exists(Origin_Address & "\Settings_File_11.txt", Target_Address & "\Settings_File_11.txt")
        End Select
    End Sub
    ''' <summary>Copies a settings file when it is there; the folders hold only the files the station uses.</summary>
    Private Shared Sub Copy_If_Exists(Origin_File As String, Target_File As String)
        If IO.File.Exists(Origin_File) Then FileCopy(Origin_File, Target_File)
    End Sub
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
        End Try
        Dim Sql_cmd As DbCommand = SQL_Conn.CreateCommand
        ' All rows go through one transaction, so a failure on any row rolls back every row
        ' inserted before it.
        Dim SQL_Tx As SQLiteTransaction = SQL_Conn.BeginTransaction
        Try
            Sql_cmd.CommandText = "SET[Users] (UserName, Status, Language, PermissionLevel, Password) VALUES (?, ?, ?, ?, ?) ;"
            ' Parameters are created once and reused for every row, with only their values
            ' changing.
            For Column_Count = 0 To 8
                Column_Param = Sql_cmd.CreateParameter
                Sql_cmd.Parameters.Add(Column_Param)
            Next
            ' With an empty table nothing is inserted, and the commit still runs so the function
            ' returns True.
            For User_Count = 0 To table.Rows.Count - 1
                For User_Column_Count = 0 To 8
                    ' Every value is stored as text; a DBNull becomes an empty string, and each
                    ' row needs at least nine columns or the whole batch rolls back.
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
        ' Cleanup errors are ignored so they cannot change the returned status.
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
