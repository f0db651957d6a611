Imports System.Resources
Imports System.Timers
Imports TELVIRIX.My.Resources.Resources
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors.Controls
Partial Public Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Enter in the password box runs the same checks as the OK button, but builds its filters from
    ''' the shared constants through Filter_Literal. On success it disables the form instead of
    ''' hiding it, and disposes the card reader instead of closing it.
    ''' </summary>
    Private Sub User_Pwd_TextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles User_Pwd_TextEdit.KeyPress
        ' Chr(13) is the carriage return the Enter key produces; every other key passes through
        ' untouched and leaves the OK button alone.
        Dim Enter_Pressed As Boolean = e.KeyChar = Chr(13)

        If Enter_Pressed Then
            OK_SimpleButton.Enabled = False
            ' The typed ID is upper-cased and the password compared exactly. A match grants the
            ' security account its fixed role and module text without a table lookup or a
            ' User_List check.
            If UCase(User_ID_TextEdit.Text) = R_Str & Security_User & Str_Enter And User_Pwd_TextEdit.Text = E_Str & Security_Pwd & Str_Enter Then
                User_Name = Str_Security_User_Name
                User_Password = E_Str & Security_Pwd & Str_Enter
                User_Role = Str_Security_User_Role
                User_Level = ""
                User_CN_Name = rm.GetString(Str_Security_userCN_Name)
                User_Module_Enable = Str_Security_User_Module
                User_Module_Display = Str_Security_User_Module
                Login_Status = 1
                ' Disabling keeps the form visible but locked until Close_Timer disposes it.
                Me.Enabled = False
                Bottom_EmptySpaceItem.Text = rm.GetString(Str_Log_In_Security_User)
                Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                Try
                    If Not Pr Is Nothing Then
                        Pr.Kill()
                        Pr.Close()
                    End If
                Catch
                End Try
                Try
                    If Not Card_Reader Is Nothing Then
                        ' The reader is disposed here, whereas the OK button only calls Close on
                        ' it.
                        Card_Reader.Dispose()
                        Card_Reader = Nothing
                    End If
                Catch
                End Try
                Close_Timer.Enabled = True
            Else
                ' The filter reads User_Name = '<ID>': typed " op'1 " is trimmed, upper-cased and
                ' escaped to User_Name = 'OP''1'.
                Dim fr_userlevel() As DataRow = User_DataTable.Select(Str_User_Name_Check & Filter_Literal(UCase(User_ID_TextEdit.Text.Trim)) & Str_Enter)
                ' Only exactly one matching row counts; zero rows or a duplicated name give the
                ' unknown-user message.
                Dim hasUserLevel As Boolean = fr_userlevel.Length = 1

                If hasUserLevel Then
                    Dim hasPassword As Boolean = Trim(User_Pwd_TextEdit.Text) = fr_userlevel(0)(Str_User_Password).ToString
                    If hasPassword Then
                        ' These assignments convert the row's Object values to String implicitly,
                        ' so a DBNull in any of the eight columns throws InvalidCastException.
                        User_Name = fr_userlevel(0)(Str_User_Name)
                        User_Password = fr_userlevel(0)(Str_User_Password)
                        User_Role = fr_userlevel(0)(Str_Role)
                        User_Level = fr_userlevel(0)(Str_Level)
                        User_CN_Name = fr_userlevel(0)(Str_CN_Name)
                        User_Module_Enable = fr_userlevel(0)(Str_Module_Enable)
                        User_Module_Display = fr_userlevel(0)(Str_Module_Display)
                        User_Card_No = fr_userlevel(0)(Str_Card_No)
                        ' The same escaped-name filter, run against the users signed in now,
                        ' refuses a user who is already there.
                        Dim Fr_DataRow() As DataRow = User_List.Select(Str_User_Name_Check & Filter_Literal(User_Name) & Str_Enter)
                        If Fr_DataRow.Length = 0 Then  '权限用户登陆成功
                            Login_Status = 1
                            Me.Enabled = False
                            Bottom_EmptySpaceItem.Text = rm.GetString(Str_Log_In_Success)
                            Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green
                            Try
                                If Not Pr Is Nothing Then
                                    Pr.CloseMainWindow()
                                    Pr.Close()
                                End If
                            Catch
                            End Try
                            Try
                                If Not Card_Reader Is Nothing Then
                                    Card_Reader.Dispose()
                                    Card_Reader = Nothing
                                End If
                            Catch
                            End Try
                            Close_Timer.Enabled = True
                            logger.info(Str_Log_Success & User_Name)
                        Else
                            ' The resource key behind Str_Security_User_Disable is
                            ' User_Already_Login, so this shows the already-signed-in message.
                            Login_Status = 0
                            Bottom_EmptySpaceItem.Text = rm.GetString(Str_Security_User_Disable)
                            Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                            logger.info(Str_Log_User_Disable & User_Name)
                        End If
                    Else '权限用户密码错误
                        Login_Status = 0
                        Bottom_EmptySpaceItem.Text = rm.GetString(Str_Log_In_Password_Error)
                        Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                        ' The log takes the name from the matched row, not from the typed text.
                        logger.info(Str_Log_Password_Error & fr_userlevel(0)(Str_User_Name).ToString)
                    End If
                Else
                    Login_Status = 0
                    Bottom_EmptySpaceItem.Text = rm.GetString(Str_Log_In_Security_Unknown_User)
                    Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Red
                    logger.info(Str_Log_Unknown_User & User_ID_TextEdit.Text.Trim)
                End If
            End If
            ' The button is enabled again after every outcome of the Enter path.
            OK_SimpleButton.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Doubling each single quote keeps the value one string literal inside a DataTable.Select
    ''' expression, so O'NEIL becomes O''NEIL; Nothing gives an empty string.
    ''' </summary>
    Private Shared Function Filter_Literal(value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function
    ''' <summary>
    ''' On a 64-bit system, WOW64 file-system redirection is switched off only around Process.Start
    ''' and then restored with the saved value. If switching it off fails, nothing starts and Pr
    ''' keeps its earlier process.
    ''' </summary>
    Private Sub User_ID_TextEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles User_ID_TextEdit.ButtonClick
        Dim Is_64_Bit As Boolean = Environment.Is64BitOperatingSystem
        Dim Old_Value As Long
        If Is_64_Bit = True Then
            If Wow64DisableWow64FsRedirection(Old_Value) Then
                Pr = Process.Start(osk)
                Wow64EnableWow64FsRedirection(Old_Value)
            End If
        Else
            Pr = Process.Start(osk)
        End If

    End Sub
    ''' <summary>
    ''' This uses the same start-up as the ID box's button; Pr holds the latest process, which the
    ''' login paths close or kill.
    ''' </summary>
    Private Sub User_Pwd_TextEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles User_Pwd_TextEdit.ButtonClick
        Dim Is_64_Bit As Boolean = Environment.Is64BitOperatingSystem
        Dim Old_Value As Long
        If Is_64_Bit = True Then
            If Wow64DisableWow64FsRedirection(Old_Value) Then
                Pr = Process.Start(osk)
                Wow64EnableWow64FsRedirection(Old_Value)
            End If
        Else
            Pr = Process.Start(osk)
        End If
    End Sub
    ''' <summary>
    ''' The timer is stopped before Dispose so a repeating Elapsed cannot run on a disposed form;
    ''' SynchronizingObject puts this call on the form's thread.
    ''' </summary>
    Private Sub Close_Timer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Close_Timer.Elapsed
        Close_Timer.Enabled = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the page with the users signed in now, the grid that DisplayShiftList binds to
    ''' User_List.
    ''' </summary>
    Private Sub User_List_SimpleButton_Click(sender As Object, e As EventArgs) Handles User_List_SimpleButton.Click

        NavigationFrame.SelectedPage = Exist_Login_NavigationPage

    End Sub

    ''' <summary>
    ''' Shows the page for typing an ID and password.
    ''' </summary>
    Private Sub New_Login_SimpleButton_Click(sender As Object, e As EventArgs) Handles New_Login_SimpleButton.Click
        NavigationFrame.SelectedPage = New_Login_NavigationPage
    End Sub
End Class
