' Event handlers on the settings form that edit the focused job step's start signal and audio
' settings, and that add, edit and delete users. The step handlers take a work index from the
' focused tree node's parent and a step index from the node itself, both read from
' "Step_Selected_Text_Column". They then pass a named setting string to Step_Single_Data_Transfer.
' The audio popup round-trips Settings_Step_Audio as a three-field string: BeforePopup fills the
' controls from it and CloseUp rebuilds it. The user handlers copy the focused grid row into the
' Settings_Current_User_* fields, update Settings_User_DataTable and station default user names,
' and clear Restart_App_Signal.
Imports System.ComponentModel
Imports System.Resources
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Sub Step_Start_Signal_DropDownButton_Click(sender As Object, e As EventArgs) Handles Step_Start_Signal_DropDownButton.Click

        Dim selected_node As TreeListNode
        Dim Step_Selected As Boolean
        Dim Work_Index As Integer
        Dim Step_Type_Index As Integer
        Dim Step_Socket_Tray_Setting As Step_Socket_Tray_Settings

        ' Nothing happens without a focused node; a focused node is expected to have a parent
        ' whose column holds an integer work index.
        selected_node = CType(Job_Overview_TreeList.FocusedNode, TreeListNode)
        Step_Selected = selected_node IsNot Nothing

        If Step_Selected = True Then

            Work_Index = CType(selected_node.ParentNode.GetValue("Step_Selected_Text_Column").ToString, Integer)
            Step_Type_Index = CType(selected_node.GetValue("Step_Selected_Text_Column").ToString, Integer)

            ' The dialog opens modally with the current signal and socket tray table, and its
            ' Step_Start_Signal is read back whatever way it was closed.
            Step_Socket_Tray_Setting = New Step_Socket_Tray_Settings(Settings_Step_Start_Signal, Settings_Socket_Tray_DataTable)
            Step_Socket_Tray_Setting.ShowDialog()
            Settings_Step_Start_Signal = Step_Socket_Tray_Setting.Step_Start_Signal
            Step_Socket_Tray_Setting.Dispose()

            ' The new value is written to the focused step under the "Step_Start_Signal" key.
            Step_Single_Data_Transfer(Work_Index, Step_Type_Index, "Step_Start_Signal", Settings_Step_Start_Signal)

        End If

    End Sub

    Private Sub Audio_Selection_PopupControlContainer_BeforePopup(sender As Object, e As CancelEventArgs) Handles Audio_Selection_PopupControlContainer.BeforePopup

        Dim Display_Style_Load_Selected_Array() As String
        Dim Audio_Mode_Array() As String

        Dim Selected As Boolean
        Dim Audio_Mode_Selected As Boolean

        ' Expected format is name, semicolon-separated mode item indexes, volume, e.g.
        ' "Default,0;2,20" splits into three parts.
        Display_Style_Load_Selected_Array = Settings_Step_Audio.Split(","c)

        ' Any other part count, such as one part from an empty setting, falls to the reset branch.
        Selected = Display_Style_Load_Selected_Array.Length = 3

        If Selected = True Then

            ' Controls are reset first so that modes checked in an earlier popup don't carry over.
            Audio_Selection_ComboBoxEdit.Text = "Default"

            For i As Integer = 0 To Audio_Mode_CheckedComboBoxEdit.Properties.Items.Count - 1
                Audio_Mode_CheckedComboBoxEdit.Properties.Items.Item(i).CheckState = CheckState.Unchecked
            Next

            Audio_Volume_SpinEdit.Value = 15

            Audio_Selection_ComboBoxEdit.Text = Display_Style_Load_Selected_Array(0)

            ' For "0;2" this gives "0,2", so items 0 and 2 are checked below.
            Display_Style_Load_Selected_Array(1) = Display_Style_Load_Selected_Array(1).Replace(";", ",")

            ' An empty mode field leaves every mode unchecked.
            Audio_Mode_Selected = Display_Style_Load_Selected_Array(1) <> ""

            If Audio_Mode_Selected = True Then

                Audio_Mode_Array = Display_Style_Load_Selected_Array(1).Split(","c)

                For j As Integer = 0 To Audio_Mode_Array.Length - 1

                    ' Each entry is used as an item position, so it must be a whole number inside
                    ' the item range.
                    Audio_Mode_CheckedComboBoxEdit.Properties.Items.Item(CInt(Audio_Mode_Array(j))).CheckState = CheckState.Checked

                Next

            End If

            ' The third field sets the volume, e.g. 20; if it is missing, the volume stays at the
            ' reset value of 15.
            Audio_Volume_SpinEdit.Value = CType(Display_Style_Load_Selected_Array(2), Integer)

        Else

            Audio_Selection_ComboBoxEdit.Text = "Default"

            For k As Integer = 0 To Audio_Mode_CheckedComboBoxEdit.Properties.Items.Count - 1
                Audio_Mode_CheckedComboBoxEdit.Properties.Items.Item(k).CheckState = CheckState.Unchecked
            Next

            Audio_Volume_SpinEdit.Value = 15

        End If

    End Sub

    Private Sub Audio_Selection_PopupControlContainer_CloseUp(sender As Object, e As EventArgs) Handles Audio_Selection_PopupControlContainer.CloseUp

        Dim selected_node As TreeListNode
        Dim Step_Selected As Boolean
        Dim Work_Step As String
        Dim Work_Index As Integer
        Dim Step_Type_Index As Integer

        ' Commas in the mode value become semicolons so the next BeforePopup split still yields
        ' exactly three parts.
        Settings_Step_Audio = Audio_Selection_ComboBoxEdit.Text & "," & Audio_Mode_CheckedComboBoxEdit.EditValue.ToString.Replace(",", ";") & "," & Audio_Volume_SpinEdit.Value.ToString
        ' The setting and the button caption are updated even when no step is focused.
        Step_Audio_DropDownButton.Text = Audio_Selection_ComboBoxEdit.Text

        selected_node = CType(Job_Overview_TreeList.FocusedNode, TreeListNode)
        Step_Selected = selected_node IsNot Nothing

        If Step_Selected = True Then
            Work_Step = selected_node.Tag.ToString

            ' Only nodes tagged "Single_Step_Text" receive the audio setting; other focused nodes
            ' keep theirs.
            If Work_Step = "Single_Step_Text" Then

                Work_Index = CType(selected_node.ParentNode.GetValue("Step_Selected_Text_Column").ToString, Integer)
                Step_Type_Index = CType(selected_node.GetValue("Step_Selected_Text_Column").ToString, Integer)
                Step_Single_Data_Transfer(Work_Index, Step_Type_Index, "Step_Audio", Settings_Step_Audio)

            End If
        End If

    End Sub

    Private Sub Add_User_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Add_User_BarButtonItem.ItemClick

        Dim User_ID As Integer
        ' The proposed ID is one past the row count, e.g. 4 rows give ID 5, shown after the
        ' localized prefix.
        User_ID = Settings_User_DataTable.Rows.Count + 1
        User_ID_Entry.Text = rm.GetString("Add_User_Text") & User_ID.ToString
        User_Enter_GroupControl.Enabled = False
        Add_User_FlyoutPanel.ShowPopup()

    End Sub


    Private Sub Edit_User_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Edit_User_BarButtonItem.ItemClick

        Dim Selected_Row_Status As Boolean
        Dim User_Data_Edit_View As GridView
        Dim Role_Set As Integer
        Dim Main_User_Settings_Form As Main_User_Settings
        Dim Edit_Role As String
        Dim User_Result As Integer
        Dim Edit_User_ID As Integer

        ' An empty user table skips the edit entirely.
        Selected_Row_Status = Settings_User_DataTable.Rows.Count > 0

        If Selected_Row_Status = True Then

            User_Data_Edit_View = CType(User_Data_GridView, GridView)
            ' All three values come from the focused grid row and are kept in form-level fields.
            Settings_Current_User_ID = CType(User_Data_Edit_View.GetRowCellValue(User_Data_Edit_View.FocusedRowHandle, "User_ID"), Integer)
            Settings_Current_User_Name = User_Data_Edit_View.GetRowCellValue(User_Data_Edit_View.FocusedRowHandle, "User_Name").ToString
            Settings_Current_User_Type = User_Data_Edit_View.GetRowCellValue(User_Data_Edit_View.FocusedRowHandle, "User_Role").ToString
            Edit_User_ID = Settings_Current_User_ID

            Edit_Role = Current_User_Role

            ' Role_Set reflects the role of the user running the app, not the role of the row
            ' being edited.
            If Edit_Role = "Administrator_Text" Then
                Role_Set = 1
            Else
                Role_Set = 0
            End If

            Main_User_Settings_Form = New Main_User_Settings(Role_Set, Settings_Current_User_ID, Settings_User_DataTable, Settings_Card_Reader_DataTable)
            Main_User_Settings_Form.ShowDialog()

            User_Result = Main_User_Settings_Form.User_Result

            ' Only result 1 applies changes; results 0 and 2 leave the table, grid and stations as
            ' they were.
            Select Case User_Result
                Case 0

                Case 1

                    ' Stations whose default user had the old name are given the new name.
                    Change_Station_Default_User_Name(Settings_Station_DataTable, Main_User_Settings_Form.User_Old_Name, Main_User_Settings_Form.User_Name)
                    Settings_User_DataTable = Main_User_Settings_Form.User_DataTable
                    User_Data_GridControl.DataSource = Settings_User_DataTable
                    ' Focus returns to row handle ID minus one, e.g. user 3 to handle 2, which
                    ' relies on IDs matching row order.
                    User_Data_GridView.FocusedRowHandle = Edit_User_ID - 1
                    Restart_App_Signal = False

                Case 2

            End Select

            ' The dialog's results are read before it is disposed.
            Main_User_Settings_Form.Dispose()

        End If

    End Sub

    Private Sub Delete_User_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Delete_User_BarButtonItem.ItemClick

        Dim User_Data_Edit_View As GridView
        Dim Selected_Row_Status As Boolean
        Dim Delete_Result As Boolean
        Dim Message_Box_Args As XtraMessageBoxArgs
        Dim Message_Box_Result As DialogResult

        Selected_Row_Status = Settings_User_DataTable.Rows.Count > 0

        If Selected_Row_Status = True Then

            User_Data_Edit_View = CType(Me.User_Data_GridView, GridView)
            Settings_Current_User_ID = CType(User_Data_Edit_View.GetRowCellValue(User_Data_Edit_View.FocusedRowHandle, "User_ID"), Integer)
            Settings_Current_User_Name = User_Data_Edit_View.GetRowCellValue(User_Data_Edit_View.FocusedRowHandle, "User_Name").ToString
            Settings_Current_User_Type = User_Data_Edit_View.GetRowCellValue(User_Data_Edit_View.FocusedRowHandle, "User_Role").ToString

            Message_Box_Args = New XtraMessageBoxArgs

            Message_Box_Args.Caption = rm.GetString("Deleting_User_Caption")
            ' The warning text wraps the user name between two localized fragments.
            Message_Box_Args.Text = rm.GetString("Deleting_User_Question_1") & Settings_Current_User_Name & rm.GetString("Deleting_User_Question_2")
            Message_Box_Args.Buttons = {DialogResult.Yes, DialogResult.No}
            Message_Box_Args.Icon = SystemIcons.Warning

            Message_Box_Result = XtraMessageBox.Show(Message_Box_Args)

            ' Only an explicit Yes deletes; No or closing the box leaves the user in place.
            Delete_Result = Message_Box_Result = DialogResult.Yes

            If Delete_Result = True Then

                Delete_User_Data(Settings_User_DataTable, Settings_Current_User_ID)
                ' Stations that named the deleted user as default have that name replaced by an
                ' empty string.
                Change_Station_Default_User_Name(Settings_Station_DataTable, Settings_Current_User_Name, "")
                ' User_ID_Check runs after the row is removed and the station names are cleared.
                User_ID_Check()
                Restart_App_Signal = False

            End If

        End If

    End Sub

End Class
