' Handles the hardware add panel and the selection in the hardware grid on the settings form.
' Picking a hardware type fills in a suggested name: the localized type label plus one more than
' the row count of that type's settings table. Cancelling hides the add panel and turns the grid
' and add button back on. Moving focus in the hardware grid stores the focused device's ID, type
' and name in the shared Settings_Current_Device_* fields.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Reflection.Emit
Imports System.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports Microsoft.VisualBasic.FileIO
Imports TELVIRIX_Logger
Imports TELVIRIX.Control_Module
Imports Vision_Inspection

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Sub Add_Hardware_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Add_Hardware_Cancel_SimpleButton.Click
        ' Hiding the panel alone would leave the grid and add button disabled, so both are
        ' re-enabled here.
        Add_Hardware_PanelControl.Hide()
        Hardware_GridControl.Enabled = True
        Add_Hardware_BarButtonItem.Enabled = True
    End Sub

    Private Sub Hardware_Type_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Add_Hardware_Type_ComboBoxEdit.SelectedIndexChanged
        Dim ComboBox As DevExpress.XtraEditors.ComboBoxEdit = sender
        ' Each case index must match the order of the combo box items. For example, if
        ' Settings_Barcode_Scanner_DataTable has 3 rows, index 1 gives the localized "Barcode
        ' Scanner" followed by " 4". Any index outside 0–11, such as -1 after the selection is
        ' cleared, leaves the name as it was.
        Select Case ComboBox.SelectedIndex
            Case 0 'Tool Center
                Add_Hardware_Name_TextEdit.Text = rm.GetString("Tool Center") + " " + (Settings_Tool_DataTable.Rows.Count + 1).ToString
            Case 1 'Barcode Scanner
                Add_Hardware_Name_TextEdit.Text = rm.GetString("Barcode Scanner") + " " + (Settings_Barcode_Scanner_DataTable.Rows.Count + 1).ToString
            Case 2 'Card Reader
                Add_Hardware_Name_TextEdit.Text = rm.GetString("Card Reader") + " " + (Settings_Card_Reader_DataTable.Rows.Count + 1).ToString
            Case 3 'IO Box
                Add_Hardware_Name_TextEdit.Text = rm.GetString("IO") + " " + (Settings_IO_Box_DataTable.Rows.Count + 1).ToString
            Case 4 'Protocol
                Add_Hardware_Name_TextEdit.Text = rm.GetString("Protocol") + " " + (Settings_Protocol_Module_DataTable.Rows.Count + 1).ToString
            Case 5 'Position Module
                Add_Hardware_Name_TextEdit.Text = rm.GetString("Position Module") + " " + (Settings_Position_Module_DataTable.Rows.Count + 1).ToString
            Case 6 'Tower Light
                Add_Hardware_Name_TextEdit.Text = rm.GetString("Tower Light") + " " + (Settings_Tower_Light_DataTable.Rows.Count + 1).ToString
            Case 7 'Measure Module
                Add_Hardware_Name_TextEdit.Text = rm.GetString("Measure Module") + " " + (Settings_Measure_Module_DataTable.Rows.Count + 1).ToString
            Case 8 'Socket Tray
                ' The Socket Tray entry takes its label from the "Barcode Strip" resource key, not
                ' a "Socket Tray" key.
                Add_Hardware_Name_TextEdit.Text = rm.GetString("Barcode Strip") + " " + (Settings_Socket_Tray_DataTable.Rows.Count + 1).ToString
            Case 9 'ASD
                Add_Hardware_Name_TextEdit.Text = rm.GetString("ASD") + " " + (Settings_ASD_DataTable.Rows.Count + 1).ToString
            Case 10 'Vision
                Add_Hardware_Name_TextEdit.Text = rm.GetString("Vision") + " " + (Settings_Vision_DataTable.Rows.Count + 1).ToString
            Case 11 'Audio
                Add_Hardware_Name_TextEdit.Text = rm.GetString("Audio") + " " + (Settings_Audio_DataTable.Rows.Count + 1).ToString
        End Select
    End Sub

    Private Sub Hardware_Data_GridView_FocusedRowObjectChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles Hardware_Data_GridView.FocusedRowObjectChanged
        ' DevExpress uses negative row handles for non-data rows, such as group rows, and for an
        ' invalid handle.
        Dim Valid_Row As Boolean = (e.FocusedRowHandle >= 0)
        If Valid_Row = False Then
            ' These values are the no-selection state: ID 0, type -1 and an empty name.
            Settings_Current_Device_ID = 0
            Settings_Current_Device_Type = -1
            Settings_Current_Device_Name = ""
        Else
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView
            View = sender
            Settings_Current_Device_ID = View.GetRowCellValue(e.FocusedRowHandle, "Device_ID")
            ' Device_Type is converted to an integer so it can be compared with the -1
            ' no-selection value.
            Settings_Current_Device_Type = CInt(View.GetRowCellValue(e.FocusedRowHandle, "Device_Type"))
            Settings_Current_Device_Name = View.GetRowCellValue(e.FocusedRowHandle, "Device_Name").ToString
        End If
    End Sub
End Class
