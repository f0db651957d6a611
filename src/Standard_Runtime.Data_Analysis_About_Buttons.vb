' Handles the flyout panel's buttons on the runtime form: opening the statistics window, showing
' the about dialog and minimizing the form. The statistics button brings an open form found by
' name back to the front. Otherwise it reads the module flag at index 7 and may ask for a
' Permission login, then starts a 300 ms timer whose Elapsed handler creates the Statistics form.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Data_Analysis_SimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data_Analysis_SimpleButton.Click
        Dim Module_Form_Exist As Form = Application.OpenForms("ʰʱʩʦʯ˃ ʡʡʥ˙ʯʦʸʧʯ˞")
        If Module_Form_Exist Is Nothing Then
            Dim TeamName As String = User_Role
            ' An empty role skips the module flag and permission check and goes straight to the
            ' timer.
            If TeamName <> "" Then
                Dim Module_Enable As Integer = 0
                Try
                    ' A missing or non-numeric entry is swallowed here, leaving Module_Enable at
                    ' 0, so the permission dialog is shown.
                    Module_Enable = CInt(User_Module_Enable_Array(7))
                Catch ex As Exception
                End Try
                ' Only 0 and 1 are handled; any other flag value makes the click do nothing.
                If Module_Enable = 0 Then
                    Dim Permission As New Permission(Station_Login_Device, 7, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                    Permission.ShowDialog()
                    If Permission.Login_Signal Then
                        Manual_FlyoutPanel.HidePopup()
                        Statistics_Delay_Display.Interval = 300
                        ' SynchronizingObject marshals Elapsed onto this form's UI thread, so the
                        ' Statistics form is created on that thread.
                        Statistics_Delay_Display.SynchronizingObject = Me
                        Statistics_Delay_Display.Enabled = True
                    End If
                    Permission.Dispose()
                ElseIf Module_Enable = 1 Then
                    Manual_FlyoutPanel.HidePopup()
                    Statistics_Delay_Display.Interval = 300
                    Statistics_Delay_Display.SynchronizingObject = Me
                    Statistics_Delay_Display.Enabled = True
                End If
            Else
                Manual_FlyoutPanel.HidePopup()
                Statistics_Delay_Display.Interval = 300
                Statistics_Delay_Display.SynchronizingObject = Me
                Statistics_Delay_Display.Enabled = True
            End If
        Else
            Manual_FlyoutPanel.HidePopup()
            Module_Form_Exist.Activate()
            Module_Form_Exist.WindowState = FormWindowState.Normal
        End If
    End Sub
    Private Sub Statistics_Delay_Display_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Statistics_Delay_Display.Elapsed
        ' Disabling first makes the timer fire only once per arming.
        Statistics_Delay_Display.Enabled = False
        Dim NewStatistics As New Statistics
        NewStatistics.Show()
        NewStatistics.Activate()
    End Sub
    Private Sub About_SimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles About_SimpleButton.Click
        Dim AboutBox As New AboutBox
        AboutBox.ShowDialog()
        AboutBox.Dispose()
        ' The popup is hidden only after the modal dialog closes.
        Manual_FlyoutPanel.HidePopup()
    End Sub
    Private Sub Show_Desktop_SimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Show_Desktop_SimpleButton.Click
        ' The form is minimized only when Enter_Signal is False.
        Dim Minimized As Boolean = Not Enter_Signal
        If Minimized = True Then
            Manual_FlyoutPanel.HidePopup()
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub
End Class
