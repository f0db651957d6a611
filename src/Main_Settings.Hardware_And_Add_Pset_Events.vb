' Handles events for the hardware device grid on the settings form, and opens the panel for adding
' a Pset. Renaming works in two steps: CellValueChanging saves the current name as the old name,
' then CellValueChanged checks the new name against the device table. If the name is accepted, the
' rename is passed to the name-change routines for that device type and the affected combo boxes
' are refreshed; otherwise a warning is shown and the old name is restored. Numeric Device_Type
' codes are shown as localized text, and the Add Pset handler offers only Pset IDs from 1 to 200
' that are not yet used.
Imports TELVIRIX_Logger
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Text
Imports TELVIRIX.TELVIRIX_Global_Variable
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports HslCommunication
Imports HslCommunication.Profinet.Siemens
Imports Sygole.HFReader
Imports System.Resources
Imports Newtonsoft.Json


Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Only the column tagged 2 is handled here. This relies on CellValueChanging having already
    ''' copied Settings_Current_Device_Name into Settings_Current_Device_Old_Name, so the comparison
    ''' below is between the committed value and the name before the edit.
    ''' </summary>
    Private Sub Hardware_Data_GridView_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles Hardware_Data_GridView.CellValueChanged
        If e.Column.Tag = 2 Then
            ' Committing the same name again does nothing, so no rename calls run.
            If e.Value.ToString <> Settings_Current_Device_Old_Name Then
                ' The rename goes ahead only when Check_Device_Name returns False for the new
                ' value; a True result leads to the warning branch.
                If Not Check_Device_Name(Settings_Device_DataTable, e.Value.ToString) Then
                    ' Settings_Current_Device_Name is updated only on this path. CellValueChanging
                    ' copies it into the old name at the next edit, so a rejected rename leaves it
                    ' holding the pre-edit name.
                    Settings_Current_Device_Name = e.Value.ToString
                    ' The type codes are the same ones mapped to labels in
                    ' CustomColumnDisplayText. Each case passes the old and new names to every
                    ' name-change routine for that type, so other settings that refer to the
                    ' device follow the rename.
                    Select Case Settings_Current_Device_Type
                        Case 0
                            Tool_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Pset_Tool_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Hotspot_Tool_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                        Case 1
                            Barcode_Scanner_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Pset_Barcode_Scanner_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Station_Barcode_Scanner_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            ' The start-device combo box is rebuilt from
                            ' Settings_Barcode_Scanner_DataTable after the name-change calls. If
                            ' it were rebuilt before them, it would list whatever that table held
                            ' earlier.
                            Station_Start_Select_Device_ComboBoxEdit.Properties.Items.Clear()
                            Dim Barcode_Scanner_List As String() = Read_Device_Name(Settings_Barcode_Scanner_DataTable)
                            For i As Integer = 0 To Barcode_Scanner_List.Length - 1
                                Station_Start_Select_Device_ComboBoxEdit.Properties.Items.Add(Barcode_Scanner_List(i))
                            Next
                        Case 2
                            Card_Reader_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Station_Card_Reader_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            ' The login-device list is cleared and refilled from the card reader
                            ' table in the same way as the barcode scanner list.
                            Station_Login_Device_ComboBoxEdit.Properties.Items.Clear()
                            Dim Card_Reader_List As String() = Read_Device_Name(Settings_Card_Reader_DataTable)
                            For i As Integer = 0 To Card_Reader_List.Length - 1
                                Station_Login_Device_ComboBoxEdit.Properties.Items.Add(Card_Reader_List(i))
                            Next
                        Case 3
                            IO_Box_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Pset_IO_Box_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Tool_IO_Box_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Station_IO_Box_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Hotspot_IO_Box_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Job_IO_Box_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            ' The IO box type updates six groups of references, and then the job
                            ' signal device list is reloaded from Settings_IO_Box_DataTable.
                            Job_Signal_Device_ComboBoxEdit.Properties.Items.Clear()
                            Dim IO_Box_List As String() = Read_Device_Name(Settings_IO_Box_DataTable)
                            For i As Integer = 0 To IO_Box_List.Length - 1
                                Job_Signal_Device_ComboBoxEdit.Properties.Items.Add(IO_Box_List(i))
                            Next
                        Case 4
                            ' Protocol modules and types 5 and 7 to 11 only call their name-change
                            ' routines; no combo box is refilled for them here.
                            Protocol_Module_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                        Case 5
                            Position_Module_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Pset_Position_Module_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                        Case 6
                            Tower_Light_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Station_Tower_Light_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            ' The tower light device list is refilled after both tower light
                            ' rename calls, the same way as the other device lists.
                            Station_Tower_Light_Device_ComboBoxEdit.Properties.Items.Clear()
                            Dim Tower_Light_List As String() = Read_Device_Name(Settings_Tower_Light_DataTable)
                            For i As Integer = 0 To Tower_Light_List.Length - 1
                                Station_Tower_Light_Device_ComboBoxEdit.Properties.Items.Add(Tower_Light_List(i))
                            Next
                        Case 7
                            Measure_Module_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Pset_Measure_Module_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                        Case 8
                            Socket_Tray_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Hotspot_Socket_Tray_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                        Case 9
                            ASD_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Pset_ASD_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                        Case 10
                            Vision_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Pset_Vision_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                        Case 11
                            Audio_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                            Step_Audio_Name_Change(Settings_Current_Device_Old_Name, Settings_Current_Device_Name)
                    End Select
                Else
                    ' This warning appears when the new name is rejected; its text is the typed
                    ' name followed by the localized exists message, and it offers only an OK
                    ' button.
                    Dim Message_Popup_Args As New XtraMessageBoxArgs()
                    Message_Popup_Args.Caption = rm.GetString("Confirm_Rename_Message")
                    Message_Popup_Args.Text = e.Value.ToString & rm.GetString("Device_Name_Exist_Message")
                    Message_Popup_Args.Buttons = {DialogResult.OK}
                    Message_Popup_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    If XtraMessageBox.Show(Message_Popup_Args) = DialogResult.OK Then
                        ' The pre-edit name is written back into the row matching
                        ' Settings_Current_Device_ID. The other settings were never renamed on
                        ' this path, so they stay consistent with the restored name.
                        Change_Device_Name(Settings_Device_DataTable, Settings_Current_Device_ID, Settings_Current_Device_Old_Name)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' This runs before CellValueChanged for the name column and saves the last accepted name. It
    ''' may fire several times during one edit, but each time it copies the same value, because
    ''' Settings_Current_Device_Name changes only after a rename is accepted.
    ''' </summary>
    Private Sub Hardware_Data_GridView_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles Hardware_Data_GridView.CellValueChanging
        If e.Column.Tag = 2 Then
            Settings_Current_Device_Old_Name = Settings_Current_Device_Name
        End If
    End Sub
    ''' <summary>
    ''' Device_Type is stored as an integer code, and only the display text is replaced. For
    ''' example, 3 shows the Device_IO_Box string. Codes outside 0 to 11 keep the grid's default
    ''' text.
    ''' </summary>
    Private Sub Hardware_Data_GridView_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles Hardware_Data_GridView.CustomColumnDisplayText
        If e.Column.FieldName = "Device_Type" Then
            Select Case CInt(e.Value)
                Case 0
                    e.DisplayText = rm.GetString("Device_Tool")
                Case 1
                    e.DisplayText = rm.GetString("Device_Barcode_Scanner")
                Case 2
                    e.DisplayText = rm.GetString("Device_Card_Reader")
                Case 3
                    e.DisplayText = rm.GetString("Device_IO_Box")
                Case 4
                    e.DisplayText = rm.GetString("Device_Protocol_Module")
                Case 5
                    e.DisplayText = rm.GetString("Device_Position_Module")
                Case 6
                    e.DisplayText = rm.GetString("Device_Tower_Light")
                Case 7
                    e.DisplayText = rm.GetString("Device_Measure_Module")
                Case 8
                    e.DisplayText = rm.GetString("Device_Socket_Tray")
                Case 9
                    e.DisplayText = rm.GetString("Device_ASD")
                Case 10
                    e.DisplayText = rm.GetString("Device_Vision")
                Case 11
                    e.DisplayText = rm.GetString("Device_Audio")
            End Select
        End If
    End Sub
    Private Sub Hardware_Settings_GroupControl_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles Hardware_Settings_GroupControl.CustomButtonClick
        ' Each click flips whether the grid's find panel is always visible.
        Dim Is_Show_Find As Boolean = Not Hardware_Data_GridView.OptionsFind.AlwaysVisible
        If Is_Show_Find Then
            Hardware_Data_GridView.OptionsFind.AlwaysVisible = True
        Else
            Hardware_Data_GridView.OptionsFind.AlwaysVisible = False
        End If
    End Sub
    Private Sub Add_Pset_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Add_Pset_BarButtonItem.ItemClick
        Add_Pset_ID_ComboBoxEdit.Properties.Items.Clear()
        ' The ID list holds the text "1" through "200"; at i = 0 the first entry added is "1".
        For i As Integer = 0 To 199 Step +1
            Add_Pset_ID_ComboBoxEdit.Properties.Items.Add((i + 1).ToString)
        Next
        If Settings_Pset_DataTable.Rows.Count > 0 Then
            For i As Integer = 0 To Settings_Pset_DataTable.Rows.Count - 1 Step +1
                Dim Pset_Name As String = Settings_Pset_DataTable.Rows(i).Item("Pset_ID").ToString
                ' Used IDs are removed by matching their text form. For example, if the table
                ' holds IDs 1 and 3, the list starts "2", "4", "5". An ID not in the list leaves
                ' it unchanged.
                Add_Pset_ID_ComboBoxEdit.Properties.Items.Remove(Pset_Name)
            Next
        End If
        ' Selecting the first free ID raises SelectedIndexChanged when the index changes, which
        ' fills in the default Pset name.
        Add_Pset_ID_ComboBoxEdit.SelectedIndex = 0
        Add_Pset_FlyoutPanel.BringToFront()
        Add_Pset_FlyoutPanel.ShowPopup(False)
        ' The main mode selector menu is locked while the Add Pset flyout is open.
        Set_Form_Main_ModeSelector_Menu_Lock(Me)
    End Sub
    Private Sub Add_Pset_ID_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Add_Pset_ID_ComboBoxEdit.SelectedIndexChanged
        ' The default name is the localized Setting_Pset prefix followed by the chosen ID text;
        ' for ID "2", the name is the prefix with "2" appended.
        Add_Pset_Name_TextEdit.Text = rm.GetString("Setting_Pset") & Add_Pset_ID_ComboBoxEdit.Text
    End Sub
End Class
