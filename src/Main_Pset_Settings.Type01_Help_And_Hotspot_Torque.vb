' Handles edits on the type-01 parameter-set settings page: the help document and help video path
' editors, the display message, the multi-tool mode, and the hotspot editors for tool name,
' parameter set ID, extra tool settings and threshold, target and maximum torque. Leaving a simple
' control copies its value into a form-level field such as Pset_Help_Document or
' Pset_Multi_Device. Hotspot values belong to the focused node of Pset_Type01_Overview_TreeList.
' Each hotspot handler turns that node's position into a 1-based element index and sends it with
' Pset_ID, either to Hotspot_Single_Data_Transfer with a field code, or by writing one slot of the
' shared Hotspot_Properties array and then calling Hotspot_Properties_Transfer.
Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Gemeinsame Eigenschaften"
    Private Sub Pset_Type01_Help_Document_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type01_Help_Document_ButtonEdit.ButtonClick
        Dim GET_sender As DevExpress.XtraEditors.ButtonEdit = sender
        ' The button tag tells which editor button was pressed and is compared with resource
        ' strings, so every button needs a non-null Tag.
        Dim Button As String = e.Button.Tag.ToString()

        ' This branch lets the user pick a file and stores the path both in the editor text and in
        ' Pset_Help_Document; cancelling the dialog leaves both unchanged.
        If Button = My.Application.Resources.ab_ch3_aw3 Then
            Dim OK As Boolean = Pset_Help_Document_OpenFileDialog.ShowDialog() = DialogResult.OK

            If OK Then
                Dim Help_Document As String = Pset_Help_Document_OpenFileDialog.FileName

                Pset_Type01_Help_Document_ButtonEdit.Text = Help_Document
                Pset_Help_Document = Help_Document
            End If
        ElseIf Button = My.Application.Resources.ab_c59_hw3 Then
            ' The other button opens the path in the PDF viewer, unless the editor text equals the
            ' Variable resource, in which case a warning box with the localized texts Text136 and
            ' Text607 is shown instead.
            If GET_sender.Text <> My.Application.Resources.Variable Then
                Dim PDF_Viewer_Form As New Pdf_Viewer(GET_sender.Text)

                PDF_Viewer_Form.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                PDF_Viewer_Form.Dispose()
            Else
                Dim msgBoxArgs As New DevExpress.XtraEditors.XtraMessageBoxArgs
                msgBoxArgs.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                msgBoxArgs.Caption = rm.GetString("Text136")
                msgBoxArgs.Text = rm.GetString("Text607")
                msgBoxArgs.Buttons = {DialogResult.OK}

                DevExpress.XtraEditors.XtraMessageBox.Show(msgBoxArgs)
            End If
        End If
    End Sub

    Private Sub Pset_Type01_Help_Video_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type01_Help_Video_ButtonEdit.ButtonClick
        Dim GET_sender As DevExpress.XtraEditors.ButtonEdit = sender
        Dim Button As String = e.Button.Tag.ToString()

        ' This works like the help document handler, but uses the video file dialog and stores the
        ' chosen path in Pset_Help_Video.
        If Button = My.Application.Resources.ab_ch3_aw3 Then
            Dim OK As Boolean = Pset_Help_Video_OpenFileDialog.ShowDialog() = DialogResult.OK

            If OK Then
                Dim Help_Video As String = Pset_Help_Video_OpenFileDialog.FileName

                Pset_Type01_Help_Video_Main_ButtonEdit.Text = Help_Video
                Pset_Help_Video = Help_Video
            End If
        ElseIf Button = My.Application.Resources.ab_c59_hw3 Then
            ' The video viewer gets the sender's text as its source, using the same Variable check
            ' as the document viewer.
            If GET_sender.Text <> My.Application.Resources.Variable Then
                Dim Video_Viewer_Form As New Video_Viewer(GET_sender.Text)

                Video_Viewer_Form.ShowDialog()
            Else
                Dim msgBoxArgs As New DevExpress.XtraEditors.XtraMessageBoxArgs
                msgBoxArgs.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                msgBoxArgs.Caption = rm.GetString("Text136")
                msgBoxArgs.Text = rm.GetString("Text607")
                msgBoxArgs.Buttons = {DialogResult.OK}

                DevExpress.XtraEditors.XtraMessageBox.Show(msgBoxArgs)
            End If
        End If
    End Sub

    Private Sub Pset_Type01_Display_Message_MemoEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_Display_Message_MemoEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.MemoEdit = sender
        Dim Overview_TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList

        Dim Focused_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Overview_TreeList.FocusedNode

        ' The memo's EditValue is stored as it is, without conversion.
        Pset_Display_Message = GET_sender.EditValue
    End Sub

    Private Sub Pset_Type01_Multi_Tool_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_Multi_Tool_Mode_ComboBoxEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim Overview_TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList

        Dim Focused_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Overview_TreeList.FocusedNode

        ' The selected index is stored as text, so the second item becomes "1" and no selection
        ' becomes "-1".
        Pset_Multi_Device = GET_sender.SelectedIndex.ToString
    End Sub

    Private Sub Pset_Type01_Multi_Tool_Mode_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Pset_Type01_Multi_Tool_Mode_ComboBoxEdit.SelectedIndexChanged
        Dim GET_sender As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim Overview_TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList

        Dim Focused_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Overview_TreeList.FocusedNode

        Dim Index As Integer = GET_sender.SelectedIndex

        ' Index 1 or 2 enables the hotspot tool name box and index 0 disables it; any other index,
        ' such as -1, leaves it as it was.
        Select Case Index
            Case 1, 2
                Me.Hotspot_Tool_Name_ComboBoxEdit.Enabled() = True
            Case 0
                Me.Hotspot_Tool_Name_ComboBoxEdit.Enabled() = False
        End Select
    End Sub

    Private Sub Hotspot_Tool_Name_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Tool_Name_ComboBoxEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim Hotspot_TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Focused_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Hotspot_TreeList.FocusedNode
        ' GetNodeIndex gives the node's position within its parent's nodes, so adding 1 makes the
        ' index 1-based: the first node gives 0 + 1 = 1.
        Dim Element_Index As Integer = Hotspot_TreeList.GetNodeIndex(Focused_Node) + 1

        ' Field code 2 sends the tool name text for the focused element only, without touching
        ' Hotspot_Properties.
        Hotspot_Single_Data_Transfer(Pset_ID, Element_Index, 2, GET_sender.Text)
    End Sub

    Private Sub Hotspot_Pset_ID_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Pset_ID_SpinEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.SpinEdit = sender
        Dim Overview_TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Focused_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Overview_TreeList.FocusedNode
        Dim Element_Index As Integer = Overview_TreeList.GetNodeIndex(Focused_Node) + 1

        ' Field code 4 sends the spin value as text, so a value of 5 is sent as "5".
        Hotspot_Single_Data_Transfer(Pset_ID, Element_Index, 4, GET_sender.Value.ToString)
    End Sub

    Private Sub Hotspot_Pset_ID_SpinEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Hotspot_Pset_ID_SpinEdit.ButtonClick
        ' The tag must convert to an integer. Only button 2 does anything; buttons 1 and 3 and any
        ' other tag end the handler with no change.
        Dim Button_No As Integer = CInt(e.Button.Tag)

        Select Case Button_No
            Case 1
            Case 2
                Dim GET_Sender As DevExpress.XtraEditors.SpinEdit = sender
                Dim Overview_TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
                Dim Focused_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Overview_TreeList.FocusedNode
                Dim Element_Index As Integer = Overview_TreeList.GetNodeIndex(Focused_Node) + 1

                ' The dialog starts from the current extra tool settings. Its Tool_Settings are
                ' read back after it closes and before it is disposed, because they can't be read
                ' once the form is gone.
                Dim Settings_Form As New Additional_Pset_Tool_Settings(Hotspot_Additional_Pset_Tool_Settings)

                Settings_Form.ShowDialog()

                Hotspot_Additional_Pset_Tool_Settings = Settings_Form.Tool_Settings
                Settings_Form.Dispose()

                ' Slot 11 holds the extra tool settings. The whole array is then sent for the
                ' focused element, so the other slots must already hold that element's values.
                Hotspot_Properties(11) = Hotspot_Additional_Pset_Tool_Settings

                Hotspot_Properties_Transfer(Pset_ID, Element_Index)
            Case 3
            Case Else
                GoTo Finish
        End Select

Finish:
    End Sub

    Private Sub Hotspot_Pset_ID_SpinEdit_DoubleClick(sender As Object, e As EventArgs) Handles Hotspot_Pset_ID_SpinEdit.DoubleClick
    End Sub

    Private Sub Hotspot_Threshold_Torque_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Threshold_Torque_SpinEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.SpinEdit = sender
        Dim Overview_TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Focused_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Overview_TreeList.FocusedNode
        Dim Element_Index As Integer = Overview_TreeList.GetNodeIndex(Focused_Node) + 1

        ' Slot 0 holds the threshold torque as text. It is written before the transfer so that the
        ' sent array includes the new value.
        Hotspot_Properties(0) = GET_sender.Value.ToString

        Hotspot_Properties_Transfer(Pset_ID, Element_Index)
    End Sub

    Private Sub Hotspot_Torque_Control_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Torque_Control_ComboBoxEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim Overview_TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Focused_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Overview_TreeList.FocusedNode
        Dim Element_Index As Integer = Overview_TreeList.GetNodeIndex(Focused_Node) + 1

        ' Slot 1 holds the torque control mode as its selected index in text form, for example "0"
        ' for the first item.
        Hotspot_Properties(1) = GET_sender.SelectedIndex.ToString

        Hotspot_Properties_Transfer(Pset_ID, Element_Index)
    End Sub

    Private Sub Hotspot_Target_Torque_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Target_Torque_SpinEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.SpinEdit = sender
        Dim Overview_TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Focused_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Overview_TreeList.FocusedNode
        Dim Element_Index As Integer = Overview_TreeList.GetNodeIndex(Focused_Node) + 1

        ' Slot 2 holds the target torque, written before the array is sent for the focused
        ' element.
        Hotspot_Properties(2) = GET_sender.Value.ToString

        Hotspot_Properties_Transfer(Pset_ID, Element_Index)
    End Sub

    Private Sub Hotspot_Max_Torque_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Max_Torque_SpinEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.SpinEdit = sender
        Dim Overview_TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Focused_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Overview_TreeList.FocusedNode
        Dim Element_Index As Integer = Overview_TreeList.GetNodeIndex(Focused_Node) + 1

        ' Slot 3 holds the maximum torque. As with the other torque fields, only this slot changes
        ' before the whole array is transferred.
        Hotspot_Properties(3) = GET_sender.Value.ToString

        Hotspot_Properties_Transfer(Pset_ID, Element_Index)
    End Sub
#End Region

End Class
