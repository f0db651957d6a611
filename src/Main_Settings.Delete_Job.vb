' Handles the settings form's delete-job toolbar button. After a Yes/No confirmation, it removes
' the job that owns the focused tree node, whether that node is the job itself or one of its
' steps. The job's step count is read first. Then the job row, the job's tree node and each
' numbered step row are deleted in that order. Afterwards focus moves to the first remaining job;
' if none remain, the job editors and their matching Settings_Job_* fields are reset to new-job
' defaults, and the detail frame's page is chosen by whether any jobs are left.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Resources
Imports Task = System.Threading.Tasks.Task
Imports System.IO.Ports
Imports System.Threading
Imports Sygole.HFReader.MedusiaDevices.Variables
Imports System.Text
Imports DevExpress.XtraPdfViewer
Imports System.Data.SqlClient


Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm


    Private Sub Delete_Job_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Delete_Job_BarButtonItem.ItemClick
        Dim Job_TreeList As DevExpress.XtraTreeList.TreeList = Me.TreeList1
        Dim Job_Node_Selected As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim Node_Selected_String As String

        ' With no focused node the click does nothing at all.
        If Job_TreeList.FocusedNode IsNot Nothing Then
            Job_Node_Selected = Job_TreeList.FocusedNode
            ' The focused node must carry a Tag. Only the tags "Job" and "Step" lead to
            ' a deletion; any other tag leaves everything as it is.
            Node_Selected_String = Job_Node_Selected.Tag.ToString()
            ' A "Job" tag means the focused node is the job itself, so it is the node removed.
            If Node_Selected_String = "Job" Then
                Dim args As New DevExpress.XtraEditors.XtraMessageBoxArgs
                Dim result As DialogResult

                ' Caption and text are looked up in the resource manager rm by key, so they follow
                ' the current language; both branches use the same keys.
                args.Caption = rm.GetString("Delete_Job")
                args.Text = rm.GetString("Sure_to_delete_job")
                args.Buttons = {System.Windows.Forms.DialogResult.Yes, System.Windows.Forms.DialogResult.No}
                ' The dialog icon is made from a handle taken from the question bitmap resource.
                args.Icon = Icon.FromHandle(My.Resources.question.GetHicon())
                result = DevExpress.XtraEditors.XtraMessageBox.Show(args)
                If result = System.Windows.Forms.DialogResult.Yes Then
                    Dim Job_Selected As Integer
                    Dim Step_Length As Integer
                    Dim Jobs_Found As Boolean

                    ' The job's ID cell is turned into text and then into an Integer, so it must
                    ' hold a whole number.
                    Job_Selected = CInt(Job_Node_Selected.GetValue("UniqueIdentifier").ToString())
                    ' The step count is taken before any step row is deleted, so the loop below
                    ' knows how many numbered steps the job had.
                    Step_Length = Read_Step_Data_Length(Settings_Step_DataTable, Job_Selected)
                    Delete_Job_Data(Settings_Job_DataTable, Job_Selected)
                    ' The job is marked as no longer displayed and the tree is disabled before its
                    ' node is removed; nothing in this handler enables the tree again.
                    Settings_Job_Displayed = False
                    Job_TreeList.Enabled = False
                    Delete_Job_Node(Job_TreeList, Job_Node_Selected)
                    ' Steps are numbered from 1. A count of 3 gives calls for steps 1, 2 and 3,
                    ' and a count of 0 skips the loop.
                    For A = 0 To Step_Length - 1
                        Delete_Step_Data(Settings_Step_DataTable, Job_Selected, A + 1)
                    Next A

                    ' This counts only the root-level job nodes that remain after the removal.
                    Jobs_Found = Job_TreeList.Nodes.Count > 0
                    If Jobs_Found Then
                        ' The first remaining job becomes the focused node.
                        Job_TreeList.FocusedNode = Job_TreeList.Nodes(0)
                    Else
                        ' With no jobs left, the name becomes the localized "New_Job" text
                        ' followed by "1", and each editor below is set back to its first entry or
                        ' empty value.
                        Job_Name_TextEdit.Text = rm.GetString("New_Job") & "1"
                        Job_Description_MemoEdit.Text = ""
                        Job_Data_Reserve_SpinEdit.Value = 0D
                        Job_Cycle_Mode_ComboBoxEdit.SelectedIndex = 0
                        Job_Barcode_Scan_Count_SpinEdit.Value = 1D
                        Settings_Job_Barcode_Scan_Count = "1"
                        Job_Identification_Code_ComboBoxEdit.SelectedIndex = 0
                        Job_Identification_Code_Store_ComboBoxEdit.SelectedIndex = 0
                        Settings_Job_Identification_Code = "0"
                        Settings_Job_Identification_Code_Store = "0"
                        ' The loop runs once per barcode slot, as counted by the
                        ' Settings_Job_Barcode_Selection array, so both editor arrays need at
                        ' least that many entries. For each slot, the selection goes to index 0,
                        ' and the store editor and its text go to the slot's one-based number.
                        ' Slot 0 gets index 1 and "1", and slot 2 gets index 3 and "3".
                        For B = 0 To Settings_Job_Barcode_Selection.Length - 1
                            Job_Barcode_Selection_ComboBoxEdit(B).SelectedIndex = 0
                            Job_Barcode_Selection_Store_ComboBoxEdit(B).SelectedIndex = B + 1
                            Settings_Job_Barcode_Selection(B) = "0"
                            Settings_Job_Barcode_Selection_Store(B) = (B + 1).ToString()
                            Settings_Job_Barcode_Selection_Desc(B) = ""
                        Next B
                        Job_Type_ComboBoxEdit.SelectedIndex = 0
                        Settings_Job_End_Barcode = ""
                        Job_End_Barcode_TextEdit.Text = "0"
                        Job_Signal_Settings_ComboBoxEdit.SelectedIndex = 0
                        Settings_Job_Signal_Settings_Properties = "0"
                        Settings_Job_Initial_Video = ""
                        Settings_Job_OK_Picture = ""
                        Settings_Job_NG_Picture = ""
                        Job_External_Abort_ComboBoxEdit.SelectedIndex = 0
                        Settings_Job_External_Abort_Properties = ""
                        Settings_Job_Data_Reserve = 0
                        Job_Excel_Output_ComboBoxEdit.SelectedIndex = 0
                        Settings_Job_Excel_Output_Path = ""
                    End If
                    ' Save is enabled whether jobs remain or not.
                    Save_BarButtonItem.Enabled = True

                    ' Page 0 is shown while jobs remain and page 2 once the tree is empty.
                    Jobs_Found = Job_TreeList.Nodes.Count > 0
                    If Jobs_Found Then
                        Job_Detail_NavigationFrame.SelectedPageIndex = 0
                    Else
                        Job_Detail_NavigationFrame.SelectedPageIndex = 2
                    End If
                End If
            ElseIf Node_Selected_String = "Step" Then
                Dim args As New DevExpress.XtraEditors.XtraMessageBoxArgs
                Dim result As DialogResult

                args.Caption = rm.GetString("Delete_Job")
                args.Text = rm.GetString("Sure_to_delete_job")
                args.Buttons = {System.Windows.Forms.DialogResult.Yes, System.Windows.Forms.DialogResult.No}
                args.Icon = Icon.FromHandle(My.Resources.question.GetHicon())
                result = DevExpress.XtraEditors.XtraMessageBox.Show(args)
                If result = System.Windows.Forms.DialogResult.Yes Then
                    Dim Job_Selected As Integer
                    Dim Step_Length As Integer
                    Dim Jobs_Found As Boolean

                    ' The job ID comes from the step's parent node, so a step node must sit
                    ' directly under its job node.
                    Job_Selected = CInt(Job_Node_Selected.ParentNode.GetValue("UniqueIdentifier").ToString())
                    Step_Length = Read_Step_Data_Length(Settings_Step_DataTable, Job_Selected)
                    Delete_Job_Data(Settings_Job_DataTable, Job_Selected)
                    Settings_Job_Displayed = False
                    Job_TreeList.Enabled = False
                    ' The parent job node is removed, not the focused step node.
                    Delete_Job_Node(Job_TreeList, Job_Node_Selected.ParentNode)
                    ' As in the job branch, step rows 1 through the count read above are deleted
                    ' for the owning job.
                    For A = 0 To Step_Length - 1
                        Delete_Step_Data(Settings_Step_DataTable, Job_Selected, A + 1)
                    Next A

                    ' From here on, the steps match the job branch: focus moves to the first
                    ' remaining job, or the editors are reset to the same defaults.
                    Jobs_Found = Job_TreeList.Nodes.Count > 0
                    If Jobs_Found Then
                        Job_TreeList.FocusedNode = Job_TreeList.Nodes(0)
                    Else
                        Job_Name_TextEdit.Text = rm.GetString("New_Job") & "1"
                        Job_Description_MemoEdit.Text = ""
                        Job_Data_Reserve_SpinEdit.Value = 0D
                        Job_Cycle_Mode_ComboBoxEdit.SelectedIndex = 0
                        Job_Barcode_Scan_Count_SpinEdit.Value = 1D
                        Settings_Job_Barcode_Scan_Count = "1"
                        Job_Identification_Code_ComboBoxEdit.SelectedIndex = 0
                        Job_Identification_Code_Store_ComboBoxEdit.SelectedIndex = 0
                        Settings_Job_Identification_Code = "0"
                        Settings_Job_Identification_Code_Store = "0"
                        ' Same slot reset as in the job branch: slot B gets store index B + 1 and
                        ' the text of that number.
                        For B = 0 To Settings_Job_Barcode_Selection.Length - 1
                            Job_Barcode_Selection_ComboBoxEdit(B).SelectedIndex = 0
                            Job_Barcode_Selection_Store_ComboBoxEdit(B).SelectedIndex = B + 1
                            Settings_Job_Barcode_Selection(B) = "0"
                            Settings_Job_Barcode_Selection_Store(B) = (B + 1).ToString()
                            Settings_Job_Barcode_Selection_Desc(B) = ""
                        Next B
                        Job_Type_ComboBoxEdit.SelectedIndex = 0
                        Settings_Job_End_Barcode = ""
                        Job_End_Barcode_TextEdit.Text = "0"
                        Job_Signal_Settings_ComboBoxEdit.SelectedIndex = 0
                        Settings_Job_Signal_Settings_Properties = "0"
                        Settings_Job_Initial_Video = ""
                        Settings_Job_OK_Picture = ""
                        Settings_Job_NG_Picture = ""
                        Job_External_Abort_ComboBoxEdit.SelectedIndex = 0
                        Settings_Job_External_Abort_Properties = ""
                        Settings_Job_Data_Reserve = 0
                        Job_Excel_Output_ComboBoxEdit.SelectedIndex = 0
                        Settings_Job_Excel_Output_Path = ""
                    End If
                    Save_BarButtonItem.Enabled = True

                    ' The page choice is the same as for a deleted job node: 0 with jobs left, 2
                    ' with none.
                    Jobs_Found = Job_TreeList.Nodes.Count > 0
                    If Jobs_Found Then
                        Job_Detail_NavigationFrame.SelectedPageIndex = 0
                    Else
                        Job_Detail_NavigationFrame.SelectedPageIndex = 2
                    End If
                End If

            End If


        End If

    End Sub

End Class
