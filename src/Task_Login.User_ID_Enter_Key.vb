Imports System.Data
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Camera
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports System.Management
Imports System.IO.Ports
Imports Sygole.HFReader
Imports TELVIRIX_Logger

Partial Public Class Task_Login
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Handles Enter in the user-name box with the same sequence: a fixed account first, then
    ''' User_DataTable, then either the module flag or User_List. Column names here come from the
    ''' ..._DisplayName fields, and failures use ErroStringColor() instead of a fixed red.
    ''' </summary>
    Private Sub User_ID_TextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles User_ID_TextEdit.KeyPress
        ' Only Enter triggers the checks; other keys pass through with nothing done.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Change_Login_LayoutControl.Enabled = False
            ' The typed name is uppercased, so any letter case of the fixed account name matches.
            ' The password must equal User_IniPassword exactly as typed, untrimmed.
            If UCase(User_ID_TextEdit.Text) = "MASTER_USER_PLACEHOLDER" And User_Pwd_TextEdit.Text = User_IniPassword Then
                User_Name = ""
                ' This account's password and module display come from User_IniPassword and
                ' User_Module_IniDisplay rather than from the table.
                User_Password = User_IniPassword
                User_Role = ""
                User_Level = ""
                User_CN_Name = Rm.GetString("")
                User_Module_Enable = ""
                User_Module_Display = User_Module_IniDisplay
                Login_Signal = True
                ' The form is hidden, not disabled; Close_Timer is started at the end of the
                ' branch.
                Me.Visible = False
                If Module_Enable_Index > -1 Then
                    Bottom_EmptySpaceItem.Text = Rm.GetString("Item196")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                Else
                    Bottom_EmptySpaceItem.Text = Rm.GetString("Item195")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                End If
                ' Pr gets CloseMainWindow and then Dispose. An exception from either is swallowed
                ' so the reader still gets closed.
                Try
                    If Pr IsNot Nothing Then
                        Pr.CloseMainWindow()
                        Pr.Dispose()
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' Close is called on the reader; if it throws, Card_Reader keeps its
                    ' reference.
                    If Card_Reader IsNot Nothing Then
                        Card_Reader.Close()
                        Card_Reader = Nothing
                    End If
                Catch ex As Exception
                End Try
                Close_Timer.Enabled = True
            Else
                Dim User_Datarows() As DataRow
                ' The name is trimmed, uppercased and has its quotes doubled: " ab'c " becomes the
                ' filter User_Name = 'AB''C'.
                User_Datarows = User_DataTable.Select("User_Name = '" & UCase(Trim(User_ID_TextEdit.Text)).Replace("'", "''") & "'")
                ' Exactly one row is required; zero rows or duplicates give the Error028 text.
                If User_Datarows.Length = 1 Then
                    ' The column names come from the ..._DisplayName fields, and only the typed
                    ' password is trimmed.
                    If Trim(User_Pwd_TextEdit.Text) = User_Datarows(0)(User_Password_DisplayName).ToString() Then
                        ' Values are read only after the password matched. CStr throws on a DBNull
                        ' cell, which ends the handler before the layout control is enabled again.
                        User_Name = CStr(User_Datarows(0)(User_Name_DisplayName))
                        User_Password = CStr(User_Datarows(0)(User_Password_DisplayName))
                        User_Role = CStr(User_Datarows(0)(User_Role_DisplayName))
                        User_Level = CStr(User_Datarows(0)(User_Level_DisplayName))
                        User_CN_Name = CStr(User_Datarows(0)(User_CN_Name_DisplayName))
                        User_Card_No = CStr(User_Datarows(0)(""))
                        User_Module_Enable = CStr(User_Datarows(0)(""))
                        User_Module_Display = CStr(User_Datarows(0)(""))
                        ' With User_Module_Enable "1,1,0" and Module_Enable_Index 2 the flag is 0
                        ' and Error025 is shown. A missing or non-numeric entry also leaves
                        ' Module_Enable at 0.
                        If Module_Enable_Index > -1 Then
                            Dim User_Module_Enable_Array() As String = User_Module_Enable.Split(","c)
                            Dim Module_Enable As Integer = 0
                            Try
                                Module_Enable = CInt(User_Module_Enable_Array(Module_Enable_Index))
                            Catch ex As Exception
                            End Try
                            If Module_Enable = 1 Then
                                Login_Signal = True
                                Me.Visible = False
                                Bottom_EmptySpaceItem.Text = Rm.GetString("Item196")
                                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                                Try
                                    If Pr IsNot Nothing Then
                                        Pr.CloseMainWindow()
                                        Pr.Dispose()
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
                                Bottom_EmptySpaceItem.Text = Rm.GetString("Error025")
                                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = ErroStringColor()
                            End If
                        Else
                            ' With no module index and no User_List, a matching password is
                            ' enough.
                            If User_List Is Nothing Then
                                Login_Signal = True
                                Me.Visible = False
                                Bottom_EmptySpaceItem.Text = Rm.GetString("")
                                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                                Try
                                    If Pr IsNot Nothing Then
                                        Pr.CloseMainWindow()
                                        Pr.Dispose()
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
                                Dim User_Search() As DataRow
                                Dim isDataRowsEmpty As Boolean = False
                                ' User_Name here is the stored name from the row. isDataRowsEmpty
                                ' is True only when User_List has no row with that name, and only
                                ' then is login allowed.
                                User_Search = User_List.Select("User_Name = '" & User_Name.Replace("'", "''") & "'")
                                isDataRowsEmpty = User_Search.Length = 0
                                If isDataRowsEmpty Then
                                    Login_Signal = True
                                    Me.Visible = False
                                    Bottom_EmptySpaceItem.Text = Rm.GetString("")
                                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                                    Try
                                        If Pr IsNot Nothing Then
                                            Pr.CloseMainWindow()
                                            Pr.Dispose()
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
                                    ' A row in User_List for this user refuses the login with
                                    ' Error026.
                                    Login_Signal = False
                                    Bottom_EmptySpaceItem.Text = Rm.GetString("Error026")
                                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = ErroStringColor()
                                End If
                            End If
                        End If
                    Else
                        ' Wrong password for a known name; the User_* fields still hold whatever
                        ' an earlier login left.
                        Login_Signal = False
                        Bottom_EmptySpaceItem.Text = Rm.GetString("Error027")
                        Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = ErroStringColor()
                    End If
                Else
                    ' No single row matched the uppercased, trimmed name.
                    Login_Signal = False
                    Bottom_EmptySpaceItem.Text = Rm.GetString("Error028")
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = ErroStringColor()
                End If
            End If
            ' Runs on every path that gets here, success included, so the layout control is
            ' enabled again even when the form has been hidden.
            Change_Login_LayoutControl.Enabled = True
        End If
    End Sub

End Class
