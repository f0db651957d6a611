' Copies an existing job, with all its steps, under a new job ID. The ribbon button fills a combo
' box with the free IDs from 1 to 200 and opens a flyout, with the ribbon disabled. Choosing an ID
' fills in a default name. Confirm reads the job selected in the Settings_control tree (or the
' parent job of a selected step) from Settings_Job_DataTable and writes it back under the chosen
' ID and name. It then copies that job's rows from Settings_Step_DataTable and adds matching tree
' nodes. The flyout must be opened through the ribbon button first, so that the combo box holds
' only unused IDs.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraTreeList

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    '<--- Language --->'

    Private Sub Copy_Job_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Copy_Job_BarButtonItem.ItemClick
        'Check if there is a job to copy
        Dim Error_Flag As Boolean = Settings_Job_DataTable.Rows.Count > 0

        ' Despite its name, Error_Flag is True when at least one job row exists, so the flyout
        ' opens only if there is something to copy; an empty table goes to the warning message
        ' instead.
        If Error_Flag = True Then
            'Add Items to Combo Box
            Copy_Job_ID_ComboBoxEdit.Properties.Items.Clear()
            ' Clearing the list first and then adding the strings "1" to "200" rebuilds the list
            ' on every open, so IDs never pile up across repeated clicks.
            For i As Integer = 0 To 199
                Dim Temp As Integer
                Temp = i + 1
                Copy_Job_ID_ComboBoxEdit.Properties.Items.Add(Temp.ToString())
            Next

            'Remove the job ids that are already in use
            Dim Jobs_In_Use As Boolean = Settings_Job_DataTable.Rows.Count > 0
            If Jobs_In_Use Then
                Dim RowDeleteCount As Integer = Settings_Job_DataTable.Rows.Count - 1
                Dim RowIndex As Integer
                RowIndex = 0

                ' Walks every job row and removes its Job_ID text from the list; this works only
                ' because Job_ID.ToString matches the added text exactly, e.g. job 5 removes "5",
                ' while an ID outside 1 to 200 has no entry to match.
                Do While RowIndex <= RowDeleteCount
                    Dim Remove_Job_Name As String = Settings_Job_DataTable.Rows(RowIndex).Item("Job_ID").ToString
                    Copy_Job_ID_ComboBoxEdit.Properties.Items.Remove(Remove_Job_Name)
                    RowIndex += 1
                Loop
            End If

            ' Selects the lowest free ID, e.g. with jobs 1 and 2 present the list starts at "3";
            ' the index change lets the handler below fill in the name field.
            Copy_Job_ID_ComboBoxEdit.SelectedIndex = 0

            'Display flyout panel
            Copy_Job_FlyoutPanel.ShowPopup()
            ' The ribbon stays disabled until Confirm finishes a copy or Cancel is pressed, which
            ' keeps other ribbon actions away while the flyout is open.
            RibbonControl.Enabled = False
        Else
            'Display message
            Dim InfoArgs As New DevExpress.XtraEditors.XtraMessageBoxArgs()
            ' Caption and text come from the resource manager rm, so the warning follows the
            ' current language resources.
            InfoArgs.Caption = rm.GetString("cas_Warning")
            InfoArgs.Text = rm.GetString("cas_NothingCopy")
            InfoArgs.Buttons = {DialogResult.OK}
            InfoArgs.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
            DevExpress.XtraEditors.XtraMessageBox.Show(InfoArgs)
        End If
    End Sub

    ''' <summary>
    ''' Builds the default name as the resource prefix followed by the chosen ID, e.g. ID "7" gives
    ''' the prefix then "7"; Confirm reads the text box, so any name the user types afterwards
    ''' replaces this one.
    ''' </summary>
    Private Sub Copy_Job_ID_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Copy_Job_ID_ComboBoxEdit.SelectedIndexChanged
        'Name the copy after the selected job id
        Copy_Job_Name_TextEdit.Text = rm.GetString("cas_CopyFROM") & Copy_Job_ID_ComboBoxEdit.Text
    End Sub

    ''' <summary>
    ''' Copies the job under the selected tree node into the data tables and the tree. Level 0
    ''' copies that job and level 1 copies the parent job; both branches run the same copy steps.
    ''' </summary>
    Private Sub Copy_Job_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Copy_Job_Confirm_SimpleButton.Click
        'When user is completed, add the copied job and its steps to the settings control.
        Dim TL As TreeList = CType(Settings_control, DevExpress.XtraTreeList.TreeList)

        ' A selection is required, but the node used is FocusedNode; with no selection nothing
        ' happens, and the flyout and disabled ribbon stay as they are.
        Dim ExpandState As Boolean = (TL.GetFirstSelectedNode IsNot Nothing)

        If ExpandState Then
            Dim Selected_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = TL.FocusedNode

            'Convert node level to string
            Dim hold_node As String = Selected_Node.Level.ToString

            ' The node level is compared as text: "0" is a job node and "1" is a step node; any
            ' other level copies nothing.
            If hold_node = "0" Then
                'A job node is selected
                Dim node_index As Integer = CInt(Selected_Node.GetValue("UniqueIdentifier").ToString)

                'Get the values of the selected job
                Dim NewJobRowValues As String()
                ' The job values come back as a string array ordered by column; element 0 being
                ' empty is treated as "no job row for this identifier", and then nothing is
                ' copied.
                NewJobRowValues = Read_Job_Data_From_DT(Settings_Job_DataTable, node_index)

                Dim check_row As Boolean = NewJobRowValues(0) <> ""
                If check_row Then
                    'Once user-selected job_id and job_name are obtained
                    Dim Job_ID As Integer = CInt(Copy_Job_ID_ComboBoxEdit.Text)
                    Dim Job_Name As String = Copy_Job_Name_TextEdit.Text

                    Dim job_description = NewJobRowValues(2)
                    ' step_count (element 3) sets how many step indexes the loop below looks up,
                    ' and it is also stored unchanged on the new job.
                    Dim step_count = CInt(NewJobRowValues(3))
                    Dim cassette_height = CInt(NewJobRowValues(4))
                    Dim image_count = NewJobRowValues(5)
                    Dim logstyle = NewJobRowValues(6)
                    Dim scanning_direction = NewJobRowValues(7)
                    Dim Image_Size_Index = CInt(NewJobRowValues(8))
                    Dim Tracking_Quality_Index = NewJobRowValues(9)
                    Dim Focus_Speed_Index = NewJobRowValues(10)
                    Dim Camera_Focus_Mode_Index = NewJobRowValues(11)
                    Dim Exposure_Mode_Index = NewJobRowValues(12)
                    Dim LED_Lighting_Index = NewJobRowValues(13)
                    Dim Matrix_Index = CInt(NewJobRowValues(14))
                    Dim CCD_SORTFILE = NewJobRowValues(15)

                    'Add to Main setting dt
                    Add_Job_Data_Transfer(Job_ID, Job_Name, job_description, step_count, cassette_height, image_count, logstyle, scanning_direction,
                                      Image_Size_Index, Tracking_Quality_Index, Focus_Speed_Index, Camera_Focus_Mode_Index, Exposure_Mode_Index, LED_Lighting_Index, Matrix_Index, CCD_SORTFILE)

                    ' The job is marked as not displayed and the tree is disabled before nodes are
                    ' added; this method never re-enables the tree.
                    Settings_Job_Displayed = False
                    TL.Enabled = False

                    'add to tree list
                    Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode
                    ' The new job node is created first, because every step node below is attached
                    ' to it.
                    Node = Create_Job_Node(TL, Job_ID, False)

                    Dim GetMax_Updates As Integer = step_count - 1

                    Dim counter As Integer = 0

                    ' counter runs from 0 to step_count - 1 and steps are read by index counter +
                    ' 1, e.g. step_count 3 reads steps 1, 2 and 3; with step_count 0 the loop
                    ' never runs.
                    Do While counter <= GetMax_Updates
                        Dim NewStepRowValues As String()
                        NewStepRowValues = Read_Step_Data_From_DT(Settings_Step_DataTable, node_index, counter + 1)
                        Dim step_check_row As Boolean = NewStepRowValues(0) <> ""

                        ' A step that is not found (element 0 empty) is skipped, but later steps
                        ' keep their own index, so the copy can have gaps in its step numbering.
                        If step_check_row Then
                            Dim New_Step_Row As Integer = Settings_Step_DataTable.Rows.Count + 1
                            Dim step_index As Integer = counter + 1
                            Dim inspection_name As String = NewStepRowValues(2)
                            Dim enable_inspection = NewStepRowValues(3)
                            Dim selected_machine = NewStepRowValues(4)
                            Dim z_offset = CInt(NewStepRowValues(5))
                            Dim window_offset = NewStepRowValues(6)
                            Dim exposure = NewStepRowValues(7)
                            Dim Zoom = CInt(NewStepRowValues(8))
                            Dim Focus_Mode = NewStepRowValues(9)
                            Dim Focus_Zoom = NewStepRowValues(10)

                            ' The step is stored under the new Job_ID with the same step index as
                            ' in the source job, so the copy mirrors the source job's step order.
                            Add_Step_Data_Transfer(Job_ID, step_index, inspection_name, enable_inspection, selected_machine, z_offset, window_offset, exposure, Zoom, Focus_Mode, Focus_Zoom)

                            'add to tree list
                            Create_Step_Node(TL, Node, Job_ID, step_index, False)
                        End If

                        counter += 1
                    Loop

                    ' These lines run only after a successful copy: the timer is started, the
                    ' flyout is hidden and the ribbon is enabled again.
                    Settings_Timer.Enabled = True
                    Copy_Job_FlyoutPanel.HidePopup()
                    RibbonControl.Enabled = True
                End If

            ElseIf hold_node = "1" Then
                'A step node is selected, copy its parent job
                Dim parent_index As Integer = CInt(Selected_Node.ParentNode.GetValue("UniqueIdentifier").ToString)

                'Get the values of the parent job
                Dim NewJobRowValues As String()
                ' parent_index, the identifier of the step's parent job, drives both the job read
                ' here and every step read below, so the whole job is copied and not just the
                ' selected step.
                NewJobRowValues = Read_Job_Data_From_DT(Settings_Job_DataTable, parent_index)

                Dim check_row As Boolean = NewJobRowValues(0) <> ""
                If check_row Then
                    'Once user-selected job_id and job_name are obtained
                    Dim Job_ID As Integer = CInt(Copy_Job_ID_ComboBoxEdit.Text)
                    Dim Job_Name As String = Copy_Job_Name_TextEdit.Text

                    Dim job_description = NewJobRowValues(2)
                    Dim step_count = CInt(NewJobRowValues(3))
                    Dim cassette_height = CInt(NewJobRowValues(4))
                    Dim image_count = NewJobRowValues(5)
                    Dim logstyle = NewJobRowValues(6)
                    Dim scanning_direction = NewJobRowValues(7)
                    Dim Image_Size_Index = CInt(NewJobRowValues(8))
                    Dim Tracking_Quality_Index = NewJobRowValues(9)
                    Dim Focus_Speed_Index = NewJobRowValues(10)
                    Dim Camera_Focus_Mode_Index = NewJobRowValues(11)
                    Dim Exposure_Mode_Index = NewJobRowValues(12)
                    Dim LED_Lighting_Index = NewJobRowValues(13)
                    Dim Matrix_Index = CInt(NewJobRowValues(14))
                    Dim CCD_SORTFILE = NewJobRowValues(15)

                    'Add to Main setting dt
                    Add_Job_Data_Transfer(Job_ID, Job_Name, job_description, step_count, cassette_height, image_count, logstyle, scanning_direction,
                                      Image_Size_Index, Tracking_Quality_Index, Focus_Speed_Index, Camera_Focus_Mode_Index, Exposure_Mode_Index, LED_Lighting_Index, Matrix_Index, CCD_SORTFILE)

                    Settings_Job_Displayed = False
                    TL.Enabled = False

                    'add to tree list
                    Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode
                    Node = Create_Job_Node(TL, Job_ID, False)

                    Dim GetMax_Updates As Integer = step_count - 1

                    Dim counter As Integer = 0

                    Do While counter <= GetMax_Updates
                        Dim NewStepRowValues As String()
                        ' The steps are read from the parent job, just as the level-0 branch reads
                        ' them from the selected job.
                        NewStepRowValues = Read_Step_Data_From_DT(Settings_Step_DataTable, parent_index, counter + 1)
                        Dim step_check_row As Boolean = NewStepRowValues(0) <> ""

                        If step_check_row Then
                            Dim New_Step_Row As Integer = Settings_Step_DataTable.Rows.Count + 1
                            Dim step_index As Integer = counter + 1
                            Dim inspection_name As String = NewStepRowValues(2)
                            Dim enable_inspection = NewStepRowValues(3)
                            Dim selected_machine = NewStepRowValues(4)
                            Dim z_offset = CInt(NewStepRowValues(5))
                            Dim window_offset = NewStepRowValues(6)
                            Dim exposure = NewStepRowValues(7)
                            Dim Zoom = CInt(NewStepRowValues(8))
                            Dim Focus_Mode = NewStepRowValues(9)
                            Dim Focus_Zoom = NewStepRowValues(10)

                            Add_Step_Data_Transfer(Job_ID, step_index, inspection_name, enable_inspection, selected_machine, z_offset, window_offset, exposure, Zoom, Focus_Mode, Focus_Zoom)

                            'add to tree list
                            Create_Step_Node(TL, Node, Job_ID, step_index, False)
                        End If

                        counter += 1
                    Loop

                    ' This branch ends the same way as the job-node branch; when no row is found,
                    ' the flyout stays open.
                    Settings_Timer.Enabled = True
                    Copy_Job_FlyoutPanel.HidePopup()
                    RibbonControl.Enabled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Nothing is written to either table; the combo list is rebuilt from the job table the next
    ''' time the flyout opens, so leftover choices do no harm.
    ''' </summary>
    Private Sub Copy_Job_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Copy_Job_Cancel_SimpleButton.Click
        'Go back to Settings control without saving the content of the Copy Job Flyout Panel.
        Copy_Job_FlyoutPanel.HidePopup()
        ' This re-enables the ribbon that the Copy Job button disabled when it opened the flyout.
        RibbonControl.Enabled = True
    End Sub

End Class
