Partial Public Class Count_Confirm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "文件路径"
    ''' <summary>The program folder; the paths below are under it.</summary>
    Private ReadOnly Property Application_Path As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>The log of engineering logins.</summary>
    Private Const Log_File_Path As String = "\Log\Count_Confirm.log"

    ''' <summary>The database of confirmed counts (table Count_Confirm).</summary>
    Private Const Count_Confirm_DB_File_Path As String = "\Database\Count_Confirm.db"
#End Region

    ''' <summary>
    ''' A count-confirm setting by name, from [计数确认] of Settings_Path\Settings.ini (the file
    ''' this form writes its confirm state to); Default_Value when it is not set.
    ''' </summary>
    Private Function Count_Confirm_Setting(Setting_Name As String, Default_Value As String) As String
        Return INI.GetStrFromINI("计数确认", Setting_Name, Default_Value, Settings_Path & "Settings.ini")
    End Function

    ''' <summary>Adds a line (time, user, action, message) to a log file.</summary>
    Private Sub Log_File_Write(User As String, Action As String, Message As String, File_Name As String)
        Try
            Dim Folder As String = IO.Path.GetDirectoryName(File_Name)
            If Folder <> "" AndAlso Not IO.Directory.Exists(Folder) Then
                IO.Directory.CreateDirectory(Folder)
            End If
            IO.File.AppendAllText(File_Name, Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & User & vbTab & Action & vbTab & Message & vbCrLf)
        Catch ex As Exception
            logger.Warn("Log file not written: " & ex.Message)
        End Try
    End Sub

    ''' <summary>Closes the window (the close timer then lets go of the reader and disposes it).</summary>
    Private Sub Close_Window(Window As Form)
        Window.Close()
    End Sub

End Class
