' Handles the user list on the settings form: copying the focused user, adding a user from a
' flyout panel, opening a per-user settings dialog on double-click, and checking inline name
' edits. All handlers share the Settings_Current_User_ID, Settings_Current_User_Name and
' Settings_Current_User_Type fields, which are refreshed from the focused grid row. A name edit
' depends on CellValueChanging firing before CellValueChanged, because the first stores the old
' name in Settings_Current_User_Old_Name and the second uses it to roll back or rename. Every
' successful change to user data sets Restart_App_Signal to False.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Resources


Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Sub Copy_User_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Copy_User_BarButtonItem.ItemClick

        ' Copying runs only when the table has rows; with an empty table the click does nothing.
        Dim rows_count As Boolean = Settings_User_DataTable.Rows.Count > 0
        If (rows_count) Then

            Dim message_arg As New XtraMessageBoxArgs

            message_arg.Caption = rm.GetString("Show_Error")

            ' The prompt names Settings_Current_User_Name as it was at the last focus change,
            ' since the fields are reloaded from the grid only after the user confirms.
            message_arg.Text = rm.GetString("Settings_User_Copy_Confirm_Prefix") & Settings_Current_User_Name & rm.GetString("Settings_User_Copy_Confirm_Suffix")

            message_arg.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}

            message_arg.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

            ' Only Yes continues; any other result leaves the data unchanged.
            Dim confirm_copy As Boolean = (XtraMessageBox.Show(message_arg) = DialogResult.Yes)

            If (confirm_copy) Then

                Dim Settings_User_GridView = CType(User_Data_GridView, GridView)

                ' The ID, name and role are read again from the focused row so that the copy
                ' source is the highlighted row.
                Settings_Current_User_ID = CInt(Settings_User_GridView.GetRowCellValue(Settings_User_GridView.FocusedRowHandle, "User_ID"))

                Settings_Current_User_Name = Settings_User_GridView.GetRowCellValue(Settings_User_GridView.FocusedRowHandle, "User_Name").ToString

                Settings_Current_User_Type = Settings_User_GridView.GetRowCellValue(Settings_User_GridView.FocusedRowHandle, "User_Role").ToString

                ' The new ID is one past the row count, so with 4 rows the copy gets ID 5.
                Dim New_User_ID As Integer = Settings_User_DataTable.Rows.Count + 1

                Dim New_User_Name = Copy_User_Name_Check(Settings_Current_User_Name)

                Dim Original_User_Data() As String = Read_User_Data_From_DT(Settings_User_DataTable, Settings_Current_User_ID)

                ' Index 3 of the source data is replaced by an empty string, and index 5 goes
                ' through CInt, so it must hold numeric text or the conversion throws.
                Add_User_Data_Transfer(New_User_ID, New_User_Name, Original_User_Data(2), "", Original_User_Data(4), CInt(Original_User_Data(5)), Original_User_Data(6), Original_User_Data(7), Original_User_Data(8))

                Restart_App_Signal = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' A new user is added only if Read_User_Name_Exist does not find the typed name, and the new
    ''' ID is the row count plus one.
    ''' </summary>
    Private Sub Add_User_FlyoutPanel_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Add_User_FlyoutPanel_Confirm_SimpleButton.Click

        Dim is_name_not_exist As Boolean = Not Read_User_Name_Exist(Settings_User_DataTable, Add_User_FlyoutPanel_User_Name_TextEdit.Text)

        If (is_name_not_exist) Then

            Dim user_id As Integer = Settings_User_DataTable.Rows.Count + 1

            Dim user_role As String = Add_User_FlyoutPanel_User_Role_ComboBoxEdit.Text

            ' The role text picks the arguments: 管理者 passes "manager", while 一般使用者 and admin pass
            ' "user". Any other text adds nothing, but the panel still closes below.
            If (user_role = "管理者") Then

                Add_User_Data_Transfer(user_id, Add_User_FlyoutPanel_User_Name_TextEdit.Text, "一般", "", "管理者", 0, "", "manager", "")

            ElseIf (user_role = "一般使用者") Then

                Add_User_Data_Transfer(user_id, Add_User_FlyoutPanel_User_Name_TextEdit.Text, "一般", "", "一般使用者", 0, "", "user", "")

            ElseIf (user_role = "admin") Then

                Add_User_Data_Transfer(user_id, Add_User_FlyoutPanel_User_Name_TextEdit.Text, "一般", "", "admin", 0, "", "user", "")
            End If

            Add_User_FlyoutPanel.Close()

            ' The panel is re-enabled after closing on both the confirm and cancel paths.
            Add_User_FlyoutPanel.Enabled = True

            Restart_App_Signal = False

        Else

            ' When the name is a duplicate, the flyout stays open so the name can be changed.
            Dim message_arg As New XtraMessageBoxArgs
            message_arg.Caption = rm.GetString("Show_Error")
            message_arg.Text = Add_User_FlyoutPanel_User_Name_TextEdit.Text & rm.GetString("Settings_User_Name_Already_Exist")
            message_arg.Buttons = New DialogResult() {DialogResult.OK}
            message_arg.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

            XtraMessageBox.Show(message_arg)

        End If

    End Sub

    Private Sub Add_User_FlyoutPanel_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Add_User_FlyoutPanel_Cancel_SimpleButton.Click
        Add_User_FlyoutPanel.Close()

        Add_User_FlyoutPanel.Enabled = True
    End Sub

    Private Sub User_Data_GridView_FocusedRowObjectChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles User_Data_GridView.FocusedRowObjectChanged

        Dim Settings_User_GridView = CType(sender, GridView)

        ' e.Row is Nothing when no row holds focus, and then the cached user fields keep their
        ' previous values.
        If e.Row Is Nothing Then Return

        Settings_Current_User_ID = CInt(Settings_User_GridView.GetRowCellValue(e.FocusedRowHandle, "User_ID"))
        Settings_Current_User_Name = Settings_User_GridView.GetRowCellValue(e.FocusedRowHandle, "User_Name").ToString
        Settings_Current_User_Type = Settings_User_GridView.GetRowCellValue(e.FocusedRowHandle, "User_Role").ToString

    End Sub

    ''' <summary>
    ''' A double-click opens Main_User_Settings as a modal dialog for the focused user. Only the
    ''' role 最高管理者 passes show_user_data = 1. The listed roles, and any unlisted role through the
    ''' initial value, pass 0.
    ''' </summary>
    Private Sub User_Data_GridView_DoubleClick(sender As Object, e As EventArgs) Handles User_Data_GridView.DoubleClick

        Dim rows_count As Boolean = Settings_User_DataTable.Rows.Count > 0

        If (rows_count) Then

            Dim Settings_User_GridView = CType(sender, GridView)

            Settings_Current_User_ID = CInt(Settings_User_GridView.GetRowCellValue(Settings_User_GridView.FocusedRowHandle, "User_ID"))
            Settings_Current_User_Name = Settings_User_GridView.GetRowCellValue(Settings_User_GridView.FocusedRowHandle, "User_Name").ToString
            Settings_Current_User_Type = Settings_User_GridView.GetRowCellValue(Settings_User_GridView.FocusedRowHandle, "User_Role").ToString

            ' The ID is captured before the dialog opens so focus can be put back afterwards.
            Dim User_Management_Form_ID = Settings_Current_User_ID

            Dim show_user_data As Integer = 0

            Select Case Current_User_Role
                Case "最高管理者"
                    show_user_data = 1
                Case "管理者", "一般使用者", "admin"
                    show_user_data = 0
            End Select

            Dim User_Settings_Form = New Main_User_Settings(show_user_data, Settings_Current_User_ID, Settings_User_DataTable, Settings_Card_Reader_DataTable)

            User_Settings_Form.ShowDialog()

            ' User_Result is read before Dispose. Only result 1 replaces and rebinds the table; 0
            ' and 2 change nothing.
            Dim User_Settings_Form_Result As Integer = User_Settings_Form.User_Result

            Select Case User_Settings_Form_Result
                Case 0
                Case 1
                    Settings_User_DataTable = User_Settings_Form.User_DataTable
                    User_Data_GridControl.DataSource = Settings_User_DataTable
                    ' Focus goes back to row handle ID − 1, so ID 3 refocuses handle 2. This
                    ' relies on IDs running 1..n in row order.
                    User_Data_GridView.FocusedRowHandle = User_Management_Form_ID - 1
                    Restart_App_Signal = False
                Case 2

            End Select

            User_Settings_Form.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' This checks edits only in the column at visible index 1. A blank or whitespace-only value is
    ''' rolled back to the name saved in CellValueChanging.
    ''' </summary>
    Private Sub User_Data_GridView_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles User_Data_GridView.CellValueChanged

        Dim valid_data_entry As Boolean = CType(e.Column, DevExpress.XtraGrid.Columns.GridColumn).VisibleIndex = 1


        If (valid_data_entry) Then

            Dim is_name_empty As Boolean = Trim(e.Value.ToString) = ""

            If (is_name_empty) Then

                Dim message_arg As New XtraMessageBoxArgs

                message_arg.Caption = rm.GetString("Show_Error")

                message_arg.Text = e.Value.ToString & rm.GetString("Settings_User_Name_Already_Exist")

                message_arg.Buttons = New DialogResult() {DialogResult.OK}

                message_arg.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

                Dim changed_notice As Boolean = XtraMessageBox.Show(message_arg) = DialogResult.OK

                If (changed_notice) Then

                    Change_User_Name(Settings_User_DataTable, Settings_Current_User_ID, Settings_Current_User_Old_Name)

                End If

            Else

                ' An unchanged value skips the duplicate check and the rename.
                Dim is_name_changed As Boolean = e.Value.ToString <> Settings_Current_User_Old_Name

                If (is_name_changed) Then

                    ' Single quotes are doubled for the DataTable filter syntax, so O'Neil becomes
                    ' 'O''Neil'. The check is Length > 1 because the edited row already holds the
                    ' new value, so a second match means a duplicate.
                    Dim is_name_exist As Boolean = Settings_User_DataTable.Select("User_Name = '" & e.Value.ToString.Replace("'", "''") & "'").Length > 1

                    If (is_name_exist) Then

                        Dim exist_message_arg As New XtraMessageBoxArgs

                        exist_message_arg.Caption = rm.GetString("Show_Error")

                        exist_message_arg.Text = e.Value.ToString & rm.GetString("Settings_User_Name_Already_Exist")

                        exist_message_arg.Buttons = New DialogResult() {DialogResult.OK}

                        exist_message_arg.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

                        Dim exist_notice As Boolean = XtraMessageBox.Show(exist_message_arg) = DialogResult.OK

                        If (exist_notice) Then

                            Change_User_Name(Settings_User_DataTable, Settings_Current_User_ID, Settings_Current_User_Old_Name)

                        End If

                    Else

                        ' Only a unique new name is passed, together with the old name, to
                        ' Change_Station_Default_User_Name. After that the cached current name is
                        ' updated.
                        Change_Station_Default_User_Name(Settings_Station_DataTable, Settings_Current_User_Old_Name, e.Value.ToString)

                        Settings_Current_User_Name = e.Value.ToString

                        Restart_App_Signal = False

                    End If

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' This fires while the cell is being edited, before CellValueChanged. It copies the pre-edit
    ''' name from the focused-row cache into Settings_Current_User_Old_Name for the rollback or
    ''' rename.
    ''' </summary>
    Private Sub User_Data_GridView_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles User_Data_GridView.CellValueChanging

        Dim valid_data_entry As Boolean = CType(e.Column, DevExpress.XtraGrid.Columns.GridColumn).VisibleIndex = 1

        If (valid_data_entry) Then

            Settings_Current_User_Old_Name = Settings_Current_User_Name

        End If

    End Sub

End Class
