Imports System.Resources

Partial Public Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs only when Enter is pressed in the ID box. A fixed administrator pair is checked first,
    ''' then the user table. On success it fills the session fields, releases Pr and the card reader
    ''' and starts Close_Timer. Every failure sets Login_Status to 0 and shows a coloured message.
    ''' </summary>
    Private Sub User_ID_TextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles User_ID_TextEdit.KeyPress
        ' ChrW(13) is the carriage return that Enter produces, so any other key leaves the handler
        ' without touching the form.
        Dim Enter_Key As Boolean = e.KeyChar = ChrW(13)
        If Enter_Key = False Then
            Exit Sub
        End If

        User_ID_TextEdit.Enabled = False
        ' Only the ID is lower-cased, and neither side is trimmed, so the password must match
        ' exactly as typed.
        Dim Allow_Login As Boolean = User_ID_TextEdit.Text.ToLower = "<ADMIN_ID>" And User_Pwd_TextEdit.Text = "<ADMIN_PASSWORD>"
        If Allow_Login Then
            User_Name = "<ADMIN_NAME>"
            User_Password = "<ADMIN_PASSWORD>"
            User_Role = "<ADMIN_ROLE>"
            ' The level is left empty and User_Card_No is not set on this path, so the card number
            ' keeps whatever value it already held.
            User_Level = ""
            User_CN_Name = rm.GetString("<ADMIN_CN_NAME_KEY>")
            User_Module_Enable = "<ALL_MODULES>"
            User_Module_Display = "<ALL_MODULES>"
            ' A value of 1 marks a login by ID and password, while the user list handlers set 2.
            Login_Status = 1
            ' Disabling the form blocks further input until Close_Timer runs.
            Me.Enabled = False
            Bottom_EmptySpaceItem.Text = rm.GetString("<ADMIN_LOGIN_MESSAGE_KEY>")
            Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = myHightLightColor()
            Try
                If Pr IsNot Nothing Then
                    Pr.CloseMainWindow()
                    Pr.Dispose()
                End If
            Catch ex As Exception
            End Try
            ' Each release has its own Try, so a failure while closing Pr still lets the card
            ' reader be disposed.
            Try
                If Card_Reader IsNot Nothing Then
                    Card_Reader.Dispose()
                    ' Clearing the field makes the null check in the FormClosing handler skip a
                    ' reader that is already disposed.
                    Card_Reader = Nothing
                End If
            Catch ex As Exception
            End Try
            Close_Timer.Enabled = True
            logger.Info("Login successful for user: " & User_Name)
        Else
            ' The typed ID is trimmed and its single quotes are doubled, so the Select filter
            ' stays well formed. For example, O'Neil becomes 'O''Neil'.
            Dim rows() As DataRow = User_DataTable.Select($"{User_Table_Col_Disp(User_Col.ID)} = '{Trim(User_ID_TextEdit.Text).Replace("'", "''")}'")
            ' Exactly one row must match, so zero rows or duplicate IDs both fall through to the
            ' not-found branch.
            Dim Found_UserID As Boolean = rows.Length = 1
            If Found_UserID Then
                Dim Password_OK As Boolean = Trim(User_Pwd_TextEdit.Text) = rows(0)(User_Table_Col_Disp(User_Col.Password)).ToString
                If Password_OK Then
                    ' CStr throws on a DBNull cell, so each of these columns must hold a value.
                    User_Name = CStr(rows(0)(User_Table_Col_Disp(User_Col.ID)))
                    User_Password = CStr(rows(0)(User_Table_Col_Disp(User_Col.Password)))
                    User_Role = CStr(rows(0)(User_Table_Col_Disp(User_Col.Role)))
                    User_Level = CStr(rows(0)(User_Table_Col_Disp(User_Col.Level)))
                    User_CN_Name = CStr(rows(0)(User_Table_Col_Disp(User_Col.CN_Name)))
                    User_Module_Enable = CStr(rows(0)(User_Table_Col_Disp(User_Col.Module_Enable)))
                    User_Module_Display = CStr(rows(0)(User_Table_Col_Disp(User_Col.Module_Disp)))
                    User_Card_No = CStr(rows(0)(User_Table_Col_Disp(User_Col.Card)))
                    ' An ID found in User_List is refused with Login_Status 0. Only an ID absent
                    ' from that list completes the login.
                    Dim Listed_Rows() As DataRow = User_List.Select($"{User_Table_Col_Disp(User_Col.ID)} = '{User_Name.Replace("'", "''")}'")
                    Dim Not_Listed As Boolean = Listed_Rows.Length = 0
                    If Not_Listed Then
                        Login_Status = 1
                        Me.Enabled = False
                        Bottom_EmptySpaceItem.Text = rm.GetString("Bottom_EmptySpaceItem")
                        Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = myHightLightColor()
                        Try
                            If Pr IsNot Nothing Then
                                Pr.CloseMainWindow()
                                Pr.Dispose()
                            End If
                        Catch ex As Exception
                        End Try
                        Try
                            If Card_Reader IsNot Nothing Then
                                Card_Reader.Dispose()
                                Card_Reader = Nothing
                            End If
                        Catch ex As Exception
                        End Try
                        Close_Timer.Enabled = True
                        logger.Info("Login successful for user: " & User_Name)
                    Else
                        Login_Status = 0
                        Bottom_EmptySpaceItem.Text = rm.GetString("<LISTED_USER_MESSAGE_KEY>")
                        ' Red is used for a listed or unknown user and orange for a wrong
                        ' password.
                        Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                        logger.Info("<LISTED_USER_LOG_MESSAGE> " & User_Name)
                    End If
                Else
                    Login_Status = 0
                    Bottom_EmptySpaceItem.Text = rm.GetString("Bottom_EmptySpaceItem_Auth_Fail")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Orange
                    ' The typed ID is logged here, because no row was accepted.
                    logger.Info("Login fail username or password is wrong: " & Trim(User_ID_TextEdit.Text))
                End If
            Else
                Login_Status = 0
                Bottom_EmptySpaceItem.Text = rm.GetString("<USER_NOT_FOUND_MESSAGE_KEY>")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                logger.Info("<USER_NOT_FOUND_LOG_MESSAGE> " & Trim(User_ID_TextEdit.Text))
            End If
        End If
        ' The ID box is re-enabled so another attempt can be typed, but after a success the whole
        ' form stays disabled.
        User_ID_TextEdit.Enabled = True
    End Sub
End Class
