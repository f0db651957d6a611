' Lets the settings form delete the hardware device focused in the device grid. After a Yes/No
' prompt, it branches on the device's type. It passes the device name to the matching
' *_Name_Change routines and deletes the device from its type-specific table by name. It then
' deletes it from the shared device table by ID, and for some types refills the matching picker.
' The focused row's ID, type and name are kept in the form-level Settings_Current_* fields, which
' every later step in the handler reads. A shared, lazily built warning icon serves both the
' confirmation prompt and the empty-table notice.
Imports Vision_Inspection
Imports DevExpress.XtraEditors
Imports Sygole.HFReader
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports HslCommunication
Imports HslCommunication.Profinet
Imports System.IO.Ports
Imports Newtonsoft.Json
Imports DevExpress.Utils

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ' One warning icon for the delete prompts, made once, so no prompt leaves an icon handle behind.
    Private Shared Hardware_Warning_Icon_Cache As System.Drawing.Icon
    ''' <summary>
    ''' Builds the icon from the Warning resource bitmap on the first call only. Every later call,
    ''' from any instance of the form, gets that same Icon object back.
    ''' </summary>
    Private Shared Function Hardware_Warning_Icon() As System.Drawing.Icon
        If Hardware_Warning_Icon_Cache Is Nothing Then
            Hardware_Warning_Icon_Cache = System.Drawing.Icon.FromHandle(My.Resources.Warning.GetHicon())
        End If
        Return Hardware_Warning_Icon_Cache
    End Function

    ''' <summary>
    ''' Runs when the Delete Hardware bar button is clicked.
    ''' </summary>
    Private Sub Delete_Hardware_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Delete_Hardware_BarButtonItem.ItemClick


        ' The guard tests the rows of Settings_Device_DataTable, not the grid's visible rows. With
        ' zero rows the user only sees the notice in the Else branch, and no value is read from
        ' the grid.
        If Settings_Device_DataTable.Rows.Count > 0 Then
            Dim Result As XtraMessageBoxArgs = New XtraMessageBoxArgs()
            Dim Della_Result As Boolean
            Dim Current_GridView As GridView
            Current_GridView = Hardware_Data_GridView
            ' All three values come from the grid's focused row handle and are stored in
            ' form-level fields rather than locals, so every branch below works on the same ID,
            ' type and name.
            Settings_Current_Device_ID = Current_GridView.GetRowCellValue(Current_GridView.FocusedRowHandle, "Device_ID")


            ' Device_Type is kept as read and later compared against the
            ' SettingsGroup.SettingsType members in the Select Case. Only Device_Name is converted
            ' to a string, because it is joined into the prompt text and passed as a name.
            Settings_Current_Device_Type = Current_GridView.GetRowCellValue(Current_GridView.FocusedRowHandle, "Device_Type")
            Settings_Current_Device_Name = Current_GridView.GetRowCellValue(Current_GridView.FocusedRowHandle, "Device_Name").ToString
            Result.Caption = rm.GetString("Message_Warning")
            ' Joins two localized resource strings around the device name. For a device named
            ' Tool1 the text is the Are_You_Sure_to_Delete string, then Tool1, then the
            ' Question_Mark string.
            Result.Text = rm.GetString("Are_You_Sure_to_Delete") + Settings_Current_Device_Name + rm.GetString("Question_Mark")
            Result.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
            Result.Icon = Hardware_Warning_Icon()
            ' Only a Yes answer gives True. No, or closing the box any other way, leaves
            ' Della_Result False, so nothing is deleted.
            Della_Result = XtraMessageBox.Show(Result) = DialogResult.Yes


            If Della_Result = True Then
                ' Each branch follows the same order. First it calls that type's *_Name_Change
                ' routines with the device name and the literal "Modbus_PLC_and_PC". Next it
                ' deletes the row from the type-specific table by name. Last it deletes the row
                ' from Settings_Device_DataTable by ID.
                Select Case Settings_Current_Device_Type
                    Case SettingsGroup.SettingsType.ATT_Tool
                        Pset_Tool_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Hotspot_Tool_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Delete_Tool_Data(Settings_Tool_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)

                    Case SettingsGroup.SettingsType.IO_Board
                        Pset_IO_Box_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Tool_IO_Box_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Station_IO_Box_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Hotspot_IO_Box_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Job_IO_Box_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Delete_IO_Box_Data(Settings_IO_Box_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)
                        ' The IO box picker is cleared and refilled from Settings_IO_Box_DataTable
                        ' after the deletion, so the deleted name drops out of its list. Setting
                        ' SelectedIndex to 0 then picks the first remaining name.
                        IO_Box_ComboBoxEdit.Properties.Items.Clear()
                        Dim IO_Box_Names As String() = Read_Device_Name(Settings_IO_Box_DataTable)
                        For i As Integer = 0 To IO_Box_Names.Length - 1
                            IO_Box_ComboBoxEdit.Properties.Items.Add(IO_Box_Names(i))
                        Next
                        IO_Box_ComboBoxEdit.SelectedIndex = 0

                    Case SettingsGroup.SettingsType.Socket_Tray

                        Hotspot_Socket_Tray_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Delete_Socket_Tray_Data(Settings_Socket_Tray_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)

                    Case SettingsGroup.SettingsType.Measure_Module
                        Pset_Measure_Module_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Delete_Measure_Module_Data(Settings_Measure_Module_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)

                    Case SettingsGroup.SettingsType.Position_Module
                        Pset_Position_Module_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")

                        Delete_Position_Module_Data(Settings_Position_Module_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)

                    Case SettingsGroup.SettingsType.Protocol_Module
                        ' Protocol modules are the one deleting type with no *_Name_Change call.
                        ' They go straight to the two table deletions.
                        Delete_Protocol_Module_Data(Settings_Protocol_Module_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)

                    Case SettingsGroup.SettingsType.Tower_Light
                        Station_Tower_Light_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Delete_Tower_Light_Data(Settings_Tower_Light_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)
                        ' Same rebuild as the IO box picker: the names are read again from
                        ' Settings_Tower_Light_DataTable after the row is gone, and the first
                        ' entry is selected.
                        Tower_Light_ComboBoxEdit.Properties.Items.Clear()
                        Dim Tower_Light_Names As String() = Read_Device_Name(Settings_Tower_Light_DataTable)
                        For i As Integer = 0 To Tower_Light_Names.Length - 1
                            Tower_Light_ComboBoxEdit.Properties.Items.Add(Tower_Light_Names(i))
                        Next
                        Tower_Light_ComboBoxEdit.SelectedIndex = 0

                    Case SettingsGroup.SettingsType.Card_Reader
                        Station_Card_Reader_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Delete_Card_Reader_Data(Settings_Card_Reader_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)
                        ' The card reader picker is refilled from Settings_Card_Reader_DataTable
                        ' once the deletion is done, with index 0 selected.
                        Card_Reader_ComboBoxEdit.Properties.Items.Clear()
                        Dim Card_Reader_Names As String() = Read_Device_Name(Settings_Card_Reader_DataTable)
                        For i As Integer = 0 To Card_Reader_Names.Length - 1
                            Card_Reader_ComboBoxEdit.Properties.Items.Add(Card_Reader_Names(i))
                        Next
                        Card_Reader_ComboBoxEdit.SelectedIndex = 0

                    Case SettingsGroup.SettingsType.Barcode_Scanner
                        ' Barcode scanners get two *_Name_Change calls, Pset and Station, before
                        ' their rows are deleted and their picker is rebuilt.
                        Pset_Barcode_Scanner_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Station_Barcode_Scanner_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Delete_Barcode_Scanner_Data(Settings_Barcode_Scanner_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)
                        Barcode_Scanner_ComboBoxEdit.Properties.Items.Clear()
                        Dim Barcode_Scanner_Names As String() = Read_Device_Name(Settings_Barcode_Scanner_DataTable)
                        For i As Integer = 0 To Barcode_Scanner_Names.Length - 1
                            Barcode_Scanner_ComboBoxEdit.Properties.Items.Add(Barcode_Scanner_Names(i))
                        Next
                        Barcode_Scanner_ComboBoxEdit.SelectedIndex = 0

                    Case SettingsGroup.SettingsType.Audio
                        ' For audio devices the only *_Name_Change call is Step_Audio_Name_Change.
                        Step_Audio_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Delete_Audio_Data(Settings_Audio_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)

                    Case SettingsGroup.SettingsType.Vision
                        Pset_Vision_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Delete_Vision_Data(Settings_Vision_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)

                    Case SettingsGroup.SettingsType.ASD
                        Pset_ASD_Name_Change(Settings_Current_Device_Name, "Modbus_PLC_and_PC")
                        Delete_ASD_Data(Settings_ASD_DataTable, Settings_Current_Device_Name)
                        Delete_Device_Data(Settings_Device_DataTable, Settings_Current_Device_ID)

                    ' A Server device matches this case but no table is changed. As with a type
                    ' matching no case, control goes straight to Device_ID_Check.
                    Case SettingsGroup.SettingsType.Server


                End Select

                ' Runs after every confirmed Yes, whatever branch was taken, including the Server
                ' case and types with no matching case.
                Device_ID_Check()


            End If

        Else
            ' Shown only when the device table has no rows. It offers just an OK button and reuses
            ' the same cached warning icon.
            Dim Info_Result As XtraMessageBoxArgs = New XtraMessageBoxArgs()
            Info_Result.Caption = rm.GetString("Message_Warning")
            Info_Result.Text = rm.GetString("No_Device_To_Delete")
            Info_Result.Buttons = New DialogResult() {DialogResult.OK}
            Info_Result.Icon = Hardware_Warning_Icon()
            XtraMessageBox.Show(Info_Result)
        End If
    End Sub
End Class
