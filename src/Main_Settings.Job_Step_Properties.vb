' Event handlers on the settings form that write job and step properties back as soon as the user
' changes them. Each handler reads the focused node of the job overview tree and checks its Tag
' for "Job" or "Step". It takes the node's ID column as the key, and for a step also the parent
' node's ID. It then passes one field name and one value to Job_Single_Data_Transfer or
' Step_Single_Data_Transfer. Values set in dialogs are kept in the form's Settings_Job_* fields,
' and the save reads them from there. The external abort properties reach storage only when the
' combo box is left, not when their dialog closes.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports DevExpress.CodeParser
Imports DevExpress.Charts.Model
Imports DevExpress.Compression.Zip
Imports DevExpress.Data
Imports DevExpress.Images
Imports DevExpress.Utils.AccessibleNameHelper
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList.Nodes
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Runtime.InteropServices.Runtime
Imports System.Windows.Forms

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm


#Region "Job Properties"

    ''' <summary>
    ''' Seeds the dialog with the current fields and copies all four values back after it closes,
    ''' whatever ShowDialog returned. The fields are then saved to the focused job. If no job node
    ''' is focused, the fields still change but nothing is saved.
    ''' </summary>
    Private Sub Job_Picture_Settings_SimpleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Job_Picture_Settings_SimpleButton.Click

        Dim Dialog As New Job_Picture_Settings(Settings_Job_Initial_Video, Settings_Job_OK_Picture, Settings_Job_NG_Picture, Settings_Job_Data_Reserve)
        Dialog.ShowDialog()

        Settings_Job_Initial_Video = Dialog.Job_Initial_Video
        Settings_Job_OK_Picture = Dialog.Job_OK_Picture
        Settings_Job_NG_Picture = Dialog.Job_NG_Picture
        Settings_Job_Data_Reserve = Dialog.Job_Data_Reserve

        Dim TreelistX As DevExpress.XtraTreeList.TreeList = Me.Job_Overview_TreeList
        Dim Focused_Job_ID_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = TreelistX.FocusedNode
        Dim Related As Boolean = Focused_Job_ID_Node IsNot Nothing

        If Related = True Then

            ' The Tag string decides which kind of record the node is. Any tag other than "Job"
            ' leaves the change unsaved.
            Dim Focus As String = Focused_Job_ID_Node.Tag.ToString
            If Focus = "Job" Then

                ' The node's ID column text is converted to Integer implicitly, so a non-numeric ID
                ' throws here.
                Dim Job_ID As Integer = Focused_Job_ID_Node.GetValue(Column_ID).ToString

                Job_Single_Data_Transfer(Job_ID, "Job_Initial_Video", Settings_Job_Initial_Video)
                Job_Single_Data_Transfer(Job_ID, "Job_OK_Picture", Settings_Job_OK_Picture)
                Job_Single_Data_Transfer(Job_ID, "Job_NG_Picture", Settings_Job_NG_Picture)
                ' Job_Data_Reserve is the only value passed through ToString, so the transfer
                ' receives it as text like the other three.
                Job_Single_Data_Transfer(Job_ID, "Job_Data_Reserve", Settings_Job_Data_Reserve.ToString)

            End If

        End If

        ' Disposing only after the saves is fine, because the dialog's values were already copied
        ' into the fields.
        Dialog.Dispose()

    End Sub
    ''' <summary>
    ''' The index and the properties are saved together on Leave. Changing the index without opening
    ''' the dialog saves the new index with whatever properties the field already held.
    ''' </summary>
    Private Sub Job_External_Abort_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Job_External_Abort_ComboBoxEdit.Leave

        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender

        Dim TreelistX As DevExpress.XtraTreeList.TreeList = Me.Job_Overview_TreeList
        Dim Focused_Job_ID_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = TreelistX.FocusedNode
        Dim Related As Boolean = Focused_Job_ID_Node IsNot Nothing

        If Related = True Then

            Dim Focus As String = Focused_Job_ID_Node.Tag.ToString
            If Focus = "Job" Then

                Dim Job_ID As Integer = Focused_Job_ID_Node.GetValue(Column_ID).ToString

                ' The stored value is the selected index, a comma, then the last abort properties
                ' from the dialog, as the display and the runtime split it. For example, index 3
                ' with properties "A" is saved as "3,A".
                Job_Single_Data_Transfer(Job_ID, "Job_External_Abort_Properties", ComboBoxEdit.SelectedIndex.ToString + "," + Settings_Job_External_Abort_Properties)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Job_ID here holds the selected combo index, not a job ID. Only indices 2 to 5 open a
    ''' properties dialog; for any other index the button does nothing and the stored properties
    ''' stay unchanged.
    ''' </summary>
    Private Sub Job_External_Abort_ComboBoxEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Job_External_Abort_ComboBoxEdit.ButtonClick

        Dim Job_ID As Integer = Job_External_Abort_ComboBoxEdit.SelectedIndex
        Select Case Job_ID
            Case 2, 3, 4, 5

            Case Else
                Exit Sub

        End Select

        Dim Dialog As Job_External_Abort_Settings = New Job_External_Abort_Settings(Job_External_Abort_ComboBoxEdit.SelectedIndex, Settings_Job_External_Abort_Properties)
        Dialog.ShowDialog()

        ' This only updates the field. It is written to the job when the combo box is left.
        Settings_Job_External_Abort_Properties = Dialog.Job_Abort_Properties

        Dialog.Dispose() ' Explicitly invoke Dispose

    End Sub


#End Region


#Region "Step Properties"


    Private Sub Step_Name_TextEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Step_Name_TextEdit.Leave

        Dim TextEdit As DevExpress.XtraEditors.TextEdit = sender

        Dim TreelistX As DevExpress.XtraTreeList.TreeList = Me.Job_Overview_TreeList
        Dim Focused_Job_ID_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = TreelistX.FocusedNode
        Dim Related As Boolean = Focused_Job_ID_Node IsNot Nothing

        If Related = True Then

            Dim Focus As String = Focused_Job_ID_Node.Tag.ToString
            If Focus = "Step" Then

                ' The step's parent node supplies Firmware_ID, so a step node needs a parent whose
                ' ID column parses as an integer, or CInt throws.
                Dim Firmware_ID As Integer = CInt(Focused_Job_ID_Node.ParentNode.GetValue(Column_ID).ToString)
                Dim Step_ID As Integer = CInt(Focused_Job_ID_Node.GetValue(Column_ID).ToString)

                ' The saved name is only trimmed. The tree caption below goes through
                ' TELVIRIX_Char_Remover instead.
                Step_Single_Data_Transfer(Firmware_ID, Step_ID, "Step_Name", TextEdit.Text.Trim)

                ' Updating the Description cell makes the tree show the new name at once without
                ' reloading.
                Focused_Job_ID_Node.SetValue("Description", TELVIRIX_Char_Remover(TextEdit.Text))

            End If

        End If

    End Sub
    Private Sub Step_Screen_Message_MemoEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Step_Screen_Message_MemoEdit.Leave

        Dim MemoEdit As DevExpress.XtraEditors.MemoEdit = sender

        Dim TreelistX As DevExpress.XtraTreeList.TreeList = Me.Job_Overview_TreeList
        Dim Focused_Job_ID_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = TreelistX.FocusedNode
        Dim Related As Boolean = Focused_Job_ID_Node IsNot Nothing

        If Related = True Then

            Dim Focus As String = Focused_Job_ID_Node.Tag.ToString
            If Focus = "Step" Then

                Dim Firmware_ID As Integer = CInt(Focused_Job_ID_Node.ParentNode.GetValue(Column_ID).ToString)
                Dim Step_ID As Integer = CInt(Focused_Job_ID_Node.GetValue(Column_ID).ToString)

                ' The message is saved after TELVIRIX_Char_Remover without trimming, and the tree
                ' is left unchanged.
                Step_Single_Data_Transfer(Firmware_ID, Step_ID, "Step_Screen_Message", TELVIRIX_Char_Remover(MemoEdit.Text))

            End If

        End If

    End Sub


#End Region


End Class
