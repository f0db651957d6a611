' Handlers for the station settings page that pass combo selections on, let the user pick the
' settings, data, picture and log folders, open backup dialogs, and set or clear a Windows Run
' registry entry so the program starts at logon. Combo Leave handlers send the selected index as
' text to Station_Single_Data_Transfer. Folder pickers put the chosen path in an After_*_Path
' field and set the shared Restart_App_Signal instead of applying the path directly. Auto_StartUp
' writes or deletes the Run value, and Read_Startup reports 1 only when that value equals this
' executable's exact path.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Sub Station_Main_View_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Main_View_ComboBoxEdit.Leave
        Dim value As DevExpress.XtraEditors.ComboBoxEdit
        value = CType(sender, ComboBoxEdit)
        ' SelectedIndex is -1 when nothing is selected, so the string "-1" is sent in that case;
        ' otherwise the zero-based index is sent, e.g. "0" or "1".
        Station_Single_Data_Transfer("Station_Main_View", value.SelectedIndex.ToString)
    End Sub

    Private Sub Station_Main_View_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Station_Main_View_ComboBoxEdit.TextChanged
        ' Restart_App_Signal is only raised while App_Run_Signal is True, so text changes made
        ' while it is False do not ask for a restart.
        If App_Run_Signal = True Then
            Restart_App_Signal = True
        End If
    End Sub
    Private Sub Station_Job_Information_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Job_Information_ComboBoxEdit.Leave
        Dim value As DevExpress.XtraEditors.ComboBoxEdit
        value = CType(sender, ComboBoxEdit)
        Station_Single_Data_Transfer("Station_Job_Information_Reserve", value.SelectedIndex.ToString)
    End Sub

    Private Sub Station_Multi_User_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Multi_User_ComboBoxEdit.Leave
        Dim value As DevExpress.XtraEditors.ComboBoxEdit
        value = CType(sender, ComboBoxEdit)
        Station_Single_Data_Transfer("Station_Multi_User", value.SelectedIndex.ToString)
    End Sub

    Private Sub Station_Default_Job_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Default_Job_ComboBoxEdit.Leave
        Dim value As DevExpress.XtraEditors.ComboBoxEdit
        value = CType(sender, ComboBoxEdit)
        Station_Single_Data_Transfer("Default_Job", value.SelectedIndex.ToString)
    End Sub

    Private Sub Station_Settings_Path_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Station_Settings_Path_ButtonEdit.ButtonClick
        Dim value As DevExpress.XtraEditors.ButtonEdit
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        value = CType(sender, ButtonEdit)
        FolderBrowserDialog1.Description = rm.GetString("Backup_Settings_File_Location_Change")
        ' The dialog opens at the folder currently shown in the editor.
        FolderBrowserDialog1.SelectedPath = value.Text
        Dim show_signal As Boolean = (FolderBrowserDialog1.ShowDialog() = DialogResult.OK)
        ' On Cancel nothing changes: the editor text, After_Settings_Path and the restart flag
        ' keep their values.
        If show_signal = True Then
            Dim backup As String = FolderBrowserDialog1.SelectedPath
            Station_Settings_Path_ButtonEdit.Text = backup
            After_Settings_Path = backup
            Restart_App_Signal = True
        End If
        FolderBrowserDialog1.Dispose()
    End Sub
    Private Sub Station_Data_Path_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Station_Data_Path_ButtonEdit.ButtonClick
        Dim value As DevExpress.XtraEditors.ButtonEdit
        ' The button's Tag picks the action: 1 opens a folder picker and 2 opens the backup dialog
        ' for the data base. A Tag of Nothing converts to 0, and any other value matches no case,
        ' so nothing happens.
        Select Case CInt(e.Button.Tag)
            Case 1
                value = CType(sender, ButtonEdit)
                Dim FolderBrowserDialog1 As New FolderBrowserDialog
                FolderBrowserDialog1.Description = rm.GetString("Backup_Settings_File_Location_Change")
                FolderBrowserDialog1.SelectedPath = value.Text
                Dim show_signal As Boolean = (FolderBrowserDialog1.ShowDialog() = DialogResult.OK)
                If show_signal = True Then
                    Dim backup As String = FolderBrowserDialog1.SelectedPath
                    Station_Data_Path_ButtonEdit.Text = backup
                    After_Data_Path = backup
                    Restart_App_Signal = True
                End If
                FolderBrowserDialog1.Dispose()
            Case 2
                ' Backup_Settings is shown modally and disposed once it closes.
                Dim backup_page As New Backup_Settings(Tool.Data_Base)
                backup_page.ShowDialog()
                backup_page.Dispose()
        End Select
    End Sub
    Private Sub Station_Pic_Path_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Station_Pic_Path_ButtonEdit.ButtonClick
        Dim value As DevExpress.XtraEditors.ButtonEdit
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        value = CType(sender, ButtonEdit)
        FolderBrowserDialog1.Description = rm.GetString("Backup_Pic_File_Location_Change")
        FolderBrowserDialog1.SelectedPath = value.Text
        Dim show_signal As Boolean = (FolderBrowserDialog1.ShowDialog() = DialogResult.OK)
        If show_signal = True Then
            Dim backup As String = FolderBrowserDialog1.SelectedPath
            Station_Pic_Path_ButtonEdit.Text = backup
            After_Pic_Path = backup
            Restart_App_Signal = True
        End If
        FolderBrowserDialog1.Dispose()
    End Sub

    Private Sub Station_Log_Path_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Station_Log_Path_ButtonEdit.ButtonClick
        Dim value As DevExpress.XtraEditors.ButtonEdit
        ' Same Tag scheme as the data path editor: 2 opens the log backup dialog and 1 picks a
        ' folder.
        Select Case CInt(e.Button.Tag)
            Case 2
                Dim backup_page As New Backup_Settings(Tool.Log)
                backup_page.ShowDialog()
                backup_page.Dispose()
            Case 1
                value = CType(sender, ButtonEdit)
                Dim FolderBrowserDialog1 As New FolderBrowserDialog
                FolderBrowserDialog1.Description = rm.GetString("Backup_Log_File_Location_Change")
                FolderBrowserDialog1.SelectedPath = value.Text
                Dim show_signal As Boolean = (FolderBrowserDialog1.ShowDialog() = DialogResult.OK)
                If show_signal = True Then
                    Dim backup As String = FolderBrowserDialog1.SelectedPath
                    Station_Log_Path_ButtonEdit.Text = backup
                    After_Log_Path = backup
                    Restart_App_Signal = True
                End If
                FolderBrowserDialog1.Dispose()
        End Select
    End Sub
    Private Sub Station_Startup_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Startup_ComboBoxEdit.Leave
        Dim value As DevExpress.XtraEditors.ComboBoxEdit

        value = CType(sender, ComboBoxEdit)
        ' Only the index "1" turns on start-at-logon; "0", "-1" or any other index removes the
        ' entry.
        Auto_StartUp(value.SelectedIndex.ToString)
    End Sub
    Private Sub Auto_StartUp(ByVal flag As String)

        ' ProductName serves both as the Run value name and as the executable's file name.
        Dim App_Name As String = Application.ProductName

        Dim key As Microsoft.Win32.RegistryKey

        ' The key is opened writable because it is changed below; OpenSubKey returns Nothing when
        ' the key does not exist.
        key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)

        Try
        If flag.Equals("1") Then

            If key Is Nothing Then
                key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")

            End If

            ' With StartupPath C:\App and ProductName Station, the stored value is
            ' C:\App\Station.exe. Read_Startup rebuilds this exact string to check for it.
            key.SetValue(App_Name, Application.StartupPath & "\" & App_Name & ".exe")

        Else

            If key IsNot Nothing Then
                ' Passing False means no exception is raised when the value is already absent.
                key.DeleteValue(App_Name, False)

            End If

        End If
        Finally
            ' Closing in Finally releases the key handle even if SetValue or DeleteValue throws.
            If key IsNot Nothing Then key.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Returns 1 when the Run value for ProductName exists and equals this executable's path, and 0
    ''' otherwise. This 1/0 matches the "1" flag that Auto_StartUp treats as on.
    ''' </summary>
    Private Function Read_Startup() As Integer

        Dim ref As Integer
        Dim Startup_Path As String
        Dim appName As String = Application.ProductName
        Dim startApp As Object
        Dim skey As Microsoft.Win32.RegistryKey
        Dim Registry_Null, Registry_Result As Boolean

        Startup_Path = Application.StartupPath

        skey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        Registry_Null = skey Is Nothing
        ' A missing Run key is created rather than left as Nothing, so checking the state can
        ' create the key as a side effect.
        If Registry_Null = True Then
            skey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")

        End If

        startApp = skey.GetValue(appName)
        skey.Close()


        Registry_Result = startApp Is Nothing

        If Registry_Result = True Then
            ref = 0
        Else
            ' This is plain case-sensitive string equality. A value pointing elsewhere, differing
            ' only in letter case, or wrapped in quotes gives 0, and the same holds when no value
            ' exists.
            Registry_Result = startApp.ToString = Startup_Path + "\" + appName + ".exe"
            If Registry_Result = True Then
                ref = 1
            Else
                ref = 0
            End If

        End If

        Return ref

    End Function

    Private Sub Station_Screen_Protect_TimeSpanEdit_Leave(sender As Object, e As EventArgs) Handles Station_Screen_Protect_TimeSpanEdit.Leave
        Dim Value As DevExpress.XtraEditors.TimeSpanEdit
        Value = CType(sender, TimeSpanEdit)
        ' TimeSpan.ToString gives text such as "00:05:00" for five minutes. That text is passed
        ' with Read_Settings_Flag under section "Setting" and key "Screen_Protect_Time".
        Station_Single_Data_Change("Setting", "Screen_Protect_Time", Value.TimeSpan.ToString, Read_Settings_Flag)
    End Sub


End Class
