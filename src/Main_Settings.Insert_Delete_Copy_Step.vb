Imports System.Data.SQLite
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Utils
Imports HslCommunication
Imports System.Resources
Imports DevExpress.XtraRichEdit
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports FluentFTP

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ' One icon for every step prompt, made once, so no prompt leaves an icon handle behind.
    Private Shared Step_Warning_Icon_Cache As System.Drawing.Icon
    Private Shared Function Step_Warning_Icon() As System.Drawing.Icon
        If Step_Warning_Icon_Cache Is Nothing Then
            Step_Warning_Icon_Cache = System.Drawing.Icon.FromHandle(My.Resources.Warning_Icon.GetHicon())
        End If
        Return Step_Warning_Icon_Cache
    End Function

    'DataTables for Loading All Jobs regardless of Selection Filter Criteria

#Region "Step Section Nodes"


    ''' <summary>
    ''' Adds a blank step either at the end of the focused job or before or after the focused step,
    ''' then rebuilds the job and adds its tree node.
    ''' </summary>
    Private Sub Insert_Step_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Insert_Step_BarButtonItem.ItemClick
        Dim Step_TreeList As DevExpress.XtraTreeList.TreeList
        Dim Node_Present As Boolean
        Dim focusedNode As TreeListNode
        Dim nodeLevel As String

        Step_Create_In_Progress = False

        'Establish Parent Node: It is important to remember if you are Creating New Job vs. adding Step to Existing Job
        Step_TreeList = CType(TELVIRIX_Settings_TreeListBox, DevExpress.XtraTreeList.TreeList)
        ' Only checks that the tree has nodes; the focused node is then used as is.
        Node_Present = Step_TreeList.Nodes.Count > 0
        If Not Node_Present Then Exit Sub

        focusedNode = CType(Step_TreeList.FocusedNode, DevExpress.XtraTreeList.Nodes.TreeListNode)

        'Next build the Step based on the Type of the Selected Node
        nodeLevel = focusedNode.Tag.ToString()

        Select Case nodeLevel
            Case "Job"
                'Currently Job Node is Selected; Inserting Step at End of Parent Job
                Step_Create_In_Progress = True

                'Primary Key Parameters
                Dim param_Job_ID As Integer = CInt(focusedNode.GetValue("ID").ToString())

                'Get New Page Number and Increment and ID for the Step
                Dim node_Count As Integer = focusedNode.Nodes.Count
                ' Appending uses the child count for both values, so a job with 3 steps gets step
                ' ID 4 on page 4.
                Dim Insert_Page_Incrementer As Integer = node_Count + 1
                Dim Insert_ID As Integer = node_Count + 1

                'Secondary Parameters
                Dim param_Step_Type_Code As String = ""
                param_Step_Type_Code = String.Concat(rm.GetString("StandardStep"), Insert_ID.ToString())
                ' Job and step IDs are joined with no separator, so job 12 with step 3 gives
                ' "123".
                Dim param_Name As String = String.Concat("", param_Job_ID.ToString(""), Insert_ID.ToString(""))
                Dim param_Description As String = ""
                ' A new step starts not mandatory, with absolute sequence 0 and no next-step
                ' links.
                Dim param_Mandatory As Integer = 0
                Dim param_Settings As String = ""
                Dim param_Sequence_Instruction As String = "00:00:00"
                Dim param_Absolute_Sequence As Integer = 0
                Dim param_Sequence_Next_Step As String = ""
                Dim param_Sequence_Next_Step_Fail As String = ""

                'Create the Insert to Database
                Add_Step_ID_Check(param_Job_ID, Insert_ID)

                'Add Step Data to the DataTable
                Add_Step_Data_Transfer(param_Job_ID, Insert_ID, param_Step_Type_Code, param_Name, param_Description, param_Mandatory, param_Settings,
                                       param_Sequence_Instruction, param_Absolute_Sequence, param_Sequence_Next_Step, param_Sequence_Next_Step_Fail)
                Job_Step_Count_Change(param_Job_ID, True)

                'Recreate the Job TreeList
                Job_Single_Data_Transfer(param_Job_ID, "Navigation_Steps", CStr(Insert_Page_Incrementer))

                Settings_Job_Displayed = False

                'Create the Node on TELVIRIX_Settings Job Treestructure
                CType(Step_TreeList, Control).Enabled = False
                Create_Step_Node(Step_TreeList, focusedNode, param_Job_ID, Insert_ID, False)
                ' Focus returns to the job node. The step path records the new ID in
                ' Settings_Current_Step_ID instead.
                Step_TreeList.SetFocusedNode(focusedNode)

                Step_Create_In_Progress = False
                Job_Node_Change_Delay_Timer.Enabled = True

            Case "Step"
                'Currently a Step Node is Selected; Inserting a new Step into Selected Step Parent
                Step_Create_In_Progress = True

                'Primary Key Parameters
                Dim param_Job_ID As Integer = CInt(focusedNode.ParentNode.GetValue("ID").ToString())

                'Get New Page Number and Increment and ID for the Step
                Dim node_Count As Integer = focusedNode.ParentNode.Nodes.Count
                ' The page value is the new step count even for a mid-job insert: with 3 steps,
                ' inserting before step 2 still passes "4".
                Dim Insert_Page_Incrementer As Integer = node_Count + 1
                Dim Insert_ID As Integer = 0

                'Current Object Selected in the ComboBox Dropdown determines whether the Step goes before or after the Selected Step
                Dim insert_Position As Integer = Insert_Step_Type_RepositoryItemComboBox.Items.IndexOf(Insert_Step_Type_BarEditItem.EditValue)
                ' Combo index 0 inserts before the selected step by taking its ID; index 1 inserts
                ' after it with ID + 1, so selected step 3 gives 4. Any other index, such as a
                ' value not in the list, leaves Insert_ID at 0.
                If insert_Position = 0 Then
                    Insert_ID = CInt(focusedNode.GetValue("ID").ToString())
                ElseIf insert_Position = 1 Then
                    Insert_ID = CInt(focusedNode.GetValue("ID").ToString()) + 1
                End If

                'Secondary Parameters
                Dim param_Step_Type_Code As String = ""
                param_Step_Type_Code = String.Concat(rm.GetString("StandardStep"), Insert_ID.ToString())
                Dim param_Name As String = String.Concat("", param_Job_ID.ToString(""), Insert_ID.ToString(""))
                Dim param_Description As String = ""
                Dim param_Mandatory As Integer = 0
                Dim param_Settings As String = ""
                Dim param_Sequence_Instruction As String = "00:00:00"
                Dim param_Absolute_Sequence As Integer = 0
                Dim param_Sequence_Next_Step As String = ""
                Dim param_Sequence_Next_Step_Fail As String = ""

                'Create the Insert to Database
                Add_Step_ID_Check(param_Job_ID, Insert_ID - 1)

                'Add Step Data to the DataTable
                Add_Step_Data_Transfer(param_Job_ID, Insert_ID, param_Step_Type_Code, param_Name, param_Description, param_Mandatory, param_Settings,
                                       param_Sequence_Instruction, param_Absolute_Sequence, param_Sequence_Next_Step, param_Sequence_Next_Step_Fail)
                Job_Step_Count_Change(param_Job_ID, True)

                'Recreate the Job TreeList
                Job_Single_Data_Transfer(param_Job_ID, "Navigation_Steps", CStr(Insert_Page_Incrementer))

                Settings_Job_Displayed = False

                'Create the Node on TELVIRIX_Settings Job Treestructure
                Step_TreeList.Enabled = False
                Create_Step_Node(Step_TreeList, CType(focusedNode.ParentNode, DevExpress.XtraTreeList.Nodes.TreeListNode), param_Job_ID, Insert_ID, True)

                Settings_Current_Step_ID = Insert_ID
                Step_Create_In_Progress = False
                Job_Node_Change_Delay_Timer.Enabled = True
        End Select

    End Sub
    ''' <summary>
    ''' Deletes the focused step after a Yes/No confirmation. It removes the row and the node, then
    ''' runs Job_Step_Count_Change and Step_ID_Check for the job.
    ''' </summary>
    Private Sub Delete_Step_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Delete_Step_BarButtonItem.ItemClick
        Dim Step_TreeList As DevExpress.XtraTreeList.TreeList
        Dim Node_Present As Boolean
        Dim focusedNode As TreeListNode
        Dim nodeLevel As String
        Dim confirmdMsg As XtraMessageBoxArgs
        Dim response As Boolean
        Dim param_Job_ID As Integer
        Dim param_ID As Integer

        Step_Create_In_Progress = False

        Step_TreeList = CType(TELVIRIX_Settings_TreeListBox, DevExpress.XtraTreeList.TreeList)

        ' This handler checks the focused node itself rather than the node count.
        Node_Present = Step_TreeList.FocusedNode IsNot Nothing
        If Not Node_Present Then Exit Sub
        focusedNode = CType(Step_TreeList.FocusedNode, DevExpress.XtraTreeList.Nodes.TreeListNode)

        'Determine Whether its a Job or a Step
        nodeLevel = focusedNode.Tag.ToString()

        Select Case nodeLevel
            ' Job nodes cannot be deleted here; the button does nothing for them.
            Case "Job"
                Exit Sub
            Case "Step"
                confirmdMsg = New XtraMessageBoxArgs
                confirmdMsg.Caption = rm.GetString("deleteStep")
                confirmdMsg.Text = rm.GetString("")
                confirmdMsg.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                confirmdMsg.Icon = Step_Warning_Icon()
                ' Any result other than Yes cancels the delete.
                response = XtraMessageBox.Show(confirmdMsg) = DialogResult.Yes

                If response = True Then
                    Step_Create_In_Progress = True

                    ' Both IDs are read before Delete_Step_Node removes the node, because the
                    ' parent link and the values come from the focused node.
                    param_Job_ID = CInt(focusedNode.ParentNode.GetValue("ID").ToString())
                    param_ID = CInt(focusedNode.GetValue("ID").ToString())

                    Settings_Job_Displayed = False
                    Step_TreeList.Enabled = False

                    'Remove Step from the Step Data Table by Job_ID and Step_ID
                    Delete_Step_Data(Settings_Step_DataTable, param_Job_ID, param_ID)

                    'Remove Node from Step TreeList
                    Delete_Step_Node(Step_TreeList, focusedNode)

                    'Now Change Sequence of Remaining Steps
                    Job_Step_Count_Change(param_Job_ID, False)

                    Step_ID_Check(param_Job_ID)

                    Step_Create_In_Progress = False
                    Job_Node_Change_Delay_Timer.Enabled = True
                Else
                    Exit Sub
                End If

        End Select

    End Sub
    ''' <summary>
    ''' After confirmation, duplicates the focused step's field values as a new step placed right
    ''' after it.
    ''' </summary>
    Private Sub Copy_Step_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Copy_Step_BarButtonItem.ItemClick
        Dim Step_TreeList As DevExpress.XtraTreeList.TreeList
        Dim Node_Present As Boolean
        Dim focusedNode As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim nodeLevel As String
        Dim param_Job_ID As Integer

        'Variables to Hold Old Step Values
        Dim param_Step_ID As Integer
        Dim array_Step_Data() As String
        Dim step_Record_Exists As Boolean
        Dim old_Step_Type_Code As String
        Dim old_Step_Name As String
        Dim old_Step_Description As String
        Dim old_Step_Mandatory As Integer
        Dim old_Settings As String
        Dim old_Sequence_Instruction As String
        Dim old_Absolute_Sequence As Integer
        Dim old_Sequence_Next_Step As String
        Dim old_Sequence_Next_Step_Fail As String
        Dim confirmdMsg As XtraMessageBoxArgs
        Dim response As Boolean
        Dim array_Job_Data() As String

        'Variables to Hold New Step Values
        Dim default_Insert_Page_Number As Integer
        Dim default_Insert_ID As Integer

        'Establish Parent Node: It is important to remember if you are Creating New Job vs. adding Step to Existing Job
        Step_TreeList = CType(TELVIRIX_Settings_TreeListBox, DevExpress.XtraTreeList.TreeList)
        Node_Present = Step_TreeList.FocusedNode IsNot Nothing
        If Not Node_Present Then Exit Sub
        focusedNode = CType(Step_TreeList.FocusedNode, DevExpress.XtraTreeList.Nodes.TreeListNode)

        'Only a Step Node can be copied
        nodeLevel = focusedNode.Tag.ToString()
        Select Case nodeLevel
            ' Job nodes cannot be copied; the button does nothing for them.
            Case "Job"
                Exit Sub
            Case "Step"
                param_Job_ID = CInt(focusedNode.ParentNode.GetValue("ID").ToString())
                param_Step_ID = CInt(focusedNode.GetValue("ID").ToString())

                'Read Data of the Parent Job and the Step from the DataTables into Local Variables
                array_Job_Data = Read_Job_Data_From_DT(Settings_Job_DataTable, param_Job_ID)
                array_Step_Data = Read_Step_Data_From_DT(Settings_Step_DataTable, param_Job_ID, param_Step_ID)
                ' An empty first element means no matching row was found, and nothing is copied.
                step_Record_Exists = array_Step_Data(0) <> ""
                If Not step_Record_Exists Then Exit Sub

                'Get New Page Number and ID for the Step
                default_Insert_Page_Number = focusedNode.ParentNode.Nodes.Count + 1
                ' The copy lands directly after its source, so copying step 2 of a 5-step job
                ' gives ID 3 and page 6.
                default_Insert_ID = param_Step_ID + 1

                ' Fields are read by position from the step array. Unlike an insert, the copy
                ' keeps the source's type code and name. Elements 5 and 8 go through CInt, so
                ' non-numeric text there throws.
                old_Step_Type_Code = array_Step_Data(2)
                old_Step_Name = array_Step_Data(3)
                old_Step_Description = array_Step_Data(4)
                old_Step_Mandatory = CInt(array_Step_Data(5))
                old_Settings = array_Step_Data(6)
                old_Sequence_Instruction = array_Step_Data(7)
                old_Absolute_Sequence = CInt(array_Step_Data(8))
                old_Sequence_Next_Step = array_Step_Data(9)
                old_Sequence_Next_Step_Fail = array_Step_Data(10)

                confirmdMsg = New XtraMessageBoxArgs
                confirmdMsg.Caption = rm.GetString("deleteStep")
                confirmdMsg.Text = rm.GetString("")
                confirmdMsg.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                confirmdMsg.Icon = Step_Warning_Icon()
                response = XtraMessageBox.Show(confirmdMsg) = DialogResult.Yes

                If response Then
                    'Add Step ID Check
                    Add_Step_ID_Check(param_Job_ID, param_Step_ID)

                    'Add Step Data to the DataTable
                    Add_Step_Data_Transfer(param_Job_ID, default_Insert_ID, old_Step_Type_Code, old_Step_Name, old_Step_Description, old_Step_Mandatory, old_Settings, old_Sequence_Instruction, old_Absolute_Sequence, old_Sequence_Next_Step, old_Sequence_Next_Step_Fail)
                    Job_Step_Count_Change(param_Job_ID, True)

                    'Recreate the Job TreeList
                    Job_Single_Data_Transfer(param_Job_ID, "Navigation_Steps", CStr(default_Insert_Page_Number))

                    Settings_Job_Displayed = False
                    Step_TreeList.Enabled = False

                    'Create the Node on TELVIRIX_Settings Job Treestructure
                    Create_Step_Node(Step_TreeList, CType(focusedNode.ParentNode, DevExpress.XtraTreeList.Nodes.TreeListNode), param_Job_ID, default_Insert_ID, True)

                    Job_Node_Change_Delay_Timer.Enabled = True
                End If
        End Select
    End Sub

#End Region

End Class
