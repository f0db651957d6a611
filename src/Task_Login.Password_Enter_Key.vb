Imports DevExpress.XtraEditors.Controls
Imports TELVIRIX_Logger
Imports System.Data.SQLite
Imports System.Management
Imports System.Text
Imports System.Resources

Partial Public Class Task_Login
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the same login checks when Enter is pressed in the password box. On success the form is
    ''' hidden rather than disabled, and the layout control is off while the checks run.
    ''' </summary>
    Private Sub User_Pwd_TextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles User_Pwd_TextEdit.KeyPress
        ' Any other key returns at once, so ordinary typing is unaffected.
        If e.KeyChar <> ChrW(Keys.Return) Then Return
        Dim rows() As DataRow
        Dim list_rows() As DataRow
        Dim split_data() As String
        Dim module_value As Integer
        ' Disabling the layout control blocks further input during the checks. The handler's last
        ' line enables it again, also after a success, when the form is already hidden.
        Change_Login_LayoutControl.Enabled = False
        ' The fixed account is compared exactly, with no trimming, before the table is consulted.
        ' It therefore works even if User_DataTable has no row for it.
        If User_ID_TextEdit.Text = "SUPER_USER_NAME" And User_Pwd_TextEdit.Text = "SUPER_USER_PASSWORD" Then
            User_Name = "SUPER_USER_DISPLAY_NAME"
            User_Password = "SUPER_USER_PASSWORD"
            User_Role = "SUPER_USER_ROLE"
            User_Level = ""
            User_CN_Name = rm.GetString("Super_User_CN_Name")
            User_Module_Enable = "SUPER_USER_MODULES"
            User_Module_Display = "SUPER_USER_MODULES"
            ' Login_Signal and the User_* fields are this handler's result for the rest of the
            ' class; they are set before the form is hidden.
            Login_Signal = True
            Me.Visible = False
            ' The index only picks which green text is shown.
            If Module_Enable_Index > -1 Then
                Bottom_EmptySpaceItem.Text = rm.GetString("Login_Success")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
            Else
                Bottom_EmptySpaceItem.Text = rm.GetString("Login_Success_All_Modules")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
            End If
            ' Pr is killed and disposed here; errors are swallowed so the reader cleanup still
            ' runs.
            Try
                If Pr IsNot Nothing Then
                    Pr.Kill()
                    Pr.Dispose()
                End If
            Catch ex As Exception
            End Try
            ' If Stop_Work throws, Card_Reader is not cleared and keeps its reference.
            Try
                If Card_Reader IsNot Nothing Then
                    Card_Reader.Stop_Work()
                    Card_Reader = Nothing
                End If
            Catch ex As Exception
            End Try
            Close_Timer.Enabled = True
        Else
            ' Chr(39) is the single quote around the value. Quotes inside the trimmed name are
            ' doubled, so a'b filters as User_Name='a''b'.
            rows = User_DataTable.Select("User_Name=" & Chr(39) & User_ID_TextEdit.Text.Trim.Replace("'", "''") & Chr(39))
            ' Exactly one row is required; none or several both give the user-name error.
            If rows.Length = 1 Then
                ' Only the typed password is trimmed; the stored value is compared as it is.
                If User_Pwd_TextEdit.Text.Trim = rows(0)("User_Password").ToString Then
                    User_Name = CStr(rows(0)("User_Name"))
                    User_Password = CStr(rows(0)("User_Password"))
                    User_Role = CStr(rows(0)("User_Role"))
                    User_Level = CStr(rows(0)("User_Level"))
                    User_CN_Name = CStr(rows(0)("User_CN_Name"))
                    User_Card_No = CStr(rows(0)("User_Card_No"))
                    User_Module_Enable = CStr(rows(0)("User_Module_Enable"))
                    User_Module_Display = CStr(rows(0)("User_Module_Display"))
                    ' Example: User_Module_Enable "0,1" with Module_Enable_Index 1 gives 1 and
                    ' admits the user. With index 2 the array is too short, the exception is
                    ' swallowed, module_value stays 0 and the module-not-enabled text is shown.
                    If Module_Enable_Index > -1 Then
                        split_data = User_Module_Enable.Split(","c)
                        ' Set to 0 before the parse so a failed CInt leaves a value that counts as
                        ' not enabled.
                        module_value = 0
                        Try
                            module_value = CInt(split_data(Module_Enable_Index))
                        Catch ex As Exception
                        End Try
                        If module_value = 1 Then
                            Login_Signal = True
                            Me.Visible = False
                            Bottom_EmptySpaceItem.Text = rm.GetString("Login_Success")
                            Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                            Try
                                If Pr IsNot Nothing Then
                                    Pr.Kill()
                                    Pr.Dispose()
                                End If
                            Catch ex As Exception
                            End Try
                            Try
                                If Card_Reader IsNot Nothing Then
                                    Card_Reader.Stop_Work()
                                    Card_Reader = Nothing
                                End If
                            Catch ex As Exception
                            End Try
                            Close_Timer.Enabled = True
                        Else
                            Login_Signal = False
                            Bottom_EmptySpaceItem.Text = rm.GetString("Module_Not_Enabled")
                            Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                        End If
                    Else
                        ' Without a module index, a User_List that is Nothing admits any user
                        ' whose password matched.
                        If User_List Is Nothing Then
                            Login_Signal = True
                            Me.Visible = False
                            Bottom_EmptySpaceItem.Text = rm.GetString("Login_Passed")
                            Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                            Try
                                If Pr IsNot Nothing Then
                                    Pr.Kill()
                                    Pr.Close()
                                End If
                            Catch ex As Exception
                            End Try
                            Try
                                If Card_Reader IsNot Nothing Then
                                    Card_Reader.Stop_Work()
                                    Card_Reader = Nothing
                                End If
                            Catch ex As Exception
                            End Try
                            Close_Timer.Enabled = True
                        Else
                            ' The lookup uses User_Name just copied from the row, and any row in
                            ' User_List with that name refuses the login.
                            list_rows = User_List.Select("User_Name=" & Chr(39) & User_Name.Replace("'", "''") & Chr(39))
                            If list_rows.Length = 0 Then
                                Login_Signal = True
                                Me.Visible = False
                                Bottom_EmptySpaceItem.Text = rm.GetString("Login_Passed")
                                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                                Try
                                    If Pr IsNot Nothing Then
                                        Pr.Kill()
                                        Pr.Close()
                                    End If
                                Catch ex As Exception
                                End Try
                                Try
                                    If Card_Reader IsNot Nothing Then
                                        Card_Reader.Stop_Work()
                                        Card_Reader = Nothing
                                    End If
                                Catch ex As Exception
                                End Try
                                Close_Timer.Enabled = True
                            Else
                                Login_Signal = False
                                Bottom_EmptySpaceItem.Text = rm.GetString("User_Not_Allowed")
                                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                            End If
                        End If
                    End If
                Else
                    ' Known user, wrong password; the row's values were not copied.
                    Login_Signal = False
                    Bottom_EmptySpaceItem.Text = rm.GetString("Enter_Error_Password")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                End If
            Else
                ' Reached when the trimmed name matches no row or more than one.
                Login_Signal = False
                Bottom_EmptySpaceItem.Text = rm.GetString("Enter_Error_User_Name_Password")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
            End If
        End If
        Change_Login_LayoutControl.Enabled = True
    End Sub
End Class
