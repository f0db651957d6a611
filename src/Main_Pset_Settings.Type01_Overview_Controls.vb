' Keeps the Type01 overview panel of the Pset settings form in step with form-level state, mostly
' in Leave handlers that run when an editor loses focus. The hotspot count spin edit compares its
' value with the number of hotspot rows stored for Pset_ID in Hotspot_DataTable, then adds or
' deletes rows and their tree nodes so both match. It then disables the overview tree and starts
' Pset_Node_Change_Delay_Timer. The other handlers copy one editor value each into slots 0 to 6 of
' Pset_Properties_Array, or into the help and background fields.
Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Pset Type01 Overview Controls "

    Private Sub Pset_Type01_Hotspot_Count_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_Hotspot_Count_SpinEdit.Leave
        ' The flag is cleared on entry and is raised only inside the add loop below, so it is true
        ' only while new hotspot rows are being created.
        Hotspot_Create_In_Progress = False

        Dim Spin As DevExpress.XtraEditors.SpinEdit = sender
        Dim PsetType01_TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList
        ' Nothing is added or removed unless the overview tree has a focused node.
        Dim PsetType01_Node_Exists As Boolean = PsetType01_TreeList.FocusedNode IsNot Nothing

        If PsetType01_Node_Exists Then

            Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode = PsetType01_TreeList.FocusedNode

            ' This stored hotspot count for the Pset decides the branch: a larger spin value adds
            ' rows, a smaller one deletes them, and an equal one changes only Pset_Hotspot_Count.
            Dim Hotspot_Length As Integer = Read_Hotspot_Data_Length(Hotspot_DataTable, Pset_ID)

            ' This is set on every leave with a focused node, even when no rows change. CInt
            ' rounds the decimal spin value.
            Pset_Hotspot_Count = CInt(Spin.Value)

            If Spin.Value > Hotspot_Length Then
                ' The tree is disabled before any row or node changes and stays disabled when this
                ' handler returns. Pset_Displayed is set to False.
                Pset_Displayed = False
                Pset_Type01_Overview_TreeList.Enabled = False

                'Create Hotspot Data
                For Decimal_Change As Decimal = Hotspot_Length To Spin.Value - 1
                    Hotspot_Create_In_Progress = True

                    ' IDs are 1-based and follow the existing ones. For example, with 2 stored
                    ' hotspots and a spin value of 5, Decimal_Change runs over 2, 3 and 4, which
                    ' creates IDs 3, 4 and 5.
                    Dim Current_Hotspot_ID As Integer = CInt(Decimal_Change + 1)
                    Dim New_Hotspot_Name As String = ""
                    Dim Current_Hotspot_Name As String = ""
                    Dim Current_Hotspot_Type As Integer = 0
                    ' Only hotspot ID 1 gets type 1, and every later ID gets type 0. So type 1 is
                    ' set only when the Pset had no hotspots before.
                    If Current_Hotspot_ID > 1 Then
                        Current_Hotspot_Type = 0
                    Else
                        Current_Hotspot_Type = 1
                    End If

                    Dim Current_Hotspot_Line1_Part01 As String = ""
                    Dim Current_Hotspot_Line1_Part02 As String = ""
                    Dim Current_Hotspot_Line1_Part03 As String = ""
                    Dim Current_Hotspot_Line1_Part04 As String = ""
                    Dim Current_Hotspot_Line1_Part05 As String = ""
                    Dim Current_Hotspot_Line1_Part06 As String = ""
                    Dim Current_Hotspot_Line1_Part07 As String = ""
                    Dim Current_Hotspot_Line1_Part08 As String = ""
                    Dim Current_Hotspot_Line1_Part09 As String = ""
                    Dim Current_Hotspot_Line1_Part10 As String = ""
                    Dim Current_Hotspot_Line1_Part11 As String = ""
                    Dim Current_Hotspot_Line1_Part12 As String = ""
                    ' Line1 is joined from twelve parts that are all empty here, so a new hotspot
                    ' starts with an empty first line, like Line2 to Line5.
                    Dim Current_Hotspot_Line1 As String = Current_Hotspot_Line1_Part01 & "" & Current_Hotspot_Line1_Part02 & "" &
                                                          Current_Hotspot_Line1_Part03 & "" & Current_Hotspot_Line1_Part04 & "" &
                                                          Current_Hotspot_Line1_Part05 & "" & Current_Hotspot_Line1_Part06 & "" &
                                                          Current_Hotspot_Line1_Part07 & "" & Current_Hotspot_Line1_Part08 & "" &
                                                          Current_Hotspot_Line1_Part09 & "" & Current_Hotspot_Line1_Part10 & "" &
                                                          Current_Hotspot_Line1_Part11 & "" & Current_Hotspot_Line1_Part12
                    Dim Current_Hotspot_Line2 As String = ""
                    Dim Current_Hotspot_Line3 As String = ""
                    Dim Current_Hotspot_Line4 As String = ""
                    Dim Current_Hotspot_Line5 As String = ""
                    Dim Current_Hotspot_Action As String = ""
                    Dim Current_User_Hotspot_ID As Integer = 0
                    ' New hotspots start with the "No Data Transfer" Excel control text and zero
                    ' search start, search end and timer values.
                    Dim Current_Hotspot_Excel_Control As String = "No Data Transfer"
                    Dim Current_Hotspot_Search_Start As Integer = 0
                    Dim Current_Hotspot_Search_End As Integer = 0
                    Dim Current_Hotspot_Data_Transfer As String = ""
                    Dim Current_Hotspot_Timer As Integer = 0
                    Dim Current_Hotspot_Menu_Select As String = ""
                    Dim Current_Hotspot_Menu_Option As String = ""

                    ' All arguments are positional, so their order must follow the parameter list
                    ' of Add_Hotspot_Data_Transfer. The row is added before its node is created in
                    ' the same pass.
                    Add_Hotspot_Data_Transfer(Pset_ID,
                                            Current_Hotspot_ID,
                                            New_Hotspot_Name,
                                            Current_Hotspot_Name,
                                            Current_Hotspot_Type,
                                            Current_Hotspot_Line1,
                                            Current_Hotspot_Line2,
                                            Current_Hotspot_Line3,
                                            Current_Hotspot_Line4,
                                            Current_Hotspot_Line5,
                                            Current_Hotspot_Action,
                                            Current_User_Hotspot_ID,
                                            Current_Hotspot_Excel_Control,
                                            Current_Hotspot_Search_Start,
                                            Current_Hotspot_Search_End,
                                            Current_Hotspot_Data_Transfer,
                                            Current_Hotspot_Timer,
                                            Current_Hotspot_Menu_Select,
                                            Current_Hotspot_Menu_Option)

                    ' One node is created for each new ID, so the tree gains as many hotspot nodes
                    ' as the data table gains rows.
                    Create_Hotspot_Node(PsetType01_TreeList, Pset_ID, Current_Hotspot_ID)
                Next

                ' Focus returns to the first root node after the loop. This needs the tree to have
                ' at least one root node.
                Pset_Type01_Overview_TreeList.FocusedNode = Pset_Type01_Overview_TreeList.Nodes(0)
                ' The flag is lowered only after every new row and node exists, and before the
                ' delay timer is started.
                Hotspot_Create_In_Progress = False
                ' The timer is started after the add loop finishes, so it is not enabled during
                ' node creation.
                Pset_Node_Change_Delay_Timer.Enabled = True
            End If

            ' Deletion removes IDs from the spin value plus 1 up to the stored count. For example,
            ' with 5 stored hotspots and a spin value of 2, Delete_Change runs over 2, 3 and 4,
            ' which deletes IDs 3, 4 and 5.
            If Spin.Value < Hotspot_Length Then
                Pset_Displayed = False
                Pset_Type01_Overview_TreeList.Enabled = False

                'Delete Nodes
                For Delete_Change As Decimal = Spin.Value To Hotspot_Length - 1
                    Dim Delete_Hotspot_ID As Integer = CInt(Delete_Change + 1)
                    Delete_Hotspot_Data(Hotspot_DataTable, Pset_ID, Delete_Hotspot_ID)
                    ' Data rows are deleted in ascending ID order. Each pass removes the last
                    ' child of the first root node, so the node count under that root drops by one
                    ' for each deleted ID.
                    Delete_Hotspot_Node(PsetType01_TreeList, PsetType01_TreeList.Nodes(0).LastNode)
                Next

                ' Unlike the add branch, this branch does not move focus back to the first node
                ' and does not raise Hotspot_Create_In_Progress.
                Pset_Node_Change_Delay_Timer.Enabled = True 'Enable Node Change Delay Timer
            End If

        End If
    End Sub

    Private Sub Pset_Type01_NG_Count_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_NG_Count_SpinEdit.Leave
        Dim Spin As DevExpress.XtraEditors.SpinEdit = sender
        Dim PsetType01_TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList

        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode = PsetType01_TreeList.FocusedNode

        ' Slot 0 holds the NG count as the decimal spin value converted to a string.
        Pset_Properties_Array(0) = Spin.Value.ToString
    End Sub

    Private Sub Pset_Type01_NG_Action_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_NG_Action_ComboBoxEdit.Leave
        Dim Combo As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim PsetType01_TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList

        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode = PsetType01_TreeList.FocusedNode

        ' Slot 1 holds the selected index as a string, not the item text. It is -1 when no item is
        ' selected.
        Pset_Properties_Array(1) = (Combo.SelectedIndex).ToString
    End Sub

    Private Sub Pset_Type01_Position_Control_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_Position_Control_ComboBoxEdit.Leave
        Dim Combo As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim PsetType01_TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList

        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode = PsetType01_TreeList.FocusedNode

        ' Slot 2 holds the combo text instead of an index. Code that reads the array must treat
        ' this slot differently from slots 1 and 3.
        Pset_Properties_Array(2) = Combo.Text
    End Sub

    Private Sub Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit.Leave
        Dim Combo As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim PsetType01_TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList

        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode = PsetType01_TreeList.FocusedNode

        ' Slot 3 holds the selected index as a string.
        Pset_Properties_Array(3) = Combo.SelectedIndex.ToString
    End Sub

    ''' <summary>
    ''' The handler is attached to the popup's BeforePopup event, but its body is empty and it does
    ''' not cancel the popup.
    ''' </summary>
    Private Sub ASD_Selection_PopupControlContainer_BeforePopup(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ASD_Selection_PopupControlContainer.BeforePopup
    End Sub

    Private Sub ASD_Selection_PopupControlContainer_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ASD_Selection_PopupControlContainer.CloseUp
        ' When the popup closes, its text edit is copied into the panel field.
        Pset_Type01_ASD_Selection_TextEdit.Text = ASD_Selection_TextEdit.Text
        ' EditValue is set to the same text so the edit value matches what is displayed.
        Pset_Type01_ASD_Selection_TextEdit.EditValue = Pset_Type01_ASD_Selection_TextEdit.Text
    End Sub

    Private Sub ASD_Module_Selection_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles ASD_Module_Selection_ComboBoxEdit.Leave
        Dim Combo As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim PsetType01_TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList

        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode = PsetType01_TreeList.FocusedNode

        ' Slot 4 holds the module combo text, like slot 2.
        Pset_Properties_Array(4) = Combo.Text
    End Sub

    Private Sub ASD_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles ASD_Mode_ComboBoxEdit.Leave
        Dim Combo As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim PsetType01_TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList

        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode = PsetType01_TreeList.FocusedNode

        ' Slot 5 holds the selected mode index as a string.
        Pset_Properties_Array(5) = (Combo.SelectedIndex).ToString
    End Sub

    Private Sub ASD_Channel_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles ASD_Channel_ComboBoxEdit.Leave
        Dim Combo As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim PsetType01_TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList

        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode = PsetType01_TreeList.FocusedNode

        ' Slot 6 holds the selected channel index as a string.
        Pset_Properties_Array(6) = (Combo.SelectedIndex).ToString
    End Sub

    Private Sub Pset_Type01_Screen_Background_Image_Transfer(Image_Name As String)
        ' This setter and the width and height setters below store their argument directly in form
        ' fields, without any checks.
        Pset_Screen_Background_Image = Image_Name
    End Sub

    Private Sub Pset_Type01_Screen_Background_Width_Transfer(Width As Integer)
        Pset_Screen_Background_Width = Width
    End Sub

    Private Sub Pset_Type01_Screen_Background_Height_Transfer(Height As Integer)
        Pset_Screen_Background_Height = Height
    End Sub

    Private Sub Pset_Type01_Help_Document_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_Help_Document_ButtonEdit.Leave
        Dim Button As DevExpress.XtraEditors.ButtonEdit = sender

        ' The help document text is stored when the editor loses focus, not when its button is
        ' clicked.
        Pset_Help_Document = Button.Text

    End Sub

    Private Sub Pset_Type01_Help_Video_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_Help_Video_ButtonEdit.Leave
        Dim Button As DevExpress.XtraEditors.ButtonEdit = sender

        ' The help video text is stored on leave, the same way as the help document.
        Pset_Help_Video = Button.Text

    End Sub
#End Region
End Class
