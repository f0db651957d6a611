Partial Public Class Task_Login
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks the typed account against the one in My.Settings first, then against User_DataTable.
    ''' Each success fills the shared User_* fields, sets Login_Signal to True and starts
    ''' Close_Timer. Each failure sets Login_Signal to False and shows a red message.
    ''' </summary>
    Private Sub OK_SimpleButton_Click(sender As Object, e As EventArgs) Handles OK_SimpleButton.Click
        ' The button is off while the checks run, so a second click cannot start another pass. The
        ' handler's last line turns it back on, but an exception thrown in between (for example
        ' CStr on a DBNull column) leaves it off.
        OK_SimpleButton.Enabled = False
        ' The name is trimmed but the password is compared exactly as typed. So " secret" does not
        ' match "secret" here, unlike the table check further down.
        Dim Login_Permission As Boolean = User_ID_TextEdit.Text.Trim = My.Settings.Task_Login_Account_Name And User_Pwd_TextEdit.Text = My.Settings.Task_Login_Account_Password
        If Login_Permission Then
            User_Name = My.Settings.Task_Login_Account_Name
            User_Password = My.Settings.Task_Login_Account_Password
            User_Role = ""
            User_Level = ""
            User_CN_Name = rm.GetString("")
            Me.User_Module_Enable = "Module_Setup"
            Me.User_Module_Display = "系统设置"
            Login_Signal = True
            ' The whole form is disabled, not just the button, so nothing more can be entered
            ' while Close_Timer is running.
            MyBase.Enabled = False
            ' Both branches show a green message; Module_Enable_Index only changes which resource
            ' text is read.
            If Module_Enable_Index > -1 Then
                Bottom_EmptySpaceItem.Text = rm.GetString("")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
            Else
                Bottom_EmptySpaceItem.Text = rm.GetString("")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
            End If
            ' Pr is killed and closed if present. Any exception is swallowed so the card reader
            ' step and Close_Timer still run.
            Try
                If Pr IsNot Nothing Then
                    Pr.Kill()
                    Pr.Close()
                End If
            Catch ex As Exception

            End Try
            Try
                ' Setting the field to Nothing makes later IsNot Nothing checks skip the reader.
                ' If Stop_Work throws, that assignment is skipped and the field keeps the old
                ' reader.
                If Card_Reader IsNot Nothing Then
                    Card_Reader.Stop_Work()
                    Card_Reader = Nothing
                End If
            Catch ex As Exception

            End Try
            ' Close_Timer is started only on successful logins; every failure path leaves it
            ' untouched and the form enabled for another try.
            Close_Timer.Enabled = True
        Else
            ' Single quotes in the typed name are doubled so the filter stays one string literal:
            ' a'b becomes User_Name = 'a''b'.
            Dim User_Condition = User_DataTable.Select("User_Name = '" & User_ID_TextEdit.Text.Trim.Replace("'", "''") & "'")
            ' Zero matches and duplicate names both count as an unknown user and end in the red
            ' message at the bottom of this block.
            Dim User_Check_Result As Boolean = User_Condition.Length = 1
            If User_Check_Result Then
                ' Only the typed password is trimmed. A stored password with leading or trailing
                ' spaces can therefore never match.
                If User_Pwd_TextEdit.Text.Trim = User_Condition(0)("User_Password").ToString() Then
                    ' Fields are copied only after the password matched, so a failed attempt
                    ' leaves the values from any earlier login in place.
                    User_Name = CStr(User_Condition(0)("User_Name"))
                    User_Password = CStr(User_Condition(0)("User_Password"))
                    User_Role = CStr(User_Condition(0)("User_Role"))
                    User_Level = CStr(User_Condition(0)("User_Level"))
                    User_CN_Name = CStr(User_Condition(0)("User_CN_Name"))
                    User_Card_No = CStr(User_Condition(0)("User_Card_No"))
                    Me.User_Module_Enable = CStr(User_Condition(0)("User_Module_Enable"))
                    Me.User_Module_Display = CStr(User_Condition(0)("User_Module_Display"))
                    ' A non-negative Module_Enable_Index selects one comma-separated flag from
                    ' User_Module_Enable, and that flag must be 1 to admit the user.
                    If Module_Enable_Index > -1 Then
                        Dim User_Module_List() As String = Me.User_Module_Enable.Split(","c)
                        Dim Module_Flag As Integer = 0
                        ' With "1,0,1" and index 1 the flag is "0" and login is refused. An index
                        ' past the end or a non-numeric entry throws, the catch keeps Module_Flag
                        ' at 0, and login is refused too.
                        Try
                            Module_Flag = CInt(User_Module_List(Module_Enable_Index))
                        Catch ex As Exception

                        End Try
                        If Module_Flag = 1 Then
                            Login_Signal = True
                            Me.Enabled = False
                            Bottom_EmptySpaceItem.Text = rm.GetString("")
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
                                    Card_Reader.Close()
                                    Card_Reader = Nothing
                                End If
                            Catch ex As Exception

                            End Try
                            Close_Timer.Enabled = True
                        Else
                            Login_Signal = False
                            Bottom_EmptySpaceItem.Text = rm.GetString("")
                            Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                        End If
                    Else
                        ' Without a module index, User_List decides: when it is Nothing, any user
                        ' whose password matched is admitted.
                        If User_List Is Nothing Then
                            Login_Signal = True
                            Me.Enabled = False
                            Bottom_EmptySpaceItem.Text = rm.GetString("")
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
                                    Card_Reader.Close()
                                    Card_Reader = Nothing
                                End If
                            Catch ex As Exception

                            End Try
                            Close_Timer.Enabled = True
                        Else
                            ' User_Name now holds the stored name copied from the row, not the
                            ' typed text. Any row in User_List with that name blocks the login.
                            Dim Online_Condition = User_List.Select("User_Name = '" & User_Name.Replace("'", "''") & "'")
                            If Online_Condition.Length = 0 Then
                                Login_Signal = True
                                Me.Enabled = False
                                Bottom_EmptySpaceItem.Text = rm.GetString("")
                                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                                Try
                                    If Pr IsNot Nothing Then
                                        ' On this path CloseMainWindow is called on Pr instead of
                                        ' Kill, before Close.
                                        Pr.CloseMainWindow()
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
                                Bottom_EmptySpaceItem.Text = rm.GetString("")
                                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                            End If
                        End If
                    End If
                Else
                    ' Known user with a wrong password; no fields were copied from the row.
                    Login_Signal = False
                    Bottom_EmptySpaceItem.Text = rm.GetString("")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                End If
            Else
                ' Reached when the trimmed name matches no row or more than one.
                Login_Signal = False
                Bottom_EmptySpaceItem.Text = rm.GetString("")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
            End If
        End If
        OK_SimpleButton.Enabled = True
    End Sub
End Class
