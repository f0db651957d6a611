' Opens the settings dialog from the multi-runtime form, after a panel check and a confirmation.
' Admin roles and module flag 1 open it directly, while flag 0 first requires a login through
' Task_Login with 11. When settings close without Restart_App_Signal, the data tables are reloaded
' and a full login runs through Task_Login with -1. A successful login re-initialises the user. A
' failed one warns and, on OK, closes the form and starts the executable again.
Imports DevExpress.XtraEditors

Partial Public Class Multi_Runtime
    Inherits XtraForm

    Private Sub User_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles User_Settings_SimpleButton.Click
        ' Any child control in Runtime_Panel blocks settings; for example, Count = 0 proceeds,
        ' while Count = 2 warns and returns before the timer is touched.
        Dim Display_Setting_Try As Boolean = Runtime_Panel.Controls.Count > 0
        If Display_Setting_Try Then
            XtraMessageBox.Show(rm.GetString("Message_354726"), rm.GetString("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Stopped before the confirmation, so it is halted on every path past the panel check,
        ' including Cancel; this handler never restarts it.
        Exit_Timer.Stop()

        ' Only OK continues; any other dialog result returns here.
        Dim Result As Boolean = XtraMessageBox.Show(rm.GetString("Message_354786"), rm.GetString("Warning"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK
        If Not Result Then
            Exit Sub
        End If

        Dim new_menu_selection As String = User_Role
        ' An exact match on this role skips the module flag and the extra login entirely.
        If new_menu_selection = "Menu_Admin_All" Then
            Using Main_Menu_Setting As New Main_Settings(User_Name, User_Role, 1)
                Main_Menu_Setting.ShowDialog()
                ' A true Restart_App_Signal leaves nothing more for this handler to do.
                Dim new_user_login_process As Boolean = Not Main_Menu_Setting.Restart_App_Signal
                If new_user_login_process Then
                    ' Reloads before Task_Login is built, so the dialog receives the refreshed
                    ' User_DataTable and Card_Reader_DataTable.
                    Initial_Read_DataTable(True)
                    Using Thread_Tasks_Initial As New Task_Login(Logo_PictureEdit.Image, User_DataTable, Station_Login_Device, Card_Reader_DataTable, -1, Nothing)
                        Thread_Tasks_Initial.ShowDialog()
                        Dim new_system_login_process_finished As Boolean = Thread_Tasks_Initial.Login_Signal
                        If new_system_login_process_finished Then
                            ' The user state is rebuilt from the values the login dialog
                            ' collected, replacing the session that opened settings.
                            Initial_User(Thread_Tasks_Initial.User_Name,
                                         Thread_Tasks_Initial.User_Role,
                                         Thread_Tasks_Initial.User_Card_No,
                                         Thread_Tasks_Initial.User_Level,
                                         Thread_Tasks_Initial.User_Password,
                                         Thread_Tasks_Initial.User_CN_Name,
                                         Thread_Tasks_Initial.User_Module_Enable,
                                         Thread_Tasks_Initial.User_Module_Display, False)
                        Else
                            Dim new_loginpage_process_start As Boolean = XtraMessageBox.Show(rm.GetString("Terminate_TELVIRIX_Reset"), rm.GetString("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation) = DialogResult.OK
                            If new_loginpage_process_start Then
                                ' Close returns to this handler, so Process.Start still runs and
                                ' launches a new copy from the executing assembly's path.
                                Me.Close()
                                Process.Start(System.Reflection.Assembly.GetExecutingAssembly().Location)
                            End If
                        End If
                    End Using
                End If
            End Using
        Else
            ' Starts at 0 so that a failed read below routes to the login-gated branch.
            Dim Setting_Module_Enable As Integer = 0
            Try
                ' Any exception here is swallowed and leaves 0; for example, an array with only 5
                ' entries throws on index 11 and so forces the extra login.
                Setting_Module_Enable = CInt(User_Module_Enable_Array(11))
            Catch ex As Exception
            End Try

            ' Only 0 and 1 are handled; any other value, such as 2, ends the handler with no
            ' dialog shown.
            If Setting_Module_Enable = 0 Then
                ' Not in a Using block; the Finally below disposes it on every exit, including
                ' when login is refused.
                Dim Thread_Tasks_Schedule As New Task_Login(Logo_PictureEdit.Image, User_DataTable, Station_Login_Device, Card_Reader_DataTable, 11, Nothing)
                Try
                Thread_Tasks_Schedule.ShowDialog()
                ' A false Login_Signal skips settings, and the handler ends after disposal.
                Dim Allow_LoginDisplay As Boolean = Thread_Tasks_Schedule.Login_Signal
                If Allow_LoginDisplay Then
                    Using Main_Menu_Setting As New Main_Settings(User_Name, User_Role, 1)
                        Main_Menu_Setting.ShowDialog()
                        Dim new_user_login_process As Boolean = Not Main_Menu_Setting.Restart_App_Signal
                        If new_user_login_process Then
                            Initial_Read_DataTable(True)
                            Using Thread_Tasks_Initial As New Task_Login(Logo_PictureEdit.Image, User_DataTable, Station_Login_Device, Card_Reader_DataTable, -1, Nothing)
                                Thread_Tasks_Initial.ShowDialog()
                                Dim new_system_login_process_finished As Boolean = Thread_Tasks_Initial.Login_Signal
                                If new_system_login_process_finished Then
                                    Initial_User(Thread_Tasks_Initial.User_Name,
                                                 Thread_Tasks_Initial.User_Role,
                                                 Thread_Tasks_Initial.User_Card_No,
                                                 Thread_Tasks_Initial.User_Level,
                                                 Thread_Tasks_Initial.User_Password,
                                                 Thread_Tasks_Initial.User_CN_Name,
                                                 Thread_Tasks_Initial.User_Module_Enable,
                                                 Thread_Tasks_Initial.User_Module_Display, False)
                                Else
                                    ' Same restart step as the admin branch: this runs only when
                                    ' the follow-up full login did not succeed.
                                    Dim new_loginpage_process_start As Boolean = XtraMessageBox.Show(rm.GetString("Terminate_TELVIRIX_Reset"), rm.GetString("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation) = DialogResult.OK
                                    If new_loginpage_process_start Then
                                        Me.Close()
                                        Process.Start(System.Reflection.Assembly.GetExecutingAssembly().Location)
                                    End If
                                End If
                            End Using
                        End If
                    End Using
                End If
                Finally
                ' Runs after the nested settings and login dialogs have already been disposed by
                ' their own Using blocks.
                Thread_Tasks_Schedule.Dispose()
                End Try
            ElseIf Setting_Module_Enable = 1 Then
                ' Flag 1 grants settings without re-authentication, matching the admin path step
                ' for step.
                Using Main_Menu_Setting As New Main_Settings(User_Name, User_Role, 1)
                    Main_Menu_Setting.ShowDialog()
                    Dim new_user_login_process As Boolean = Not Main_Menu_Setting.Restart_App_Signal
                    If new_user_login_process Then
                        Initial_Read_DataTable(True)
                        Using Thread_Tasks_Initial As New Task_Login(Logo_PictureEdit.Image, User_DataTable, Station_Login_Device, Card_Reader_DataTable, -1, Nothing)
                            Thread_Tasks_Initial.ShowDialog()
                            Dim new_system_login_process_finished As Boolean = Thread_Tasks_Initial.Login_Signal
                            If new_system_login_process_finished Then
                                Initial_User(Thread_Tasks_Initial.User_Name,
                                             Thread_Tasks_Initial.User_Role,
                                             Thread_Tasks_Initial.User_Card_No,
                                             Thread_Tasks_Initial.User_Level,
                                             Thread_Tasks_Initial.User_Password,
                                             Thread_Tasks_Initial.User_CN_Name,
                                             Thread_Tasks_Initial.User_Module_Enable,
                                             Thread_Tasks_Initial.User_Module_Display, False)
                            Else
                                ' A failed login here ends, as on the other branches, in a restart
                                ' prompt.
                                Dim new_loginpage_process_start As Boolean = XtraMessageBox.Show(rm.GetString("Terminate_TELVIRIX_Reset"), rm.GetString("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation) = DialogResult.OK
                                If new_loginpage_process_start Then
                                    Me.Close()
                                    Process.Start(System.Reflection.Assembly.GetExecutingAssembly().Location)
                                End If
                            End If
                        End Using
                    End If
                End Using
            End If
        End If
    End Sub

End Class
