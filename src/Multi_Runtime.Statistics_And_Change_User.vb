' Opens the statistics window and handles switching the logged-in user on this station form. The
' statistics button reuses an open form named "Statistics" or creates one. A login is required
' first only when a role is set and the eighth module-enable entry is 0. The change-user button
' refuses while any widget document is open. On a single-user station it runs a modal login and
' reinitializes the user; otherwise it opens the user management flyout. Create_User_List rebuilds
' the table behind the user grid and popup list, and Add_User_List_Transfer appends rows in that
' table's column order.
Imports Sygole.HFReader
Imports System.IO.Ports
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraCharts
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports HslCommunication
Imports System.Threading

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "User Varibles"
#End Region

    Private Sub Device_Information_Tool_Current_Task_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Device_Information_Tool_Current_Task_ButtonEdit.ButtonClick

    End Sub

#Region "Button Click"
    ''' <summary>
    ''' Checks the role first and the module flag second. Only an empty role skips the module flag
    ''' entirely.
    ''' </summary>
    Private Sub Historical_Statistics_DropDownButton_Click(sender As Object, e As EventArgs) Handles Historical_Statistics_DropDownButton.Click
        Dim Mode_String As String = User_Role
        Dim Module_Enable_Value As Integer

        ' An empty User_Role means no one is logged in with a role, so the form opens without any
        ' login prompt.
        If Mode_String = "" Then
            ' Application.OpenForms looks the form up by its Name and gives Nothing when none is
            ' open. This is what decides whether to create a form or reuse one.
            Dim U_Statistics_Form As Form = Application.OpenForms("Statistics")
            Dim Statistics_Form_Loaded_Signal As Boolean = U_Statistics_Form Is Nothing

            ' True here means no Statistics form exists yet, so a new one is created.
            If Statistics_Form_Loaded_Signal = True Then
                Dim New_Statistics_Form As New Statistics()
                New_Statistics_Form.Show()
                New_Statistics_Form.Activate()
            Else
                U_Statistics_Form.Show()
                U_Statistics_Form.WindowState = FormWindowState.Normal
            End If
        Else
            ' Reset before parsing, so a missing array entry or a value CInt cannot convert leaves
            ' 0. For example, an entry of "1" opens the form directly, while a missing entry falls
            ' into the login branch.
            Module_Enable_Value = 0
            Try
                Module_Enable_Value = CInt(User_Module_Enable_Array(7))
            Catch ex As Exception
            End Try

            ' Values other than 0 and 1 match neither branch, and the click does nothing.
            If Module_Enable_Value = 0 Then
                Dim Login_Statistics_Form As Form = Application.OpenForms("Statistics")
                Dim Login_Form_Loaded_Signal As Boolean = Login_Statistics_Form Is Nothing

                If Login_Form_Loaded_Signal = True Then
                    ' Passes 11 as the fifth argument, where the change-user path passes -1.
                    Dim User_Login As New Task_Login(Logo_PictureEdit.Image, Me.User_DataTable, Me.Station_Login_Device, Me.Card_Reader_DataTable, 11, Nothing)
                    User_Login.ShowDialog()
                    ' Read after ShowDialog returns, so it reflects how the modal login ended.
                    Dim Current_Device_Form_Loaded_Signal As Boolean = User_Login.Login_Signal

                    If Current_Device_Form_Loaded_Signal = True Then
                        Dim Login_New_Statistics_Form As New Statistics()
                        Login_New_Statistics_Form.Show()
                        Login_New_Statistics_Form.Activate()
                    End If

                    ' Disposed only after Login_Signal has been read, since that property comes
                    ' from this dialog.
                    User_Login.Dispose()
                Else
                    ' An already open Statistics form is brought forward without asking for a
                    ' login again.
                    Login_Statistics_Form.Activate()
                    Login_Statistics_Form.WindowState = FormWindowState.Normal
                End If
            ElseIf Module_Enable_Value = 1 Then
                Dim Device_Information_Form As Form = Application.OpenForms("Statistics")
                Dim Device_Information_Form_Loaded_Signal As Boolean = Device_Information_Form Is Nothing

                If Device_Information_Form_Loaded_Signal = True Then
                    Dim Module_New_Statistics_Form As New Statistics()
                    Module_New_Statistics_Form.Show()
                    Module_New_Statistics_Form.Activate()
                Else
                    Device_Information_Form.Show()
                    Device_Information_Form.WindowState = FormWindowState.Normal
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces rather than clears the table. The grid and popup list are rebound here so that
    ''' neither keeps a reference to the disposed instance.
    ''' </summary>
    Private Sub Create_User_List()
        Dim Table_Exist_Signal As Boolean = User_List_DataTable IsNot Nothing
        If Table_Exist_Signal = True Then
            User_List_DataTable.Dispose()
        End If
        User_List_DataTable = New DataTable

        User_List_DataTable.Columns.Add("User_List_Master", GetType(Boolean))
        User_List_DataTable.Columns.Add("User_Name", GetType(String))
        User_List_DataTable.Columns.Add("Chinese Name", GetType(String))
        User_List_DataTable.Columns.Add("Role", GetType(String))
        User_List_DataTable.Columns.Add("Card_No", GetType(String))

        Me.User_List_GridControl.DataSource = User_List_DataTable
        PopupListBoxControl_Initiation(Me.User_List_PopupListBoxControl, User_List_DataTable)
    End Sub

    ''' <summary>
    ''' Argument order must match the five columns added in Create_User_List, with the Boolean
    ''' first. Otherwise Rows.Add places values under the wrong columns or fails on type conversion.
    ''' </summary>
    Private Sub Add_User_List_Transfer(Master_Signal As Boolean, User_Name As String, User_CN_Name As String, User_Role As String, User_Card_No As String)
        User_List_DataTable.Rows.Add(Master_Signal, User_Name, User_CN_Name, User_Role, User_Card_No)
    End Sub

    Private Sub Change_User_SimpleButton_Click(sender As Object, e As EventArgs) Handles Change_User_SimpleButton.Click
        ' Any open widget document blocks the user change. The message is shown and nothing else
        ' happens.
        Dim User_Exist_Signal As Boolean = Me.WidgetView.Documents.Count > 0
        Dim Single_User_Mode_Signal As Boolean
        Dim Dockcontrol_Loading_Signal As Boolean
        Dim Drop_Form_Loading_Signal As Boolean
        Dim Login_Form_Loading_Signal As Boolean

        If User_Exist_Signal = True Then
            MessageBox.Show(rm.GetString("Do_you_want_drop_current_form"), rm.GetString("General_Forms"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Station_Multi_User equal to 0 selects the modal-login path; any other value selects the
        ' flyout path.
        Single_User_Mode_Signal = Me.Station_Multi_User = 0

        If Single_User_Mode_Signal = True Then
            Drop_Form_Loading_Signal = MessageBox.Show(rm.GetString("Do_you_want_drop_current_user"), rm.GetString("General_Forms"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK
            If Drop_Form_Loading_Signal = False Then Return

            ' The popup is hidden before the modal login dialog opens.
            Me.User_Management_PopupControlContainer.HidePopup()

            'Open Login Form
            Dim User_Login As New Task_Login(Logo_PictureEdit.Image, Me.User_DataTable, Me.Station_Login_Device, Me.Card_Reader_DataTable, -1, Nothing)
            ' The Finally disposes the login dialog even if Initial_User or the log call throws.
            Try

                User_Login.ShowDialog()
                Login_Form_Loading_Signal = User_Login.Login_Signal

                If Login_Form_Loading_Signal = True Then
                    Call Initial_User(User_Login.User_Name, User_Login.User_Role, User_Login.User_Card_No, User_Login.User_Level, User_Login.User_Password, User_Login.User_CN_Name, User_Login.User_Module_Enable, User_Login.User_Module_Display, False)
                    ' Blocks the UI thread for two seconds before the change is logged.
                    Threading.Thread.Sleep(2000)
                    ' Writes a trace entry with the localized "User_Changed" title and the new
                    ' user name to Event_Log_Path.
                    Call New Log_DataBase_Data().Log_Trace(Me, Form.ActiveForm, rm.GetString("User_Changed"), Format(DateTime.Now, "") & " User " & User_Login.User_Name & rm.GetString("has_changed"), Event_Log_Path)
                End If

            Finally

                If User_Login IsNot Nothing Then
                    Call User_Login.Dispose()
                End If
            End Try
        Else
            ' Multi-user stations get no login dialog here. The same confirmation leads to the
            ' user management flyout instead.
            Dockcontrol_Loading_Signal = MessageBox.Show(rm.GetString("Do_you_want_drop_current_user"), rm.GetString("General_Forms"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK
            If Dockcontrol_Loading_Signal = False Then Return

            Me.User_Management_PopupControlContainer.HidePopup()
            Me.User_Management_FlyoutPanel.ShowPopup()
            ' Hides the title-bar control box while the flyout is showing.
            Me.ControlBox = False
        End If

    End Sub


#End Region

End Class
