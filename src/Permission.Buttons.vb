Imports System.Globalization
Imports System.Resources
Imports Vision_Inspection
Imports DevExpress.XtraEditors

Partial Public Class Permission
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Manual_Input_Login runs only when the fixed Engineering name and password do not match. Its
    ''' result 0, 1 or 2 picks the box colours, the status message and Login_Signal.
    ''' </summary>
    Private Sub Permission_Confrim_SimpleButton_Click(sender As Object, e As EventArgs) Handles Permission_Confrim_SimpleButton.Click

        ' Only the user name is trimmed, so the password must match exactly. And evaluates both
        ' sides; it does not short-circuit.
        Dim Password_Verify As Boolean = Trim(Permission_User_Name_ComboBoxEdit.Text) = "Engineering" And Permission_Password_TextEdit.Text = "<ENGINEER_PASSWORD>"

        If Not Password_Verify Then

            ' Any other result changes nothing on the form, and the Exit Sub below still returns,
            ' so Login_Signal keeps its previous value.
            Dim Login_Result As Integer = Manual_Input_Login(Permission_User_Name_ComboBoxEdit.Text, Permission_Password_TextEdit.Text)

            Select Case Login_Result

                Case 0

                    Permission_User_Name_ComboBoxEdit.Properties.Appearance.BackColor = Color.Red
                    Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.Red

                    Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("Login_Failed", CultureInfo)

                    Login_Signal = False

                Case 1

                    Permission_User_Name_ComboBoxEdit.Properties.Appearance.BackColor = Color.Red
                    Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.Red

                    Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("Password_Incorrect", CultureInfo)

                    Login_Signal = False

                Case 2

                    Permission_User_Name_ComboBoxEdit.Properties.Appearance.BackColor = Color.LawnGreen
                    Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.LawnGreen

                    Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("Login_Successful", CultureInfo)

                    Login_Signal = True

                    ' The on-screen keyboard process that the keyboard button stored in Pr is
                    ' closed, and errors from a process that has already exited are ignored.
                    Try

                        If Pr IsNot Nothing Then

                            Pr.CloseMainWindow()
                            Pr.Kill()

                        End If

                    Catch ex As Exception

                    End Try

                    ' Hiding the form, rather than closing it, keeps Login_Signal and the User_*
                    ' fields readable to the code that showed the dialog.
                    Me.Hide()
                    If Me.Owner IsNot Nothing Then Me.Owner.Enabled = True

            End Select

            ' Returning here keeps every manual-login outcome from reaching the fixed Engineering
            ' account setup below.
            Exit Sub

        End If

        ' The fixed account gets level 9 and the same module list for enabling and for display.
        ' The card fields are blanked so values from an earlier card login do not remain.
        User_Name = "Hardcode Service Engineer"
        User_Role = "Engineering"
        User_Level = 9

        User_CN_Name = ""
        User_Card_No = ""

        Me.User_Module_Enable = "P,IP,Q,IVI,AD,CON,MN,M,R,T"

        Me.User_Module_Display = "P,IP,Q,IVI,AD,CON,MN,M,R,T"

        Permission_User_Name_ComboBoxEdit.Properties.Appearance.BackColor = Color.LawnGreen
        Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.LawnGreen

        Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("Login_Successful", CultureInfo)

        Login_Signal = True

        Try

            If Pr IsNot Nothing Then

                Pr.CloseMainWindow()
                Pr.Kill()

            End If

        Catch ex As Exception

        End Try

        Me.Hide()
        If Me.Owner IsNot Nothing Then Me.Owner.Enabled = True

    End Sub

    Private Sub Permission_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Permission_Cancel_SimpleButton.Click

        Dim Confirm As DevExpress.XtraEditors.XtraMessageBoxArgs
        Dim Result As DialogResult

        ' Permission type 1000 hides the form only after a Yes confirmation. Other types close the
        ' keyboard and the card reader and then hide the form at once.
        If Permission_Type = 1000 Then

            Confirm = New DevExpress.XtraEditors.XtraMessageBoxArgs

            Confirm.Caption = rm.GetString("Logout_Confirmation", CultureInfo)

            Confirm.Text = rm.GetString("Logout_Progress", CultureInfo)

            Confirm.Buttons = {DialogResult.Yes, DialogResult.No}
            Confirm.Icon = System.Drawing.Icon.FromHandle(My.Resources.RALVEVIA_Cloud_System.GetHicon)

            Result = DevExpress.XtraEditors.XtraMessageBox.Show(Confirm)

            If Result = DialogResult.Yes Then

                Me.Hide()

            End If

        Else

            Try

                If Pr IsNot Nothing Then

                    Pr.CloseMainWindow()
                    Pr.Kill()

                End If

            Catch ex As Exception

            End Try

            Try

                If Me.Card_Reader IsNot Nothing Then

                    Card_Reader.Close()
                    ' Setting the field to Nothing makes a second Cancel skip a reader that is
                    ' already closed.
                    Card_Reader = Nothing

                End If

            Catch ex As Exception

            End Try

            Me.Hide()

        End If

    End Sub

    Private Sub Permission_Keyboard_SimpleButton_Click(sender As Object, e As EventArgs) Handles Permission_Keyboard_SimpleButton.Click

        ' When a 32-bit process runs on 64-bit Windows, its System32 paths are redirected.
        ' Redirection is turned off only around the start of osk and then restored. If turning it
        ' off fails, no keyboard starts.
        Dim Is64Bit As Boolean = Environment.Is64BitOperatingSystem

        If Is64Bit Then

            Dim OldValue As Long

            Dim result As Boolean = Wow64DisableWow64FsRedirection(OldValue)

            If result Then

                ' Pr keeps the process so that both the confirm and cancel handlers can close it.
                Pr = Process.Start(osk)

                Wow64EnableWow64FsRedirection(OldValue)

            End If

        Else

            Pr = Process.Start(osk)

        End If

    End Sub

End Class
