' Handles a finished card read on the login form by looking up the card number in the user table,
' copying that user's fields onto the form and then choosing granted, revoked, transferred or
' denied. Every grant kills Pr, disposes the card reader and starts Close_Timer, while the other
' outcomes only change the bottom caption and leave Login_Signal False. The user fields are filled
' before any access decision, so they name the card's user even when access is refused.
Imports DevExpress.XtraEditors

Partial Public Class Task_Login
    Inherits XtraForm

    ''' <summary>
    ''' Handles a card read. The sender is the read ID as a string, and it is matched against
    ''' User_Card_No. Exactly one matching row is required, so zero or duplicate
    ''' matches end in Denied.
    ''' </summary>
    Private Sub Card_Reader_Done(sender As Object, e As EventArgs)
        Dim ID As String = CStr(sender)
        Dim check As Boolean
        ' Single quotes in the ID are doubled so it stays one string literal inside the DataTable
        ' filter; for example O'Neil becomes 'O''Neil'.
        Dim Row() As DataRow = User_DataTable.Select("User_Card_No='" & Replace(ID, "'", "''") & "'")
        If Row.Length = 1 Then
            check = True
        Else
            check = False
        End If
        If check Then
            ' CStr throws on a DBNull column value, so each of these columns must hold a value for
            ' a matched card.
            User_Name = CStr(Row(0)("User_Name"))
            User_Password = CStr(Row(0)("User_Password"))
            User_Role = CStr(Row(0)("User_Role"))
            User_Level = CStr(Row(0)("User_Level"))
            User_CN_Name = CStr(Row(0)("User_CN_Name"))
            User_Card_No = CStr(Row(0)("User_Card_No"))
            Me.User_Module_Enable = CStr(Row(0)("User_Module_Enable"))
            Me.User_Module_Display = CStr(Row(0)("User_Module_Display"))
            ' A negative Module_Enable_Index skips the per-module flag and falls through to the
            ' signed-in list test below.
            If Module_Enable_Index > -1 Then
                Dim Module_Enable() As String = Me.User_Module_Enable.Split(","c)
                Dim Enable As Integer = 0
                Try
                    ' User_Module_Enable is a comma list of flags; with "1,0,1" and index 2 the
                    ' flag is 1. An index past the end or a non-numeric entry is caught and leaves
                    ' Enable at 0, which gives Revoked.
                    Enable = Integer.Parse(Module_Enable(Module_Enable_Index))
                Catch ex As Exception
                End Try
                If Enable = 1 Then
                    Login_Signal = True
                    Bottom_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Bottom_EmptySpaceItem.Text = rm.GetString("Lang_Access_Granted")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                    ' Killing the process and disposing the reader sit in separate Try blocks, so
                    ' a failure in one does not stop the other or the timer start.
                    Try
                        If Pr IsNot Nothing Then
                            Pr.Kill()
                            Pr.Dispose()
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If Me.Card_Reader IsNot Nothing Then
                            Me.Card_Reader.Dispose()
                            Me.Card_Reader = Nothing
                        End If
                    Catch ex As Exception
                    End Try
                    ' Close_Timer is started only in the granted branches, and only there is
                    ' Login_Signal set True.
                    Close_Timer.Enabled = True
                    logger.Info("User login - Granted ! User: " & User_Name & ", Card: " & User_Card_No)
                Else
                    ' Revoked leaves Pr and the card reader alive, so another card can still be
                    ' presented.
                    Login_Signal = False
                    Bottom_EmptySpaceItem.Text = rm.GetString("Lang_Access_Revoked")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Blue
                    logger.Info("User login - Revoked ! User: " & User_Name & ", Card: " & User_Card_No)
                End If
            ElseIf User_List Is Nothing Then
                ' With no signed-in list, a matched card that skipped the module check is granted
                ' outright.
                Login_Signal = True
                Bottom_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Bottom_EmptySpaceItem.Text = rm.GetString("Lang_Access_Granted")
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                Try
                    If Pr IsNot Nothing Then
                        Pr.Kill()
                        Pr.Dispose()
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Me.Card_Reader IsNot Nothing Then
                        Me.Card_Reader.Dispose()
                        Me.Card_Reader = Nothing
                    End If
                Catch ex As Exception
                End Try
                Close_Timer.Enabled = True
                logger.Info("User login - Granted ! User: " & User_Name & ", Card: " & User_Card_No)
            Else
                ' A row of the signed-in list with this user name gives Transferred instead of
                ' Granted.
                Dim Row_0() As DataRow = User_List.Select("User_Name='" & Replace(User_Name, "'", "''") & "'")
                ' check is reused here: True now means the user has no row in User_List yet.
                check = Row_0.Length = 0
                If Not check Then
                    Login_Signal = False
                    Bottom_EmptySpaceItem.Text = rm.GetString("Lang_Access_Transfered")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Blue
                    logger.Info("User login - Transfered ! User: " & User_Name & ", Card: " & User_Card_No)
                Else
                    Login_Signal = True
                    Bottom_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Bottom_EmptySpaceItem.Text = rm.GetString("Lang_Access_Granted")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                    Try
                        If Pr IsNot Nothing Then
                            Pr.Kill()
                            Pr.Dispose()
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If Me.Card_Reader IsNot Nothing Then
                            Me.Card_Reader.Dispose()
                            Me.Card_Reader = Nothing
                        End If
                    Catch ex As Exception
                    End Try
                    Close_Timer.Enabled = True
                    logger.Info("User login - Granted ! User: " & User_Name & ", Card: " & User_Card_No)
                End If
            End If
        Else
            ' Zero or duplicate matches write no log line, and the user fields keep whatever
            ' values an earlier read left in them.
            Login_Signal = False
            Bottom_EmptySpaceItem.Text = rm.GetString("Lang_Access_Denied")
            Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Blue
        End If
    End Sub
End Class
