' Keeps the main form's list of signed-in users in User_List_DataTable, shared by login and
' logout. The login dialog's result adds a user to that table. A grid button removes the focused
' password user after confirmation, but only while no document is open in WidgetView. Card-login
' users are refused at logout with a warning. Both paths report success through
' Message_AlertControl, and the grid's row indicator numbers the listed users.
Imports DevExpress.XtraEditors

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Variable"

#End Region

#Region "User_List_Grid"

    '----------------------------------------------

#End Region

#Region "Login"

    Private Sub Login_User_SimpleButton_Click(sender As Object, e As EventArgs) Handles Login_User_SimpleButton.Click
        ' The Using block disposes the dialog only after its Login_Signal and user fields have
        ' been read below, so every result must be taken inside this block.
        Using Task_Login As New Task_Login(Logo_PictureEdit.Image, User_DataTable, Station_Login_Device, Card_Reader_DataTable, -1, User_List_DataTable)
            Task_Login.ShowDialog()

            ' A login as Admin with an empty password takes the Else branch. Any other successful
            ' login is added to the list without checking for an existing row.
            If Task_Login.Login_Signal = True Then

                ' Login success without any Admin Right
                If Not (String.Equals(Task_Login.User_Name, "Admin") And Task_Login.User_Password = "") Then
                    ' add user in user list
                    Add_User_List_Transfer(False, Task_Login.User_Name, Task_Login.User_CN_Name, Task_Login.User_Role, Task_Login.User_Card_No)
                    'delay 2 sec with alert
                    Message_AlertControl.AutoFormDelay = 2000
                    Message_AlertControl.Show(Form.ActiveForm, rm.GetString("Login_Success_Message_Text"), Format(Now, "HH:mm:ss") & " " & Task_Login.User_Name & rm.GetString("Login_Success_Message_Text2"), My.Resources.ok_60px)
                Else ' Admin password empty

                    Dim User_List_Row() As DataRow

                    ' The filter matches the exact literal Admin, so an Admin row already in the
                    ' list skips both the add and the alert.
                    User_List_Row = User_List_DataTable.Select("User_Name = 'Admin'")

                    ' Zero matches means the empty-password Admin is not listed yet. Otherwise
                    ' nothing is added and no message is shown.
                    If User_List_Row.Length = 0 Then

                        ' add user in user list
                        Add_User_List_Transfer(False, Task_Login.User_Name, Task_Login.User_CN_Name, Task_Login.User_Role, Task_Login.User_Card_No)

                        Message_AlertControl.AutoFormDelay = 2000
                        Message_AlertControl.Show(Form.ActiveForm, rm.GetString("Login_Success_Message_Text"), Format(Now, "HH:mm:ss") & " " & Task_Login.User_Name & rm.GetString("Login_Success_Message_Text2"), My.Resources.ok_60px)

                    End If
                End If

            End If

        End Using
    End Sub

#End Region

#Region "登入者列表"

    Private Sub User_List_DropDownButton_ShowDropDownControl(sender As Object, e As ShowDropDownControlEventArgs) Handles User_List_DropDownButton.ShowDropDownControl

        User_List_GridControl.Visible = False
        User_List_PopupContainerControl.Visible = True

    End Sub

    Private Sub RepositoryItemPopupContainerEdit2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemPopupContainerEdit2.ButtonClick

        ' Logout is refused while at least one document is open, so a user cannot be removed from
        ' under an open document.
        Dim is_Opened_Document = WidgetView.Documents.Count > 0

        If is_Opened_Document = True Then

            XtraMessageBox.Show(rm.GetString("Document_Opened_Message_Text"), rm.GetString("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else

            Dim result As Boolean = False

            result = (MessageBox.Show(rm.GetString("User_Logout_Message_Text"), rm.GetString("Warning"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK)

            If (result = True) Then

                Dim User_List_Index As Integer = User_List_GridView.FocusedRowHandle
                Dim Card_Login As Boolean = CBool(User_List_GridView.GetFocusedRowCellValue("Card_Login"))
                Dim User_Name = CStr(User_List_GridView.GetFocusedRowCellValue("User_Name"))

                ' Single quotes are doubled so the name stays a valid string literal in the Select
                ' filter below. For example, O'Neil becomes O''Neil, and the alert reverses this
                ' for display.
                If User_Name.Contains("'") Then
                    User_Name = User_Name.Replace("'", "''")
                End If

                Dim User_CN_Name_Value As String = CStr(User_List_GridView.GetFocusedRowCellValue("User_CN_Name"))
                Dim User_Role_Value As String = CStr(User_List_GridView.GetFocusedRowCellValue("User_Role"))

                If Not Card_Login Then

                    Dim User_List_Row() As DataRow

                    User_List_Row = User_List_DataTable.Select("User_Name = '" & User_Name & "'")

                    ' The row is removed only when exactly one row matches. Zero or several
                    ' matches leave the table unchanged and show no alert.
                    If (User_List_Row.Length = 1) Then

                        ' remove user in user list
                        User_List_DataTable.Rows.Remove(User_List_Row(0))

                        'delay 2 sec with alert
                        Message_AlertControl.AutoFormDelay = 2000

                        Message_AlertControl.Show(Form.ActiveForm, rm.GetString("Login_Success_Message_Text"), Format(Now, "HH:mm:ss") & " " & User_Name.Replace("''", "'") & rm.GetString("Logout_Success_Message_Text2"), My.Resources.ok_60px)

                    End If

                Else

                    'show alerter
                    Message_AlertControl.AutoFormDelay = 5000
                    ' Card-login users are never removed here. They get a 5-second warning, longer
                    ' than the 2-second success alert.
                    Message_AlertControl.Show(Form.ActiveForm, rm.GetString("Logout_Failed_Message_Text"), Format(Now, "yyyy/MM/dd HH:mm:ss") & " " & rm.GetString("Logout_Needed_Message_Text"), My.Resources.warning_60px)

                End If

            End If

        End If

    End Sub

    Private Sub User_List_GridView_CustomDrawRowIndicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles User_List_GridView.CustomDrawRowIndicator

        ' '自動編號在RowIndicator

        Dim indicateEmpty As Boolean = e.Info.IsRowIndicator And e.RowHandle >= 0

        If indicateEmpty = True Then
            e.Info.DisplayText = (e.RowHandle + 1).ToString()

        End If

    End Sub

#End Region

End Class
