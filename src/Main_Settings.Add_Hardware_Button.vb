' Handles the add-hardware button click by pre-filling the name field with a default for the
' selected hardware type, then opening the add-hardware flyout. The default is the string returned
' by rm.GetString followed by the next number for that type, which is the row count of that type's
' settings table plus one. After the popup is shown, the button is disabled.
Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Sub Add_Hardware_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Add_Hardware_BarButtonItem.ItemClick
        ' Each index selects its own settings table, so cases 0 to 11 must follow the combo box's
        ' item order. Any other index, including -1 when nothing is selected, matches no case, so
        ' the name field keeps its current text while the flyout still opens.
        Select Case Add_Hardware_Type_ComboBoxEdit.SelectedIndex
            Case 0
                ' For example, if the tool table holds three rows, the name becomes the resource
                ' string followed by "4".
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_Tool_DataTable.Rows.Count + 1).ToString()
            Case 1
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_Barcode_Scanner_DataTable.Rows.Count + 1).ToString()
            Case 2
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_Card_Reader_DataTable.Rows.Count + 1).ToString()
            Case 3
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_IO_Box_DataTable.Rows.Count + 1).ToString()
            Case 4
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_Protocol_Module_DataTable.Rows.Count + 1).ToString()
            Case 5
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_Position_Module_DataTable.Rows.Count + 1).ToString()
            Case 6
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_Tower_Light_DataTable.Rows.Count + 1).ToString()
            Case 7
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_Measure_Module_DataTable.Rows.Count + 1).ToString()
            Case 8
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_Socket_Tray_DataTable.Rows.Count + 1).ToString()
            Case 9
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_ASD_DataTable.Rows.Count + 1).ToString()
            Case 10
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_Vision_DataTable.Rows.Count + 1).ToString()
            Case 11
                Add_Hardware_Name_TextEdit.Text = rm.GetString("") & (Settings_Audio_DataTable.Rows.Count + 1).ToString()
        End Select
        Add_Hardware_FlyoutPanel.ShowPopup()
        ' Disabling the button after the popup opens blocks further clicks while the flyout is
        ' showing.
        Add_Hardware_BarButtonItem.Enabled = False
    End Sub

End Class
