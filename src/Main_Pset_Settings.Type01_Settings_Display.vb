' Loads stored Pset settings into the form's editors and pushes name edits back out.
' Display_Pset_Settings picks its source by Display_Type: 1 reads the Pset-level fields
' (Pset_Name, Pset_Device_Name, Pset_Properties_Array), and 2 reads one hotspot row from
' Hotspot_DataTable through Read_Hotspot_Data. Those fields, or that table, must be filled before
' the call. The hotspot path also copies parsed values into Hotspot_Properties and several
' Hotspot_*_Properties string fields. Leaving the name editor writes its text back to Pset_Name
' and to the focused row of the type 01 overview tree.
Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Display_Pset_Settings(Display_Type As Integer, Pset_ID As Integer, Hotspot_ID As Integer)
        Select Case Display_Type
            Case 1
                Pset_Type01_Name_TextEdit.Text = Pset_Name
                ' Pset_Device_Name may hold several comma-separated names; only the first is
                ' shown. For example, "A,B" shows "A".
                Dim Device_Name_data() As String = Pset_Device_Name.Split(",")
                If Device_Name_data.Length > 0 Then
                    Pset_Device_Name_Button.Text = Device_Name_data(0)
                    Pset_Device_Name_Button.ToolTip = Pset_Device_Name_Button.Text
                Else
                    Pset_Device_Name_Button.Text = ""
                    Pset_Device_Name_Button.ToolTip = Pset_Device_Name_Button.Text
                End If

                'Basic Settings
                Pset_Hotspot_Count_SpinEdit.Value = Pset_Hotspot_Count
                ' Pset_Properties_Array holds strings. Entries 0, 1, 3, 5 and 6 must be integer
                ' text for CInt, and entries 1, 3, 5 and 6 become combo indexes, so each must fit
                ' its combo's item list.
                Pset_Type01_Property0_SpinEdit.Value = CInt(Pset_Properties_Array(0))
                Pset_Type01_NG_Action_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(1))
                Pset_Type01_Property2_TextEdit.Text = Pset_Properties_Array(2)
                Pset_Type01_Property3_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(3))
                Pset_Display_Message_MemoEdit.Text = Pset_Display_Message
                ' Entry 4 feeds both the button caption and the text editor so the two stay in
                ' step.
                Pset_Type01_Property4_Button.Text = Pset_Properties_Array(4)
                Pset_Type01_Property4_Button.ToolTip = Pset_Type01_Property4_Button.Text
                Pset_Type01_Property4_TextEdit.Text = Pset_Properties_Array(4)
                ASD_Mode_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(5))
                Pset_Type01_Property6_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(6))

            Case 2
                Dim Hotspot_Data() As String = Read_Hotspot_Data(Hotspot_DataTable, Pset_ID, Hotspot_ID)
                ' An empty first field is treated as "no such hotspot", and every editor is left
                ' as it was.
                If Hotspot_Data(0) <> "" Then
                    ' Only hotspot 1 shows the Pset ID editor and needs an ID of at least 1. Later
                    ' hotspots hide it and allow 0.
                    If Hotspot_ID = 1 Then
                        Hotspot_Pset_ID_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        Hotspot_Pset_ID_SpinEdit.Properties.MinValue = 1D
                    ElseIf Hotspot_ID > 1 Then
                        Hotspot_Pset_ID_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                        Hotspot_Pset_ID_SpinEdit.Properties.MinValue = 0D
                    End If

                    Hotspot_Index_No_TextEdit.Text = Hotspot_Data(1)
                    Hotspot_Data2_TextEdit.Text = Hotspot_Data(2)
                    Hotspot_Pset_ID_SpinEdit.Text = Hotspot_Data(4)

                    'Hotspot Properties
                    Dim Hotspot_Properties_Data() As String = Trim(Hotspot_Data(5)).Split(",")
                    Hotspot_Properties(0) = Hotspot_Properties_Data(0)
                    Hotspot_Properties(1) = Hotspot_Properties_Data(1)
                    Hotspot_Properties(2) = Hotspot_Properties_Data(2)
                    Hotspot_Properties(3) = Hotspot_Properties_Data(3)
                    Hotspot_Properties(4) = Hotspot_Properties_Data(4)
                    Hotspot_Properties(5) = Hotspot_Properties_Data(5)
                    Hotspot_Properties(6) = Hotspot_Properties_Data(6)
                    Hotspot_Properties(7) = Hotspot_Properties_Data(7)
                    Hotspot_Properties(8) = Hotspot_Properties_Data(8)
                    Hotspot_Properties(9) = Hotspot_Properties_Data(9)
                    Try
                        Hotspot_Properties(10) = Hotspot_Properties_Data(10)
                    Catch ex As Exception
                        ReDim Preserve Hotspot_Properties_Data(10)
                        Hotspot_Properties_Data(10) = ""
                        Hotspot_Properties(10) = Hotspot_Properties_Data(10)
                    End Try
                    Try
                        Hotspot_Properties(11) = Hotspot_Properties_Data(11)
                    Catch ex As Exception
                        Hotspot_Properties(11) = ""
                    End Try

                    Hotspot_Threshold_Torque_SpinEdit.Text = Hotspot_Properties_Data(0)
                    ' Entries 1 and 5 must be integer text and are used directly as combo indexes.
                    Hotspot_Property1_ComboBoxEdit.SelectedIndex = CInt(Hotspot_Properties_Data(1))
                    Hotspot_Property2_SpinEdit.Text = Hotspot_Properties_Data(2)
                    Hotspot_Property3_SpinEdit.Text = Hotspot_Properties_Data(3)
                    Hotspot_Property4_SpinEdit.Text = Hotspot_Properties_Data(4)
                    Hotspot_Property5_ComboBoxEdit.SelectedIndex = CInt(Hotspot_Properties_Data(5))
                    Hotspot_Property6_SpinEdit.Text = Hotspot_Properties_Data(6)
                    Hotspot_Max_Angle_SpinEdit.Text = Hotspot_Properties_Data(7)
                    Hotspot_Min_Angle_SpinEdit.Text = Hotspot_Properties_Data(8)
                    Hotspot_Property9_SpinEdit.Text = Hotspot_Properties_Data(9)
                    Hotspot_Property10_SpinEdit.Text = Hotspot_Properties_Data(10)
                    Try
                        Hotspot_Additional_Pset_Tool_Settings = Hotspot_Properties_Data(11)
                    Catch ex As Exception
                        Hotspot_Additional_Pset_Tool_Settings = ""
                    End Try

                    'Hotspot Starting Condition
                    Hotspot_Starting_Condition_Properties = Hotspot_Data(12)
                    Hotspot_Data13_ComboBoxEdit.SelectedIndex = CInt(Hotspot_Data(13))
                    Hotspot_Data14_ComboBoxEdit.SelectedIndex = CInt(Hotspot_Data(14))
                    Hotspot_Starting_Condition_Output_Properties = Hotspot_Data(15)
                    ' Field 16 must be text that CBool accepts, such as "True" or "False".
                    Hotspot_Data16_CheckEdit.Checked = CBool(Hotspot_Data(16))

                    'Hotspot Socket
                    Hotspot_Socket_Tray_Properties = Hotspot_Data(17)
                    Hotspot_Socket_Properties = Hotspot_Data(18)
                    ' The socket text is shown only for one or two parts. With no comma the button
                    ' is blanked. With one comma the first part is shown, so "S1," shows "S1".
                    ' With more commas the button keeps its previous caption.
                    Dim Socket_Data() As String = Hotspot_Socket_Properties.Split(",")
                    Dim Socket_Count As Integer = Socket_Data.Length
                    If Socket_Count = 1 Then
                        Hotspot_Socket_Selection_DropDownButton.Text = ""
                        Hotspot_Socket_Selection_DropDownButton.ToolTip = Hotspot_Socket_Selection_DropDownButton.Text
                    ElseIf Socket_Count = 2 Then
                        Try
                            Hotspot_Socket_Selection_DropDownButton.Text = Socket_Data(0)
                        Catch ex As Exception
                            Hotspot_Socket_Selection_DropDownButton.Text = ""
                        End Try
                        Hotspot_Socket_Selection_DropDownButton.ToolTip = Hotspot_Socket_Selection_DropDownButton.Text
                    End If
                End If
        End Select
    End Sub

    Private Sub Pset_Type01_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_Name_TextEdit.Leave
        ' The sender is the name editor, since this handler is bound only to its Leave event.
        Dim Name_TextEdit As DevExpress.XtraEditors.TextEdit = sender
        ' The overview tree of the type 01 page (the form's Tag holds nothing).
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList
        ' If no tree row is focused, only Pset_Name is updated.
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode = TreeList.FocusedNode
        Pset_Name = Name_TextEdit.Text
        ' Column 0 of the focused row mirrors the Pset name, so the overview tree shows the edit
        ' without a reload.
        If Node IsNot Nothing Then Node.SetValue(0, Name_TextEdit.Text)
    End Sub
End Class
