' Handles the edit and copy commands for parameter sets on the settings form. Edit reads the
' focused grid row's ID, name and type into the shared Settings_Current_Pset_* fields and packs
' thirteen device tables into an array. It then opens a modal Main_Pset_Settings dialog, and on a
' result of 1 it takes back the dialog's tables, rebinds the grid and focuses the same set again
' by ID. Copy fills a combo box with the IDs 1 to 200 that no row uses yet, stores the focused
' row's name in Settings_Copy_Pset_Name and opens a flyout. Two handlers write that stored name
' into the name box whenever the flyout shows or the chosen ID changes. Both commands need at
' least one row in Settings_Pset_DataTable and show a warning box otherwise.
Imports TELVIRIX_Logger
Imports DevExpress.XtraBars.FluentDesignSystem
Imports DevExpress.XtraEditors

Imports HslCommunication.ModBus
Imports DevExpress.XtraPdfViewer
Imports System.IO.Ports
Imports DevExpress.XtraCharts.Native
Imports System.Data.SQLite
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraPrinting.Native
Imports System.Runtime.Remoting.Messaging
Imports DevExpress.XtraGrid.Views.Base
Imports System.Runtime
Imports System.Runtime.InteropServices
Imports System.Data.Common

Partial Public Class Main_Settings
    Inherits FluentDesignForm

    'ADD DATABASE HERE

    Private Sub Edit_Pset_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Edit_Pset_BarButtonItem.ItemClick
        ' Editing needs at least one pset row; an empty table goes to the warning branch, so the
        ' focused-row reads below only run when the grid has rows.
        Dim Can_Edit As Boolean = Settings_Pset_DataTable.Rows.Count > 0
        If Can_Edit Then
            Dim view = CType(Pset_Data_GridControl.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            ' All three values come through the view's focused row handle, so they belong to the
            ' row the user selected in the grid's current sort and filter order, not to a
            ' DataTable index; only the name is turned into text.
            Settings_Current_Pset_ID = view.GetRowCellValue(CType(Pset_Data_GridControl.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedRowHandle, "Pset_ID")
            Settings_Current_Pset_Name = view.GetRowCellValue(CType(Pset_Data_GridControl.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedRowHandle, "Pset_Name").ToString
            Settings_Current_Pset_Type = view.GetRowCellValue(CType(Pset_Data_GridControl.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedRowHandle, "Pset_Type")
            ' A local copy of the ID is kept so the same row can be found again after the grid is
            ' bound to the table the dialog returns.
            Dim Selected_Pset_ID As Integer = Settings_Current_Pset_ID

            ' In VB, Dim (12) gives indices 0 to 12, which is thirteen slots, and each one is
            ' filled below; the dialog gets them in this fixed order.
            Dim Device_Tables(12) As DataTable

            Device_Tables(0) = Settings_Tool_DataTable
            Device_Tables(1) = Settings_Barcode_Scanner_DataTable
            Device_Tables(2) = Settings_Card_Reader_DataTable
            Device_Tables(3) = Settings_IO_Box_DataTable
            Device_Tables(4) = Settings_Protocol_Module_DataTable
            Device_Tables(5) = Settings_Position_Module_DataTable
            Device_Tables(6) = Settings_Tower_Light_DataTable
            Device_Tables(7) = Settings_Measure_Module_DataTable
            Device_Tables(8) = Settings_Socket_Tray_DataTable
            Device_Tables(9) = Settings_ASD_DataTable
            Device_Tables(10) = Settings_Vision_DataTable
            Device_Tables(11) = Settings_Audio_DataTable
            Device_Tables(12) = Settings_Device_DataTable

            ' Types 0 to 6 all open the same dialog with the same arguments and differ only in
            ' which returned tables they take back on a result of 1; any other type opens nothing.
            Select Case Settings_Current_Pset_Type
                Case 0
                    Dim Pset_Form As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_Tables, 0, 0, Settings_Socket_DataTable)
                    ' ShowDialog blocks until the dialog closes, so Device_Result is read only
                    ' after the user has finished.
                    Pset_Form.ShowDialog()
                    ' Only result 1 takes the edits; 0, 2 or any other value leaves every settings
                    ' table and the grid as they were.
                    Select Case Pset_Form.Device_Result
                        Case 0
                        Case 1
                            ' Type 0 takes back four tables: pset, hotspot, barcode and socket.
                            Settings_Pset_DataTable = Pset_Form.Pset_DataTable
                            Settings_Hotspot_DataTable = Pset_Form.Hotspot_DataTable
                            Settings_Barcode_DataTable = Pset_Form.Barcode_DataTable
                            Settings_Socket_DataTable = Pset_Form.Socket_DataTable
                            ' The grid is bound to the pset table the dialog returned, so the next
                            ' lines look the row up by value rather than reusing the old handle.
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            ' The edited set is refocused by its ID value, whatever its row handle
                            ' in the current sort order.
                            view.FocusedRowHandle = view.LocateByValue("Pset_ID", Convert.ChangeType(Selected_Pset_ID, Settings_Pset_DataTable.Columns("Pset_ID").DataType))
                        Case 2
                    End Select
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here, after its result properties have been read.
                    Pset_Form.Dispose()

                Case 1
                    Dim Pset_Form As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_Tables, 0, 0, Settings_Socket_DataTable)
                    Pset_Form.ShowDialog()
                    Select Case Pset_Form.Device_Result
                        Case 0
                        Case 1
                            ' Types 1 to 4 take back only the pset and barcode tables; the hotspot
                            ' and socket fields keep their earlier tables.
                            Settings_Pset_DataTable = Pset_Form.Pset_DataTable
                            Settings_Barcode_DataTable = Pset_Form.Barcode_DataTable
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            ' Convert.ChangeType turns the Integer ID into the Pset_ID column's
                            ' own data type so that LocateByValue compares like with like; if no
                            ' row matches, it returns an invalid row handle.
                            view.FocusedRowHandle = view.LocateByValue("Pset_ID", Convert.ChangeType(Selected_Pset_ID, Settings_Pset_DataTable.Columns("Pset_ID").DataType))
                        Case 2
                    End Select
                    Pset_Form.Dispose()

                Case 2
                    Dim Pset_Form As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_Tables, 0, 0, Settings_Socket_DataTable)
                    Pset_Form.ShowDialog()
                    Select Case Pset_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Pset_DataTable = Pset_Form.Pset_DataTable
                            Settings_Barcode_DataTable = Pset_Form.Barcode_DataTable
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            view.FocusedRowHandle = view.LocateByValue("Pset_ID", Convert.ChangeType(Selected_Pset_ID, Settings_Pset_DataTable.Columns("Pset_ID").DataType))
                        Case 2
                    End Select
                    Pset_Form.Dispose()

                Case 3
                    Dim Pset_Form As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_Tables, 0, 0, Settings_Socket_DataTable)
                    Pset_Form.ShowDialog()
                    Select Case Pset_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Pset_DataTable = Pset_Form.Pset_DataTable
                            Settings_Barcode_DataTable = Pset_Form.Barcode_DataTable
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            view.FocusedRowHandle = view.LocateByValue("Pset_ID", Convert.ChangeType(Selected_Pset_ID, Settings_Pset_DataTable.Columns("Pset_ID").DataType))
                        Case 2
                    End Select
                    Pset_Form.Dispose()

                Case 4
                    Dim Pset_Form As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_Tables, 0, 0, Settings_Socket_DataTable)
                    Pset_Form.ShowDialog()
                    Select Case Pset_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Pset_DataTable = Pset_Form.Pset_DataTable
                            Settings_Barcode_DataTable = Pset_Form.Barcode_DataTable
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            view.FocusedRowHandle = view.LocateByValue("Pset_ID", Convert.ChangeType(Selected_Pset_ID, Settings_Pset_DataTable.Columns("Pset_ID").DataType))
                        Case 2
                    End Select
                    Pset_Form.Dispose()

                Case 5
                    Dim Pset_Form As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_Tables, 0, 0, Settings_Socket_DataTable)
                    Pset_Form.ShowDialog()
                    Select Case Pset_Form.Device_Result
                        Case 0
                        Case 1
                            ' Types 5 and 6 take back only the pset table.
                            Settings_Pset_DataTable = Pset_Form.Pset_DataTable
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            view.FocusedRowHandle = view.LocateByValue("Pset_ID", Convert.ChangeType(Selected_Pset_ID, Settings_Pset_DataTable.Columns("Pset_ID").DataType))
                        Case 2
                    End Select
                    Pset_Form.Dispose()

                Case 6
                    Dim Pset_Form As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_Tables, 0, 0, Settings_Socket_DataTable)
                    Pset_Form.ShowDialog()
                    Select Case Pset_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Pset_DataTable = Pset_Form.Pset_DataTable
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            view.FocusedRowHandle = view.LocateByValue("Pset_ID", Convert.ChangeType(Selected_Pset_ID, Settings_Pset_DataTable.Columns("Pset_ID").DataType))
                        Case 2
                    End Select
                    Pset_Form.Dispose()

            End Select
        Else
            ' The warning is built with XtraMessageBoxArgs, so the caption and text come from the
            ' resource manager rm and OK is the only button.
            Dim Message_Args As New XtraMessageBoxArgs()
            Message_Args.Caption = rm.GetString("")
            Message_Args.Text = rm.GetString("")
            Message_Args.Buttons = New DialogResult() {DialogResult.OK}
            Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
            XtraMessageBox.Show(Message_Args)
        End If
    End Sub

    Private Sub Copy_Pset_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Copy_Pset_BarButtonItem.ItemClick
        ' Copying has the same precondition as editing, because the new set's starting name comes
        ' from an existing focused row.
        Dim Can_Edit As Boolean = Settings_Pset_DataTable.Rows.Count > 0
        If Not Can_Edit Then
            Dim Message_Args As New XtraMessageBoxArgs()
            Message_Args.Caption = rm.GetString("")
            Message_Args.Text = rm.GetString("")
            Message_Args.Buttons = New DialogResult() {DialogResult.OK}
            Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
            XtraMessageBox.Show(Message_Args)
            Return
        End If

        'Clear the PSet ID Combobox
        Copy_Pset_ID_ComboBoxEdit.Properties.Items.Clear()

        ' Adds the IDs 1 to 200 as strings: the index runs from 0 to 199 and one is added, so
        ' index 0 adds "1" and index 199 adds "200".
        For Pset_ID As Integer = 0 To 199

            'Add in the PSet ID Combobox
            Copy_Pset_ID_ComboBoxEdit.Properties.Items.Add((Pset_ID + 1).ToString)

        Next

        'Remove the Pset IDs that exist in the database
        For R As Integer = 0 To Settings_Pset_DataTable.Rows.Count - 1
            ' The ID is read as text because Items.Remove matches by equality with the string
            ' items, so a row ID of 7 removes "7"; an ID outside 1 to 200 matches nothing and
            ' changes nothing.
            Dim Row_Pset_ID As String = Settings_Pset_DataTable.Rows(R).Item("Pset_ID").ToString
            Dim PSet_Name As String = Settings_Pset_DataTable.Rows(R).Item("Pset_Name").ToString

            Copy_Pset_ID_ComboBoxEdit.Properties.Items.Remove(Row_Pset_ID)
        Next

        Dim view = CType(Pset_Data_GridControl.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        ' The focused row's name goes into the shared field that both handlers below copy into the
        ' name text box.
        Settings_Copy_Pset_Name = view.GetRowCellValue(CType(Pset_Data_GridControl.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedRowHandle, "Pset_Name").ToString

        ' Index 0 is the lowest unused ID, because the list was built in ascending order and
        ' removals keep that order; changing the index can raise SelectedIndexChanged, which fills
        ' the name box.
        Copy_Pset_ID_ComboBoxEdit.SelectedIndex = 0

        ' ShowPopup raises Showing, whose handler also writes the stored name, so the name box
        ' shows the source name whether or not the index event fired.
        Copy_Pset_FlyoutPanel.ShowPopup()
        ' Copy_Pset_Flyout_Panel is a different member from the Copy_Pset_FlyoutPanel just shown,
        ' and it is hidden once the popup is open.
        Copy_Pset_Flyout_Panel.Visible = False
    End Sub

    ''' <summary>
    ''' Each change of the chosen ID resets the name box to the source set's name, replacing any
    ''' text typed there.
    ''' </summary>
    Private Sub Copy_Pset_ID_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Copy_Pset_ID_ComboBoxEdit.SelectedIndexChanged
        Copy_Pset_Name_TextEdit.Text = Settings_Copy_Pset_Name
    End Sub

    ''' <summary>
    ''' Runs as the flyout opens, so the name box starts from the name stored by the copy command.
    ''' </summary>
    Private Sub Copy_Pset_FlyoutPanel_Showing(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs) Handles Copy_Pset_FlyoutPanel.Showing
        Copy_Pset_Name_TextEdit.Text = Settings_Copy_Pset_Name
    End Sub

End Class
