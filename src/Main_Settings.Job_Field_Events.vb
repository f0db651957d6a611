' Manages editing of a job's settings from the settings tree. A delay timer reads the focused
' node's Tag to tell a job node from a process node, shows that node's settings, and re-enables
' the tree. Leave handlers on the job editors write each value for the focused job through
' Job_Single_Data_Transfer. The step count editor also adds or removes step records and step nodes
' to match the new count. While it does so it disables the tree and clears Settings_Job_Displayed,
' then restarts the timer to redisplay. Closing the barcode popup packs the barcode editors into
' one delimited string stored as a single job field.
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Data.SqlClient
Imports System.Diagnostics.Eventing
Imports System.Drawing.Printing
Imports System.Math
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Sub Job_Node_Change_Delay_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Job_Node_Change_Delay_Timer.Elapsed
        Dim TreeList_Temp As DevExpress.XtraTreeList.TreeList
        Dim Focused_Node_Not_Null As Boolean
        Dim str_Level As String
        Dim Job_Product_ID As Integer
        Dim Job_Node_Node As DevExpress.XtraTreeList.Nodes.TreeListNode
        ' Turning the timer off first means each enabling produces exactly one display pass.
        Job_Node_Change_Delay_Timer.Enabled = False

        TreeList_Temp = Main_Settings_TreeList
        Job_Node_Node = TreeList_Temp.FocusedNode

        Focused_Node_Not_Null = Job_Node_Node IsNot Nothing

        If Focused_Node_Not_Null = True Then
            ' The Tag holds the node's level as text, so a node that matches neither case leaves
            ' the panel as it was but still gets the tree re-enabled below.
            str_Level = Job_Node_Node.Tag.ToString

            Select Case str_Level
                Case Settings_Job_Node_Level

                    ' For a job node its own Id column is the job id, and it is shown in mode 1
                    ' with 0 as the second id.
                    Job_Product_ID = CInt(Job_Node_Node.GetValue(Column_Id).ToString)

                    Display_Job_Settings(1, Job_Product_ID, 0)

                Case Settings_Process_Node_Level

                    Dim Job_ID As Integer


                    ' A process node sits under its job, so the job id comes from the parent node
                    ' and the node's own Id goes in as the second argument for mode 2.
                    Job_ID = CInt(Job_Node_Node.ParentNode.GetValue(Column_Id).ToString)
                    Job_Product_ID = CInt(Job_Node_Node.GetValue(Column_Id).ToString)

                    Display_Job_Settings(2, Job_ID, Job_Product_ID)
            End Select
        End If

        ' This runs even when no node is focused, so it always undoes the disabling done by the
        ' step count handler.
        Settings_Job_Displayed = True
        TreeList_Temp.Enabled = True
    End Sub

    ''' <summary>
    ''' Commits the edited name only for a job-level node, and copies it into the focused node's
    ''' Description cell so the tree shows the new name at once.
    ''' </summary>
    Private Sub Job_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Job_Name_TextEdit.Leave
        Dim Job_Name_TextEdit_Temp As DevExpress.XtraEditors.TextEdit
        Dim Job_Node_Node As DevExpress.XtraTreeList.Nodes.TreeListNode

        Dim Focused_Node_Not_Null As Boolean
        Dim data_value As String
        Dim Job_ID As Integer
        Dim TreeList_Temp As DevExpress.XtraTreeList.TreeList

        Job_Name_TextEdit_Temp = CType(sender, DevExpress.XtraEditors.TextEdit)
        TreeList_Temp = Main_Settings_TreeList

        Job_Node_Node = CType(TreeList_Temp.FocusedNode, DevExpress.XtraTreeList.Nodes.TreeListNode)
        Focused_Node_Not_Null = Job_Node_Node IsNot Nothing
        If Focused_Node_Not_Null = True Then
            data_value = Job_Node_Node.Tag.ToString
            Select Case data_value
                Case Settings_Job_Node_Level
                    Job_ID = CInt(Job_Node_Node.GetValue(Column_Id).ToString)
                    Job_Single_Data_Transfer(Job_ID, General_Field_Name, Job_Name_TextEdit_Temp.Text)
                    TreeList_Temp.SetFocusedNodeCellValue(Column_Description, Job_Name_TextEdit_Temp.Text)

            End Select
        End If
    End Sub

    Private Sub Job_Step_Count_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Job_Step_Count_SpinEdit.Leave
        Dim Job_Step_Count_SpinEdit_Temp As DevExpress.XtraEditors.SpinEdit
        Dim TreeList_Temp As DevExpress.XtraTreeList.TreeList
        Dim Job_Node_Node As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim data_value As String
        Dim Focused_Node_Not_Null As Boolean
        Dim Job_ID As Integer
        Dim Job_Step_Prior As Integer
        Dim Job_Step_Change As Boolean
        Dim Job_Step_Reduce As Boolean
        Dim Step_Number As Integer
        Dim step_data_01 As String
        Dim step_data_02 As String
        Dim step_data_03 As String
        Dim step_data_04 As Integer
        Dim step_data_05 As String
        Dim step_data_06 As String
        Dim step_data_07 As Integer
        Dim step_data_08 As String
        Dim step_data_09 As String
        Dim starting_step_counter As Decimal
        Dim ending_step_counter As Decimal
        Dim step_counter As Decimal
        Dim step_delete_temp As Decimal
        Dim step_delete_end As Decimal
        Dim step_delete_counter As Decimal
        Dim step_delete_point As Integer
        ' The flag is cleared on entry and set only while steps are being added or removed.
        Step_Create_In_Progress = False
        Job_Step_Count_SpinEdit_Temp = CType(sender, DevExpress.XtraEditors.SpinEdit)
        TreeList_Temp = Main_Settings_TreeList
        Job_Node_Node = CType(TreeList_Temp.FocusedNode, DevExpress.XtraTreeList.Nodes.TreeListNode)
        Focused_Node_Not_Null = Job_Node_Node IsNot Nothing
        If Focused_Node_Not_Null = True Then
            data_value = Job_Node_Node.Tag.ToString
            If data_value = Settings_Job_Node_Level Then
                Job_ID = CInt(Job_Node_Node.GetValue(Column_Id).ToString)
                ' The old count is read from Settings_Step_DataTable before the new count is
                ' written, so the comparisons below use the count as it was before the edit.
                Job_Step_Prior = Read_Step_Data_Length(Settings_Step_DataTable, Job_ID)
                Job_Single_Data_Transfer(Job_ID, "", Job_Step_Count_SpinEdit_Temp.Value.ToString)
                ' SpinEdit.Value is a Decimal, so a count equal to the old one takes neither
                ' branch and only the stored count is written.
                Job_Step_Change = (Job_Step_Count_SpinEdit_Temp.Value > Job_Step_Prior)
                If Job_Step_Change = True Then
                    Settings_Job_Displayed = False
                    TreeList_Temp.Enabled = False
                    starting_step_counter = Job_Step_Prior
                    ' Example: from 3 steps to 5 the counter runs from 3 to 4 and creates step
                    ' numbers 4 and 5.
                    ending_step_counter = Job_Step_Count_SpinEdit_Temp.Value - 1
                    step_counter = starting_step_counter

                    Do While step_counter <= ending_step_counter
                        ' Step_Create_In_Progress stays True for the whole loop and is cleared
                        ' only after the focus has been restored.
                        Step_Create_In_Progress = True
                        Step_Number = CInt(step_counter + 1)
                        step_data_01 = ""
                        ' The step name is the localized "New" resource text followed directly by
                        ' the step number.
                        step_data_01 = rm.GetString("New") & Step_Number.ToString
                        ' An empty format string gives default formatting, so job 12, step 4
                        ' yields the code "124".
                        step_data_02 = "" & Job_ID.ToString("") & Step_Number.ToString("")
                        step_data_03 = ""
                        step_data_04 = 0
                        step_data_05 = ""
                        step_data_06 = ""
                        step_data_07 = 0
                        step_data_08 = ""
                        ' The remaining fields start blank or zero, except step_data_09, which
                        ' starts as the text "0.0".
                        step_data_09 = "0.0"

                        Add_Step_Data_Transfer(Job_ID, Step_Number, step_data_01, step_data_02, step_data_03, step_data_04, step_data_05, step_data_06, step_data_07, step_data_08, step_data_09)

                        Create_Step_Node(TreeList_Temp, Job_Node_Node, Job_ID, Step_Number, False)

                        step_counter += 1
                    Loop
                    ' Focus returns to the job node and the timer restarts, so the timer handler
                    ' redisplays the job and re-enables the tree.
                    TreeList_Temp.FocusedNode = Job_Node_Node
                    Step_Create_In_Progress = False
                    Job_Node_Change_Delay_Timer.Enabled = True
                End If

                ' This test is independent of the growth branch above, but the two can never both
                ' be true because Job_Step_Prior is not changed in between.
                Job_Step_Reduce = (Job_Step_Count_SpinEdit_Temp.Value < Job_Step_Prior)
                If Job_Step_Reduce = True Then
                    Settings_Job_Displayed = False
                    TreeList_Temp.Enabled = False
                    ' Example: from 5 steps to 3 the counter runs from 3 to 4 and deletes step
                    ' numbers 4 and 5.
                    step_delete_temp = Job_Step_Count_SpinEdit_Temp.Value
                    step_delete_end = Job_Step_Prior - 1
                    step_delete_counter = step_delete_temp

                    Do While step_delete_counter <= step_delete_end
                        Step_Create_In_Progress = True
                        step_delete_point = CInt(step_delete_counter + 1)
                        Delete_Step_Data(Settings_Step_DataTable, Job_ID, step_delete_point)
                        ' LastNode is read again on each pass, so every pass removes the job
                        ' node's current last child. The tree's last step node must therefore be
                        ' its highest-numbered step.
                        Delete_Step_Node(TreeList_Temp, Job_Node_Node.LastNode)
                        step_delete_counter += 1
                    Loop
                    TreeList_Temp.FocusedNode = Job_Node_Node
                    Step_Create_In_Progress = False
                    Job_Node_Change_Delay_Timer.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the combo's SelectedIndex as text, such as "2", not the item caption; with nothing
    ''' selected, "-1" is stored.
    ''' </summary>
    Private Sub Job_Cycle_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Job_Cycle_Mode_ComboBoxEdit.Leave
        Dim Job_Cycle_Mode_ComboBoxEdit_Temp As DevExpress.XtraEditors.ComboBoxEdit
        Dim TreeList_Temp As DevExpress.XtraTreeList.TreeList
        Dim Job_Node_Node As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim Focused_Node_Not_Null As Boolean
        Dim Job_ID As Integer
        Dim data_value As String
        Job_Cycle_Mode_ComboBoxEdit_Temp = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        TreeList_Temp = Main_Settings_TreeList
        Job_Node_Node = CType(TreeList_Temp.FocusedNode, DevExpress.XtraTreeList.Nodes.TreeListNode)
        Focused_Node_Not_Null = Job_Node_Node IsNot Nothing
        If Focused_Node_Not_Null = True Then
            data_value = Job_Node_Node.Tag.ToString
            Select Case data_value
                Case Settings_Job_Node_Level
                    Job_ID = CInt(Job_Node_Node.GetValue(Column_Id).ToString)
                    Job_Single_Data_Transfer(Job_ID, Job_Cycle_Mode_Field_Name, Job_Cycle_Mode_ComboBoxEdit_Temp.SelectedIndex.ToString)
            End Select
        End If
    End Sub

    Private Sub Job_Barcode_Settings_PopupControlContainer_BeforePopup(sender As Object, e As CancelEventArgs) Handles Job_Barcode_Settings_PopupControlContainer.BeforePopup
    End Sub

    ''' <summary>
    ''' Copies the popup editors into the Settings_Job_* fields, then writes them to the focused job
    ''' as one string.
    ''' </summary>
    Private Sub Job_Barcode_Settings_PopupControlContainer_CloseUp(sender As Object, e As EventArgs) Handles Job_Barcode_Settings_PopupControlContainer.CloseUp
        Dim TreeList_Temp As DevExpress.XtraTreeList.TreeList
        Dim Job_Node_Node As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim Node_Not_Null As Boolean
        Dim Barcode_Scan_Count As String
        Dim Barcode_Selection_1 As String
        Dim Barcode_Selection_2 As String
        Dim Barcode_Selection_3 As String
        Dim This_Job_ID As Integer
        Dim Selection_Index_Max As Integer
        Dim Selection_Index As Integer
        Dim Selection_Last As Boolean
        Dim node_level As String
        TreeList_Temp = Main_Settings_TreeList
        Job_Node_Node = CType(TreeList_Temp.FocusedNode, DevExpress.XtraTreeList.Nodes.TreeListNode)
        Node_Not_Null = Job_Node_Node IsNot Nothing
        ' With no focused node nothing is copied or saved.
        If Node_Not_Null = False Then
            Exit Sub
        End If

        node_level = Job_Node_Node.Tag.ToString
        If node_level = Settings_Job_Node_Level Then
            Settings_Job_Barcode_Scan_Count = Job_Barcode_Scan_Count_SpinEdit.Value.ToString
            Settings_Job_Identification_Code = Job_Identification_Code_ComboBoxEdit.SelectedIndex.ToString
            Settings_Job_Identification_Code_Store = Job_Identification_Code_Store_ComboBoxEdit.SelectedIndex.ToString

            ' transfer barcode settings to database table
            Barcode_Selection_1 = ""
            ' The loop bound comes from Settings_Job_Barcode_Selection. The editor arrays and the
            ' other Settings_Job_* arrays are read at the same index, so each must have at least
            ' that many entries.
            Selection_Index_Max = Settings_Job_Barcode_Selection.Length - 1
            For Selection_Index = 0 To Selection_Index_Max
                ' The selection and store values are kept as combo indices in text form, not as
                ' item captions.
                Settings_Job_Barcode_Selection(Selection_Index) = Job_Barcode_Selection_ComboBoxEdit(Selection_Index).SelectedIndex.ToString
                Settings_Job_Barcode_Selection_Store(Selection_Index) = Job_Barcode_Selection_Store_ComboBoxEdit(Selection_Index).SelectedIndex.ToString
                Settings_Job_Barcode_Selection_Desc(Selection_Index) = Job_Barcode_Selection_Desc_TextEdit(Selection_Index).Text

                ' A ";" goes between entries but not after the last. Example with two entries:
                ' "2#0#Lot;1#1#Serial".
                Selection_Last = (Selection_Index = Settings_Job_Barcode_Selection.Length - 1)
                If Selection_Last Then
                    Barcode_Selection_1 = Barcode_Selection_1 & Settings_Job_Barcode_Selection(Selection_Index) &
                            "#" & Settings_Job_Barcode_Selection_Store(Selection_Index) &
                            "#" & Settings_Job_Barcode_Selection_Desc(Selection_Index)
                Else
                    Barcode_Selection_1 = Barcode_Selection_1 & Settings_Job_Barcode_Selection(Selection_Index) &
                            "#" & Settings_Job_Barcode_Selection_Store(Selection_Index) &
                            "#" & Settings_Job_Barcode_Selection_Desc(Selection_Index) & ";"
                End If
            Next

            Barcode_Scan_Count = Settings_Job_Barcode_Scan_Count
            ' The identification part is "code#store", e.g. "1#0": the runtime's job search compares
            ' the code before the "#" with the matched Barcode_Rule ID.
            Barcode_Selection_2 = Settings_Job_Identification_Code & "#" & Settings_Job_Identification_Code_Store

            ' The stored value is "scan count;code#store;entries". For example, scan count 2,
            ' identification "1#0" and entries "2#0#Lot;1#1#Serial" give
            ' "2;1#0;2#0#Lot;1#1#Serial".
            Barcode_Selection_3 = Barcode_Scan_Count & ";" & Barcode_Selection_2 & ";" & Barcode_Selection_1

            ' The job id comes from the focused node's Id column, which this method has just
            ' confirmed is at the job level.
            This_Job_ID = CInt(Job_Node_Node.GetValue(Column_Id).ToString)
            Job_Single_Data_Transfer(This_Job_ID, Barcode_Tracking_Settings_Select_Field_Name, Barcode_Selection_3)
        End If
    End Sub

    Private Sub Job_Identification_Code_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Job_Identification_Code_ComboBoxEdit.SelectedIndexChanged
        Dim ComboBox_Temp As DevExpress.XtraEditors.ComboBoxEdit
        ComboBox_Temp = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Job_Identification_Code_ComboBoxEdit.EditValue = ComboBox_Temp.EditValue
    End Sub

End Class
