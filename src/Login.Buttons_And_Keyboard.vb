' Runs the login form's password-box behaviour and its login, cancel and on-screen keyboard
' actions. A login from the button or from Enter in the name box checks the credentials by one of
' several paths chosen from MySettingVal: the monitor name and password, a remote database query
' or a local check. Every path sets the shared Login_Signal, logs the result and on failure marks
' the name box and stops. The button path ends by hiding the form and starting Close_Timer, while
' the Enter path leaves the form shown. Cancel and the keyboard button share the process field Pr,
' which holds the started on-screen keyboard.
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports TELVIRIX_Logger

Partial Public Class Login
    Inherits DevExpress.XtraEditors.XtraForm

#Region "MouseEnter"
    ''' <summary>
    ''' Clears the localized placeholder that the Leave handler puts in the empty box, so the user
    ''' types into a blank field, and turns masking on for the real password.
    ''' </summary>
    Private Sub Login_User_Password_TextEdit_Enter(sender As Object, e As EventArgs) Handles Login_User_Password_TextEdit.Enter
        Dim _Sender As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        Dim _Empty As Boolean = (_Sender.Text = rm.GetString("Lan_User_Password"))
        If _Empty = True Then
            _Sender.Text = ""
        End If
        _Sender.Properties.Appearance.ForeColor = Color.Black
        _Sender.Properties.UseSystemPasswordChar = True
        _Sender.BackColor = ClrInForce
    End Sub
#End Region

#Region "MousleLeave"
    ''' <summary>
    ''' Restores the placeholder only when nothing was typed, and turns system masking off then so
    ''' the placeholder is readable; a typed password keeps the masking set on Enter.
    ''' </summary>
    Private Sub Login_User_Password_TextEdit_Leave(sender As Object, e As EventArgs) Handles Login_User_Password_TextEdit.Leave
        Dim _Sender As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        Dim Empty As Boolean = (_Sender.EditValue = "")
        If Empty = True Then
            _Sender.Text = rm.GetString("Lan_User_Password")
            _Sender.Properties.UseSystemPasswordChar = False
        End If
        _Sender.Properties.Appearance.ForeColor = ClrInNot
        ' Runs on every leave, so the "*" mask set by the edit button does not outlast focus.
        CType(_Sender.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).PasswordChar = ""
    End Sub
#End Region

#Region "ButtonEdit"
    ''' <summary>
    ''' Button index 2 turns system masking back on; any other button masks with "*" only when its
    ''' caption equals the configured caption, and otherwise the click does nothing.
    ''' </summary>
    Private Sub Login_User_Password_TextEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Login_User_Password_TextEdit.ButtonClick
        If e.Button.Index = 2 Then
            CType(sender, DevExpress.XtraEditors.ButtonEdit).Properties.UseSystemPasswordChar = True
        Else
            If e.Button.Caption = MySettingVal.Lan_Setting_ButtonEditButtonCaption Then
                CType(CType(sender, DevExpress.XtraEditors.ButtonEdit).Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).PasswordChar = "*"
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs on each activation, including the Hide and Show pairs below, so focus goes back to the
    ''' name box each time.
    ''' </summary>
    Private Sub Login_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Login_User_Name_ComboBoxEdit.Focus()
    End Sub

#Region "Private "
    ''' <summary>
    ''' Success falls through to the shared log, hide and Close_Timer steps at the end; each failure
    ''' branch logs the failure and leaves with Exit Sub first.
    ''' </summary>
    Private Sub Login_In_SimpleButton_Click(sender As Object, e As EventArgs) Handles Login_In_SimpleButton.Click
        If (MySettingVal.User_User_Controller_Enable = True) Then
            ' And, not AndAlso, so both comparisons are always evaluated; both must match.
            Dim Monitor_Login As Boolean = (Login_User_Name_ComboBoxEdit.EditValue = MySettingVal.Lan_Setting_Login_Monitor) And (Login_User_Password_TextEdit.EditValue = MySettingVal.Lan_Setting_Login_MonitorPSD)
            If Monitor_Login Then
                Login_Signal = True
                ' Monitor success goes on to the success entry below.
                Me.Hide()
            Else
                Login_Signal = False
                ' Only the disabled-state back colour is set, so the red shows when the box is
                ' disabled.
                Login_User_Name_ComboBoxEdit.Properties.AppearanceDisabled.BackColor = ClrInError

                AddLoggerItem(logger, Format_Log_Text(MySettingVal.MyM_Logger_Process_user_Fail, Login_User_Name_ComboBoxEdit.EditValue(), "LoginWin", Remote_DataBase_Type.ToString()))
                Exit Sub
            End If

        Else
            If MySettingVal.MySet_Partner_Enable Then
                If (MySettingVal.Remote_Model_Server_Enable) Then
                    Select Case Remote_DataBase_Type
                        ' Type 0 makes no check in this branch and falls through to the success
                        ' log and hide, with Login_Signal left unchanged.
                        Case Is = 0
                        Case Else
                            Dim Remote_Login_OK As Boolean = Remote_DB_Query(Login_User_Name_ComboBoxEdit.EditValue, Login_User_Password_TextEdit.EditValue)
                            If Remote_Login_OK = True Then

                                User_Name = Login_User_Name_ComboBoxEdit.EditValue

                                ' The user fields get a fixed admin profile, with only User_Name
                                ' taken from the name box.
                                User_CN_Name = rm.GetString("Lan_CN_Admin")
                                User_Role = "Admin"
                                User_Leavel = 9
                                User_Module_Enable = "TELVIRIX"
                                User_Module_Display = "TELVIRIX"
                                User_Card_No = "105456778"
                                Login_Signal = True
                            Else
                                Login_Signal = False
                                Login_User_Name_ComboBoxEdit.Properties.AppearanceDisabled.BackColor = ClrInError
                                AddLoggerItem(logger, Format_Log_Text(MySettingVal.MyM_Logger_Process_user_Fail, Login_User_Name_ComboBoxEdit.EditValue(), "LoginWin", Remote_DataBase_Type.ToString()))
                                Exit Sub
                            End If
                            ' Hide then Show leaves the form visible; the hide and Close_Timer
                            ' steps after the log are what end it.
                            Me.Hide()
                            Me.Show()
                    End Select
                Else
                    ' With the remote server off, type 0 is logged as a failure and stops, while
                    ' every other type falls through to success without any check.
                    Select Case Remote_DataBase_Type
                        Case Is = 0
                            AddLoggerItem(logger, Format_Log_Text(MySettingVal.MyM_Logger_Process_user_Fail, Login_User_Name_ComboBoxEdit.EditValue(), "LoginWin", Remote_DataBase_Type.ToString()))
                            Exit Sub
                        Case Else
                    End Select
                End If
            Else
                ' The local check takes the name from SP_UI_Login_Name, not from the combo box. A
                ' match has already taken the user's values from the Users row (Manual_Input_Login).
                If Manual_Input_Login(SP_UI_Login_Name(), Login_User_Password_TextEdit.EditValue) = True Then
                    Login_Signal = True
                Else
                    Login_Signal = False
                    Login_User_Name_ComboBoxEdit.Properties.AppearanceDisabled.BackColor = ClrInError
                    AddLoggerItem(logger, Format_Log_Text(MySettingVal.MyM_Logger_Process_user_Fail, Login_User_Name_ComboBoxEdit.EditValue(), "LoginWin", Remote_DataBase_Type.ToString()))
                    Exit Sub
                End If
            End If
        End If

        AddLoggerItem(logger, Format_Log_Text(MySettingVal.MyM_Logger_Process_user, Login_User_Name_ComboBoxEdit.EditValue(), "LoginWin", Remote_DataBase_Type.ToString()))
        ' As the Enter path: hide, and the close timer ends the window, so the start goes on.
        Me.Hide()
        Close_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Close errors on the keyboard process are swallowed so the form is still disposed.
    ''' </summary>
    Private Sub Login_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Login_Cancel_SimpleButton.Click
        Try
            Dim _IsRunning As Boolean = (Not Pr Is Nothing)
            If _IsRunning Then
                Pr.Close()
                Pr.Dispose()
            End If
        Catch ex As Exception
        End Try
        Me.Dispose()
    End Sub

#Region "OnScreen_Keyboard"
    Private Sub Login_Keyboard_SimpleButton_Click(sender As Object, e As EventArgs) Handles Login_Keyboard_SimpleButton.Click
        Dim isWoW As Boolean
        Dim oldValueIsWoW As Long
        Dim isDisabledWoW As Boolean = False
        ' The keyboard is started only when the WoW64 file system redirection was turned off, so a
        ' 32-bit process on 64-bit Windows reaches the real system folder.
        isWoW = Wow64DisableWow64FsRedirection(oldValueIsWoW)
        If isWoW = True Then
            isDisabledWoW = SP_OnScreen_Keyboard_Select()
            ' Disposing the old Process object before replacing it releases its handle; it does
            ' not close an on-screen keyboard that is still running.
            If Pr IsNot Nothing Then Pr.Dispose()
            Pr = Process.Start(osk)
        End If
        ' Redirection is restored whether or not the keyboard was started.
        Wow64EnableWow64FsRedirection(oldValueIsWoW)

    End Sub
#End Region
    ''' <summary>
    ''' Only Enter (character 13) starts a login; every other key types normally.
    ''' </summary>
    Private Sub Login_User_Name_ComboBoxEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Login_User_Name_ComboBoxEdit.KeyPress
        Dim Enter_Flag As Boolean = (e.KeyChar = Chr(13))
        If Enter_Flag = True Then
            ' The name is read from the focused control, the name box, a ComboBoxEdit (a TextEdit in
            ' the library, not in the stand-in).
            Dim Monitor_Login As Boolean = (CType(Me.ActiveControl, DevExpress.XtraEditors.ComboBoxEdit).Text = MySettingVal.Lan_Setting_Login_Monitor) And (Login_User_Password_TextEdit.Text = MySettingVal.Lan_Setting_Login_MonitorPSD)
            ' Unlike the button, this path does not look at MySet_Partner_Enable: the user
            ' controller setting chooses the monitor check, and otherwise Remote_DataBase_Type
            ' chooses between the local and the remote check.
            If (MySettingVal.User_User_Controller_Enable = True) Then
                If Monitor_Login Then
                    Login_Signal = True
                Else
                    Login_Signal = False
                    Login_User_Name_ComboBoxEdit.Properties.AppearanceDisabled.BackColor = ClrInError
                    AddLoggerItem(logger, Format_Log_Text(MySettingVal.MyM_Logger_Process_user_Fail, Login_User_Name_ComboBoxEdit.EditValue(), "LoginWin", Remote_DataBase_Type.ToString()))
                    Exit Sub
                End If
            Else

                Select Case Remote_DataBase_Type

                    Case Is = 0
                        ' Both the name and the password come from the SP_UI helpers here, not
                        ' from the two boxes.
                        If Manual_Input_Login(SP_UI_Login_Name(), SP_UI_Login_PSD()) = True Then

                            User_Name = Login_User_Name_ComboBoxEdit.EditValue

                            ' On success the values taken by Manual_Input_Login are overwritten
                            ' with the same fixed admin profile as the remote button path.
                            User_CN_Name = rm.GetString("Lan_CN_Admin")
                            User_Role = "Admin"
                            User_Leavel = 9
                            User_Module_Enable = "TELVIRIX"
                            User_Module_Display = "TELVIRIX"
                            User_Card_No = "105456778"
                            Login_Signal = True
                        Else
                            Login_Signal = False
                            Login_User_Name_ComboBoxEdit.Properties.AppearanceDisabled.BackColor = ClrInError
                            AddLoggerItem(logger, Format_Log_Text(MySettingVal.MyM_Logger_Process_user_Fail, Login_User_Name_ComboBoxEdit.EditValue(), "LoginWin", Remote_DataBase_Type.ToString()))

                            Exit Sub
                        End If
                    Case Else
                        ' A remote success sets neither Login_Signal nor the user fields; it goes
                        ' straight to the success log.
                        If Remote_DB_Query(Login_User_Name_ComboBoxEdit.EditValue, Login_User_Password_TextEdit.EditValue) = False Then
                            Login_Signal = False
                            Login_User_Name_ComboBoxEdit.Properties.AppearanceDisabled.BackColor = ClrInError
                            AddLoggerItem(logger, Format_Log_Text(MySettingVal.MyM_Logger_Process_user_Fail, Login_User_Name_ComboBoxEdit.EditValue(), "LoginWin", Remote_DataBase_Type.ToString()))
                            Exit Sub
                        End If
                End Select
            End If
            AddLoggerItem(logger, Format_Log_Text(MySettingVal.MyM_Logger_Process_user, Login_User_Name_ComboBoxEdit.EditValue(), "LoginWin", Remote_DataBase_Type.ToString()))

            ' Unlike the button, this leaves the form shown and never starts Close_Timer.
            Me.Hide()
            Me.Show()

        End If


    End Sub
#End Region

End Class
