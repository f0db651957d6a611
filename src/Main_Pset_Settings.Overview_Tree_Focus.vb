' Keeps the settings editor in step with the node focused in the overview tree, and only while
' Pset_Displayed is True. BeforeFocusNode runs while the old node still has focus and the editors
' still show its values, so it packs those values and hands them to Pset_Data_Transfer or
' Hotspot_Data_Transfer. FocusedNodeChanged then loads the new node through Display_Pset_Settings
' and switches the tab page and hotspot button. In both handlers, the first character of the
' node's Tag chooses the pset branch or the hotspot branch.
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tree List"
    Private Sub Pset_Type01_Overview_TreeList_BeforeFocusNode(sender As Object, e As BeforeFocusNodeEventArgs) Handles Pset_Type01_Overview_TreeList.BeforeFocusNode
        If Pset_Displayed = True Then
            Dim TreeFocus As TreeList
            TreeFocus = DirectCast(sender, TreeList)
            Dim TreeFocusNode As TreeListNode
            TreeFocusNode = TreeFocus.FocusedNode
            ' With no node focused yet, there are no edits to save.
            If IsNothing(TreeFocusNode) Then Exit Sub

            Dim TreeType As String
            TreeType = Mid(CStr(TreeFocusNode.Tag), 1, 1)

            If TreeType = "<pset node tag>" Then
                'Change to Pset screen
                Pset_Properties = Pset_Properties_Array(0)
                For i = 1 To Pset_Properties_Array.Length - 1
                    Pset_Properties = Pset_Properties + ctrl + Pset_Properties_Array(i)
                Next
                Pset_Data_Transfer(Pset_ID, Pset_Name, Pset_Type, Pset_Barcode_Select, Pset_Device_Name, Pset_Hotspot_Count, Pset_Properties, Pset_Screen_Background_Image, Pset_Screen_Background_Width, Pset_Screen_Background_Height, Pset_Help_Document, Pset_Help_Video, Pset_Display_Message, Pset_Multi_Device)

            ElseIf TreeType = "S" Then
                Dim FocusedRowIndex As Integer
                ' GetNodeIndex is zero-based among the node's siblings, so the third hotspot node
                ' (index 2) becomes row 3. Read_Hotspot_Data and Display_Pset_Settings receive
                ' this same one-based number.
                FocusedRowIndex = TreeFocus.GetNodeIndex(TreeFocusNode) + 1

                Dim Hotspot_Tool_Settings As String
                ' Twelve fields in a fixed order, separated by ctrl. A field added or moved here
                ' shifts every later position for whoever splits the string.
                Hotspot_Tool_Settings = Hotspot_Torque_Settings_SpinEdit.Value.ToString + ctrl + Hotspot_Torque_Settings_Unit_ComboBoxEdit.SelectedIndex.ToString + ctrl + Hotspot_Torque_Arm_Value_SpinEdit.Value.ToString + ctrl + Hotspot_Angle_Arm_Value_SpinEdit.Value.ToString + ctrl + Soft_Guidance_Armed_Delay_Time_SpinEdit.Value.ToString + ctrl + Hotspot_Angle_Direction_ComboBoxEdit.SelectedIndex.ToString + ctrl + Hotspot_Target_Angle_SpinEdit.Value.ToString + ctrl + Hotspot_Max_Angle_SpinEdit.Value.ToString + ctrl + Hotspot_Min_Angle_SpinEdit.Value.ToString + ctrl + Hotspot_Torque_Rate_SpinEdit.Value.ToString + ctrl + Hotspot_Torque_Tolerance_SpinEdit.Value.ToString + ctrl + Hotspot_Additional_Pset_Tool_Settings

                Dim FieldIndex() As String
                ' The stored record for this pset and row supplies every field that has no editor
                ' on this screen.
                FieldIndex = Read_Hotspot_Data(Hotspot_DataTable, Pset_ID, FocusedRowIndex)

                ' A bound of 18 gives 19 slots. If the stored id matches the empty-id value, all
                ' slots stay Nothing and are passed to Hotspot_Data_Transfer as they are.
                Dim Hotspot_Data(18) As String
                If FieldIndex(0) <> "<empty hotspot id>" Then
                    Hotspot_Data(0) = Pset_ID.ToString
                    Hotspot_Data(1) = FocusedRowIndex.ToString
                    ' Slots 2, 4, 5, 13, 14 and 16 take the editors' current values. Slots 3, 6 to
                    ' 12, 15, 17 and 18 are copied back unchanged from the stored record.
                    Hotspot_Data(2) = Hotspot_Name_TextEdit.Text
                    Hotspot_Data(3) = FieldIndex(3)
                    Hotspot_Data(4) = Hotspot_Type_SpinEdit.Value.ToString
                    Hotspot_Data(5) = Hotspot_Tool_Settings
                    Hotspot_Data(6) = FieldIndex(6)
                    Hotspot_Data(7) = FieldIndex(7)
                    Hotspot_Data(8) = FieldIndex(8)
                    Hotspot_Data(9) = FieldIndex(9)
                    Hotspot_Data(10) = FieldIndex(10)
                    Hotspot_Data(11) = FieldIndex(11)
                    Hotspot_Data(12) = FieldIndex(12)
                    Hotspot_Data(13) = Hotspot_Type_ComboBoxEdit.SelectedIndex.ToString
                    Hotspot_Data(14) = Hotspot_Torque_Value_Unit_ComboBoxEdit.SelectedIndex.ToString
                    Hotspot_Data(15) = FieldIndex(15)
                    ' CInt of True is -1 in Visual Basic, so a checked box is stored as "-1" and
                    ' an unchecked one as "0".
                    Hotspot_Data(16) = CInt(Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit.Checked).ToString
                    Hotspot_Data(17) = FieldIndex(17)
                    Hotspot_Data(18) = FieldIndex(18)
                End If

                Hotspot_Data_Transfer(Hotspot_Data(0), Hotspot_Data(1), Hotspot_Data(2), Hotspot_Data(3), Hotspot_Data(4), Hotspot_Data(5), Hotspot_Data(6), Hotspot_Data(7), Hotspot_Data(8), Hotspot_Data(9), Hotspot_Data(10), Hotspot_Data(11), Hotspot_Data(12), Hotspot_Data(13), Hotspot_Data(14), Hotspot_Data(15), Hotspot_Data(16), Hotspot_Data(17), Hotspot_Data(18))

            End If
        End If
    End Sub


    ''' <summary>
    ''' Focus has already moved here, so FocusedNode is the new node that the editors must be filled
    ''' from.
    ''' </summary>
    Private Sub Pset_Type01_Overview_TreeList_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles Pset_Type01_Overview_TreeList.FocusedNodeChanged
        If Pset_Displayed = True Then
            Dim TreeFocus As TreeList
            TreeFocus = DirectCast(sender, TreeList)
            Dim checktag As Boolean
            checktag = Not IsNothing(TreeFocus.FocusedNode)
            If checktag = True Then
                Dim TreeViewNode As TreeListNode
                TreeViewNode = TreeFocus.FocusedNode
                Dim TreeType As String
                TreeType = Mid(CStr(TreeViewNode.Tag), 1, 1)
                If TreeType = "<pset node tag>" Then
                    ' The first argument picks the pset view (1) or the hotspot view (2). A pset
                    ' has no hotspot row, so 0 is passed.
                    Display_Pset_Settings(1, Pset_ID, 0)
                    Dim pop_up As Boolean
                    ' While a hotspot is being created, the tab page and button are left as they
                    ' are, so that flow is not pulled to another page.
                    pop_up = Not Hotspot_Create_In_Progress

                    If pop_up = True Then
                        ' Page 0 holds the pset settings. The hotspot settings button is enabled
                        ' only here and is disabled again when a hotspot node gains focus.
                        Pset_Type01_Settings_TabControl.SelectedTabPageIndex = 0
                        Pset_Type01_Hotspot_Settings_SimpleButton.Enabled = True
                    End If

                ElseIf TreeType = "S" Then
                    Dim FocusedRowIndex As Integer
                    FocusedRowIndex = TreeFocus.GetNodeIndex(TreeViewNode) + 1

                    Display_Pset_Settings(2, Pset_ID, FocusedRowIndex)
                    Dim show_hotspot As Boolean
                    show_hotspot = Not Hotspot_Create_In_Progress

                    If show_hotspot = True Then
                        Pset_Type01_Settings_TabControl.SelectedTabPageIndex = 1
                        Pset_Type01_Hotspot_Settings_SimpleButton.Enabled = False
                    End If

                End If
            End If
        End If
    End Sub
#End Region


End Class
