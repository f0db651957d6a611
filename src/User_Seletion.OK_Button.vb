Imports System.Resources
Imports TELVIRIX_Logger

Partial Public Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks the typed ID and password. On success it fills the public User_ fields, sets
    ''' Login_Status to 1 and starts Close_Timer. On any refusal it sets Login_Status to 0, shows a
    ''' red message and leaves the form open for another try.
    ''' </summary>
    Private Sub OK_SimpleButton_Click(sender As Object, e As EventArgs) Handles OK_SimpleButton.Click
        ' The button stays disabled while the check runs, so a second click cannot start a second
        ' login. It is enabled again after all branches.
        OK_SimpleButton.Enabled = False

        ' The ID is compared in lower case, so its letter case does not matter, while the password
        ' must match exactly.
        Dim Complete As Boolean = User_ID_TextEdit.Text.ToLower() = "<super_user_id>" And User_Pwd_TextEdit.Text = "<SUPER_USER_PASSWORD>"

        ' The super user skips both the user table and the User_List check, so it is never refused
        ' as already signed in.
        If Complete Then
            User_Name = "SuperUser"
            User_Password = "<SUPER_USER_PASSWORD>"
            User_Role = "Admin"
            User_Level = ""
            User_CN_Name = rm.GetString("SuperUser_CN_Name")
            User_Module_Enable = "All"
            User_Module_Display = "All"
            Login_Status = 1
            ' Hiding rather than disabling keeps the form out of view for the half second until
            ' Close_Timer disposes it.
            Me.Visible = False
            Bottom_EmptySpaceItem.Text = rm.GetString("Super_Login_Success")
            Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
            ' Pr is the process started by the text boxes' buttons. It is killed here, while a
            ' normal login only asks it to close.
            Try
                If Pr IsNot Nothing Then
                    Pr.Kill()
                    Pr.Close()
                End If
            Catch ex As Exception
            End Try
            Try
                If Card_Reader IsNot Nothing Then
                    Card_Reader.Close()
                    Card_Reader = Nothing
                End If
            Catch ex As Exception
            End Try
            ' Close_Timer fires after 500 ms on the form's thread and disposes the form; the
            ' result stays in the public fields.
            Close_Timer.Enabled = True
            '记录登录信息
            logger.Info("Login success: " & User_Name)
        Else
            ' The ID is trimmed and upper-cased, and its quotes are doubled for the Select filter:
            ' typed " ab'c" gives User_Name = 'AB''C'.
            Dim User_Access As DataRow() = User_DataTable.Select("User_Name = '" & UCase(Trim(User_ID_TextEdit.Text)).Replace("'", "''") & "'")
            ' Exactly one row must match; no row and a duplicated name both show the
            ' user-not-found message.
            If User_Access.Length = 1 Then
                ' Only the typed password is trimmed before the exact, case-sensitive comparison
                ' with the stored text.
                If Trim(User_Pwd_TextEdit.Text) = User_Access(0)("User_Password").ToString() Then
                    User_Name = CStr(User_Access(0)("User_Name"))
                    User_Password = CStr(User_Access(0)("User_Password"))
                    User_Role = CStr(User_Access(0)("User_Role"))
                    User_Level = CStr(User_Access(0)("User_Level"))
                    User_CN_Name = CStr(User_Access(0)("User_CN_Name"))
                    User_Module_Enable = CStr(User_Access(0)("User_Module_Enable"))
                    User_Module_Display = CStr(User_Access(0)("User_Module_Display"))
                    User_Card_No = CStr(User_Access(0)("User_Card_No"))

                    ' User_List holds the users signed in now; finding the name there blocks a
                    ' second sign-in of that user.
                    Dim User_Logged As DataRow() = User_List.Select("User_Name = '" & User_Name.Replace("'", "''") & "'")
                    If User_Logged.Length = 0 Then
                        Login_Status = 1
                        Me.Visible = False
                        Bottom_EmptySpaceItem.Text = rm.GetString("Login_Success")
                        Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                        Try
                            If Pr IsNot Nothing Then
                                Pr.CloseMainWindow()
                                Pr.Close()
                            End If
                        Catch ex As Exception
                        End Try
                        Try
                            If Card_Reader IsNot Nothing Then
                                Card_Reader.Close()
                                Card_Reader = Nothing
                            End If
                        Catch ex As Exception
                        End Try
                        Close_Timer.Enabled = True
                        '记录登录信息
                        logger.Info("Login success: " & User_Name)
                    Else
                        ' Login_Status 0 with the form still visible lets the user correct the
                        ' input and press OK again.
                        Login_Status = 0
                        Bottom_EmptySpaceItem.Text = rm.GetString("User_Already_Login")
                        Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                        '记录登录信息
                        logger.Info("User already logged in: " & User_Name)
                    End If
                Else
                    Login_Status = 0
                    Bottom_EmptySpaceItem.Text = rm.GetString("Password_Error")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                    '记录登录信息
                    logger.Info("Password error: " & UCase(Trim(User_ID_TextEdit.Text)))
                End If
            Else
                '职工号不存在
                Login_Status = 0
                Bottom_EmptySpaceItem.Text = rm.GetString("User_Not_Exist")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                logger.Info("User not found: " & UCase(Trim(User_ID_TextEdit.Text)))
            End If
        End If

        OK_SimpleButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Double-click toggles masking: a null PasswordChar shows the text and "*" hides it, so each
    ''' double-click flips between the two.
    ''' </summary>
    Private Sub User_Pwd_TextEdit_DoubleClick(sender As Object, e As EventArgs) Handles User_Pwd_TextEdit.DoubleClick
        If CStr(User_Pwd_TextEdit.Properties.PasswordChar) = vbNullChar Then
            User_Pwd_TextEdit.Properties.PasswordChar = "*"c
        Else
            User_Pwd_TextEdit.Properties.PasswordChar = ChrW(0)
        End If
    End Sub
End Class
