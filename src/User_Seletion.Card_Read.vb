' Handles a finished card read: the card number arrives as the event sender, Check_User turns it
' into a result code, and code 0 takes the login path through User_DataTable while code 1 takes
' the logout path through User_List. A success stores the user fields shared with the rest of the
' form, sets Login_Status, disables the form and shows a green status message. It then shuts down
' the Pr process and the card reader's COM port and starts Close_Timer. Any other result code
' changes nothing.
Imports System.Resources
Imports DevExpress.Utils
Imports System.Diagnostics
Imports System.Management
Imports TELVIRIX_Logger

Partial Public Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' The sender is read as the card number string, so the raiser must pass the card text as the
    ''' sender rather than a control.
    ''' </summary>
    Private Sub Card_Reader_Done(sender As Object, e As EventArgs)
        Dim User_ID As String = CStr(sender)
        Dim Result As Integer = Check_User(User_ID)
        If Result = 0 Then
            Dim ds As System.Data.DataRow() = User_DataTable.Select("User_Card_No='" & User_ID & "'")
            ' Exactly one matching row is required, so zero rows or duplicate card numbers both
            ' take the LoginFail branch.
            If ds.Length = 1 Then
                User_Name = CStr(ds(0).Item("User_Name"))
                User_Password = CStr(ds(0).Item("User_Password"))
                User_Role = CStr(ds(0).Item("User_Role"))
                User_Level = CStr(ds(0).Item("User_Level"))
                User_CN_Name = CStr(ds(0).Item("User_CN_Name"))
                User_Module_Enable = CStr(ds(0).Item("User_Module_Enable"))
                User_Module_Display = CStr(ds(0).Item("User_Module_Display"))
                ' Single quotes are doubled for the filter syntax, so a name like O'Neil becomes
                ' O''Neil and still matches.
                Dim ds_Check As System.Data.DataRow() = User_List.Select("User_Name='" & User_Name.Replace("'", "''") & "'")
                ' A name already present in User_List is reported as UserAlreadyLogin instead of
                ' being logged in again.
                If ds_Check.Length = 0 Then
                    ' Login_Status is 1 for a login, 2 for a logout and 0 for any failure.
                    Login_Status = 1
                    Me.Enabled = False
                    Bottom_EmptySpaceItem.Text = rm.GetString("LoginSuccess")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Green

                    ' Each cleanup block swallows its own exception, so a failure closing Pr still
                    ' lets the COM port be closed and the timer be started.
                    Try
                        If Pr IsNot Nothing Then
                            Pr.CloseMainWindow()
                            Pr.Close()
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If Card_Reader IsNot Nothing Then
                            Me.Card_Reader.Close_ComPort()
                            ' Clearing the reference means later checks against Nothing skip the
                            ' closed port.
                            Me.Card_Reader = Nothing
                        End If
                    Catch ex As Exception
                    End Try

                    Close_Timer.Enabled = True
                    logger.Debug("User login success: " & User_Name & " / Card: " & User_ID)
                Else
                    Login_Status = 0
                    Bottom_EmptySpaceItem.Text = rm.GetString("UserAlreadyLogin")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
                    logger.Debug("User already logged in: " & User_Name & " / Card: " & User_ID)
                End If
            Else
                Login_Status = 0
                Bottom_EmptySpaceItem.Text = rm.GetString("LoginFail")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
                logger.Debug("User login failed: " & User_Name & " / Card: " & User_ID)
            End If

        ElseIf Result = 1 Then
            Dim ds As System.Data.DataRow() = User_List.Select("User_Card_No='" & User_ID & "'")
            If ds.Length = 1 Then
                User_Name = CStr(ds(0).Item("User_Name"))
                User_Role = CStr(ds(0).Item("User_Role"))
                User_CN_Name = CStr(ds(0).Item("User_CN_Name"))
                User_Card_No = CStr(ds(0).Item("User_Card_No"))
                Login_Status = 2
                Me.Enabled = False
                Bottom_EmptySpaceItem.Text = rm.GetString("LoginSuccess")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Green

                ' Unlike the login path, which asks Pr to close its main window, logout ends Pr
                ' with Kill.
                Try
                    If Pr IsNot Nothing Then
                        Pr.Kill()
                        Pr.Dispose()
                    End If
                Catch ex As Exception
                End Try

                Try
                    If Card_Reader IsNot Nothing Then
                        Me.Card_Reader.Close_ComPort()
                        Me.Card_Reader = Nothing
                    End If
                Catch ex As Exception
                End Try

                Close_Timer.Enabled = True
                logger.Debug("User logging out: " & User_Name & " / Card: " & User_ID)
            Else
                Login_Status = 0
                Bottom_EmptySpaceItem.Text = rm.GetString("LoginFail")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
                logger.Debug("User logout failed: " & User_Name & " / Card: " & User_ID)
            End If
        End If

    End Sub


End Class
