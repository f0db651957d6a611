' Lets a settings form pick a Pset for the tree's focused step and write the step's other fields
' back through Step_Single_Data_Transfer. Clicking the step button editor fills a flyout's checked
' list from Settings_Pset_DataTable and pre-checks the Pset whose ID starts the editor text. While
' the flyout is open, the ribbon is hidden and Job_Overview_TreeList is disabled, so the focused
' node stays fixed. Closing the flyout writes the chosen item back to that node, keyed by its
' parent node's ID (profile) and its own ID (step). The Leave handlers write single fields only
' when the focused node's Tag is "AT_备用20*20AT".
Imports System.Windows.Forms
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors.Controls

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    'Settingsgrid_master_view_grid dataTable

    Private Sub Step_Choose_ButtonEdit_Click(sender As Object, e As EventArgs) Handles Step_Choose_ButtonEdit.Click
        Dim Editor As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        ' The list holds the Psets as "ID.Name" with the Pset ID as value and tag, as the step
        ' reads them back. The popup opens first and the preset is then pre-checked from the
        ' editor text, so the list is already populated and visible when the item is chosen.
        Pset_List_Select_CheckedListBoxControl.Items.Clear()
        For Each Pset_Row As DataRow In Settings_Pset_DataTable.Rows
            Pset_List_Select_CheckedListBoxControl.Items.Add(New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Pset_Row("Pset_ID"), Pset_Row("Pset_ID").ToString & "." & Pset_Row("Pset_Name").ToString) With {.Tag = Pset_Row("Pset_ID")})
        Next
        Pset_List_Select_FlyoutPanel.ShowPopup()

        Try
            ' The editor text is split on dots and only the first part is used as the Pset ID. For
            ' example, "3.Torque" gives ["3","Torque"] and ID 3. Text with no dot gives one part,
            ' so the first list item is checked instead.
            Dim myTags() As String = Editor.Text.Split("."c)

            Dim varIsArray As Boolean = (myTags.Length >= 2)

            Dim varFirstRow As Integer

            Dim varMaxRow As Integer
            Dim varRowIndex As Integer
            Dim varSelected As Boolean

            If varIsArray Then
                ' If this prefix is not numeric, CInt throws and the Catch block checks the first
                ' item.
                varFirstRow = CInt(myTags(0))

                varMaxRow = Pset_List_Select_CheckedListBoxControl.Items.Count - 1
                varRowIndex = 0

                ' This is a linear search by Tag that stops at the first match. If no item's Tag
                ' equals the ID, nothing is checked or selected.
                While (varRowIndex <= varMaxRow)
                    varSelected = (CInt(Pset_List_Select_CheckedListBoxControl.Items(varRowIndex).Tag) = varFirstRow)
                    If varSelected Then
                        Pset_List_Select_CheckedListBoxControl.Items(varRowIndex).CheckState = System.Windows.Forms.CheckState.Checked
                        Pset_List_Select_CheckedListBoxControl.SelectedItem = Pset_List_Select_CheckedListBoxControl.Items(varRowIndex)
                        Exit While
                    End If
                    varRowIndex = (varRowIndex + 1)
                End While
            Else
                Pset_List_Select_CheckedListBoxControl.SetItemChecked(0, True)
                Pset_List_Select_CheckedListBoxControl.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' This fallback covers any failure in the parsing above. It behaves the same as the
            ' no-dot case.
            Pset_List_Select_CheckedListBoxControl.SetItemChecked(0, True)
            Pset_List_Select_CheckedListBoxControl.SelectedIndex = 0
        End Try
    End Sub

    Private Sub Pset_List_Select_FlyoutPanel_ButtonClick(sender As Object, e As DevExpress.Utils.FlyoutPanelButtonClickEventArgs) Handles Pset_List_Select_FlyoutPanel.ButtonClick
        ' Flyout buttons are told apart by a numeric Tag. Tag 1 closes the popup, which runs the
        ' Hidden handler that applies the selection.
        Dim varButtonIndex As Integer = CInt(e.Button.Tag)

        If CInt(varButtonIndex) = 1 Then
            Pset_List_Select_FlyoutPanel.HidePopup()
        ElseIf CInt(varButtonIndex) = 2 Then

        End If
    End Sub

    Private Sub Pset_List_Select_CheckedListBoxControl_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles Pset_List_Select_CheckedListBoxControl.ItemCheck
        ' If the user just unchecked the only checked item, it is checked again, so at least one
        ' item always stays checked. Calls that check an item arrive with state Checked and are
        ' not affected.
        Dim varNoCheck As Boolean = (Pset_List_Select_CheckedListBoxControl.CheckedItems.Count = 0) And
            (e.State = System.Windows.Forms.CheckState.Unchecked)

        If varNoCheck Then
            Dim editor As DevExpress.XtraEditors.CheckedListBoxControl = CType(sender, DevExpress.XtraEditors.CheckedListBoxControl)
            editor.SetItemChecked(e.Index, True)
        End If
    End Sub

    Private Sub Pset_List_Select_CheckedListBoxControl_DoubleClick(sender As Object, e As EventArgs) Handles Pset_List_Select_CheckedListBoxControl.DoubleClick
        ' Double-clicking closes the popup, which applies the current selection just like button
        ' 1.
        Pset_List_Select_FlyoutPanel.HidePopup()
    End Sub

    Private Sub Pset_List_Select_FlyoutPanel_Shown(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs) Handles Pset_List_Select_FlyoutPanel.Shown
        Dim varLatestRow As TreeList = Job_Overview_TreeList

        ' The ribbon and tree are locked only while the popup is visible. The Hidden handler
        ' restores both.
        RibbonControl.Visible = False

        varLatestRow.Enabled = False
    End Sub

    Private Sub Pset_List_Select_FlyoutPanel_Hidden(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs) Handles Pset_List_Select_FlyoutPanel.Hidden
        Dim varPsetNameEdit As DevExpress.XtraEditors.ButtonEdit = Step_Choose_ButtonEdit
        Dim varSelectTreeListView As TreeList = Job_Overview_TreeList

        ' The focused node is expected to be a step whose parent is a profile node. The parent's
        ' "ID" is the profile index and the node's own "ID" is the step index.
        Dim varLatestRowNode As TreeListNode = varSelectTreeListView.FocusedNode
        Dim varIsFocused As Boolean = (Not varLatestRowNode Is Nothing)
        If varIsFocused Then
            Dim varProfileIndex As Integer
            Dim varStepIndex As Integer
            Dim varStepSecArray() As String
            Dim varSelectStep As DevExpress.XtraEditors.Controls.CheckedListBoxItem

            'StepSevArray
            varProfileIndex = CInt(varLatestRowNode.ParentNode.GetValue("ID").ToString())
            varStepIndex = CInt(varLatestRowNode.GetValue("ID").ToString())

            ' The first element of the returned step data decides whether the Pset's name is
            ' written back to the step.
            varStepSecArray = Read_Step_Data_From_DT(Settings_Step_DataTable, varProfileIndex, varStepIndex)

            varSelectStep = CType(Pset_List_Select_CheckedListBoxControl.SelectedItem, DevExpress.XtraEditors.Controls.CheckedListBoxItem)

            If varStepSecArray(0) = "AT_备用20*20AT" Then
            Else
                ' The item description ("ID.Name") goes into the button editor. The next click
                ' parses the ID back out of this text. The same trimmed text then becomes the step
                ' name in the data, the name edit and the tree's "Name" cell.
                varPsetNameEdit.Text = varSelectStep.Description

                Step_Name_TextEdit.Text = Step_Choose_ButtonEdit.Text.Trim

                Step_Single_Data_Transfer(varProfileIndex, varStepIndex, "Step_Name", Step_Choose_ButtonEdit.Text.Trim)

                varSelectTreeListView.SetFocusedNodeCellValue("Name", Step_Choose_ButtonEdit.Text.Trim)
            End If

            ' This runs on both branches. The selected item's Value, the Pset ID, is stored as the
            ' step's properties.
            Step_Single_Data_Transfer(varProfileIndex, varStepIndex, "Step_Properties",
                                      varSelectStep.Value.ToString)
        End If

        RibbonControl.Visible = True
        RibbonControl.Visible = True
        ' Re-enabling the tree lets the user focus other nodes again after the choice is applied.
        varSelectTreeListView.Enabled = True
    End Sub

    ''' <summary>
    ''' This handler acts only when the focused node's Tag equals "AT_备用20*20AT". It writes nothing
    ''' for any other node.
    ''' </summary>
    Private Sub Step_Work_Time_TimeSpanEdit_Leave(sender As Object, e As EventArgs) Handles Step_Work_Time_TimeSpanEdit.Leave

        Dim varTimeSpanEdit As DevExpress.XtraEditors.TimeSpanEdit = CType(sender, DevExpress.XtraEditors.TimeSpanEdit)
        Dim varLatestRow As TreeList = Job_Overview_TreeList
        Dim varLatestRowNode As TreeListNode = varLatestRow.FocusedNode

        Dim varLatestRowNodeExisted As Boolean = (Not varLatestRowNode Is Nothing)
        If varLatestRowNodeExisted Then
            Dim varLatestRowName As String = varLatestRowNode.Tag.ToString

            Dim varLatestRowIndex As Integer
            Dim varLatestRowStepIndex As Integer

            If (varLatestRowName = "AT_备用20*20AT") Then
                varLatestRowIndex = CInt(varLatestRowNode.ParentNode.GetValue("ID").ToString())
                varLatestRowStepIndex = CInt(varLatestRowNode.GetValue("ID").ToString())


                ' Step_Work_Time holds two values joined by a comma: the time span and the
                ' over-time action index. For example, 00:01:30 with index 2 gives "00:01:30,2".
                ' If no combo item is selected, the index part is "-1".
                Step_Single_Data_Transfer(varLatestRowIndex, varLatestRowStepIndex, "Step_Work_Time",
                                          varTimeSpanEdit.EditValue.ToString & "," & Step_Over_Time_Action_ComboBoxEdit.SelectedIndex.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler writes the same combined Step_Work_Time field as the time-span handler. Leaving
    ''' either editor stores the current values of both, so neither overwrites the other's part with
    ''' stale data.
    ''' </summary>
    Private Sub Step_Over_Time_Action_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Step_Over_Time_Action_ComboBoxEdit.Leave
        Dim varComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Dim varLatestRow As TreeList = Job_Overview_TreeList

        Dim varLatestRowNode As TreeListNode = varLatestRow.FocusedNode
        Dim varLatestRowNodeExisted As Boolean = (Not varLatestRowNode Is Nothing)
        If varLatestRowNodeExisted Then
            Dim varLatestRowName As String = varLatestRowNode.Tag.ToString
            Dim varLatestRowStepIndex As Integer
            Dim varLatestStepProfileIndex As Integer

            If (varLatestRowName = "AT_备用20*20AT") Then
                varLatestStepProfileIndex = CInt(varLatestRowNode.ParentNode.GetValue("ID").ToString())
                varLatestRowStepIndex = CInt(varLatestRowNode.GetValue("ID").ToString())

                Step_Single_Data_Transfer(varLatestStepProfileIndex, varLatestRowStepIndex, "Step_Work_Time",
                                          Step_Work_Time_TimeSpanEdit.EditValue.ToString & "," & varComboBoxEdit.SelectedIndex.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The sender is cast to TimeSpanEdit, and only its value is stored in Step_Finish_Delay, with
    ''' no second field.
    ''' </summary>
    Private Sub Step_Finish_Delay_TimeSpinEdit_Leave(sender As Object, e As EventArgs) Handles Step_Finish_Delay_TimeSpinEdit.Leave
        Dim varTimeSpanEdit As DevExpress.XtraEditors.TimeSpanEdit = CType(sender, DevExpress.XtraEditors.TimeSpanEdit)
        Dim varLatestRow As TreeList = Job_Overview_TreeList

        Dim varLatestRowNode As TreeListNode = varLatestRow.FocusedNode
        Dim varLatestRowNodeExisted As Boolean = (Not varLatestRowNode Is Nothing)
        If varLatestRowNodeExisted Then
            Dim varLatestRowName As String = varLatestRowNode.Tag.ToString
            Dim varLatestRowStepIndex As Integer
            Dim varLatestStepProfileIndex As Integer

            If (varLatestRowName = "AT_备用20*20AT") Then
                varLatestStepProfileIndex = CInt(varLatestRowNode.ParentNode.GetValue("ID").ToString())
                varLatestRowStepIndex = CInt(varLatestRowNode.GetValue("ID").ToString())

                Step_Single_Data_Transfer(varLatestStepProfileIndex, varLatestRowStepIndex, "Step_Finish_Delay", varTimeSpanEdit.EditValue.ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' The export signal is stored as the combo box's selected index, not its text, so "-1" means
    ''' no selection.
    ''' </summary>
    Private Sub Step_Data_Export_Signal_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Step_Data_Export_Signal_ComboBoxEdit.Leave
        Dim varComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Dim varLatestRow As TreeList = Job_Overview_TreeList

        Dim varLatestRowNode As TreeListNode = varLatestRow.FocusedNode
        Dim varLatestRowNodeExisted As Boolean = (Not varLatestRowNode Is Nothing)
        If varLatestRowNodeExisted Then
            Dim varLatestRowName As String = varLatestRowNode.Tag.ToString
            Dim varLatestRowStepIndex As Integer
            Dim varLatestStepProfileIndex As Integer

            If (varLatestRowName = "AT_备用20*20AT") Then
                varLatestStepProfileIndex = CInt(varLatestRowNode.ParentNode.GetValue("ID").ToString())
                varLatestRowStepIndex = CInt(varLatestRowNode.GetValue("ID").ToString())

                Step_Single_Data_Transfer(varLatestStepProfileIndex, varLatestRowStepIndex, "Step_Data_Export_Signal", varComboBoxEdit.SelectedIndex.ToString())
            End If
        End If
    End Sub
End Class
