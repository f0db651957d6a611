' When the edit-hardware toolbar button is clicked, the handler reads the ID, type and name of the
' focused row in the device grid and opens one modal Main_Device_Settings dialog for that device
' type. If the dialog reports a Device_Result of 1, the handler replaces the class's matching
' per-type settings DataTable with the dialog's table. The shared Settings_Current_Device_* fields
' are written first and then passed to the dialog's constructor. Each dialog's result and tables
' are read after ShowDialog returns and before Dispose. If the device table is empty, a localized
' warning is shown instead.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Sub Edit_Hardware_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Edit_Hardware_BarButtonItem.ItemClick
        ' The count comes from the DataTable, not the grid view; with zero rows there is no device
        ' row to read, so the Else branch warns instead of calling GetRowCellValue.
        If Settings_Device_DataTable.Rows.Count > 0 Then
            Dim view As GridView = Device_GridView

            ' All three values come from whichever row has focus, so the dialog edits the device
            ' the user last selected in Device_GridView; these fields stay set after the handler
            ' returns.
            Settings_Current_Device_ID = CInt(view.GetRowCellValue(view.FocusedRowHandle, "Device_ID"))
            Settings_Current_Device_Type = CInt(view.GetRowCellValue(view.FocusedRowHandle, "Device_Type"))
            Settings_Current_Device_Name = view.GetRowCellValue(view.FocusedRowHandle, "Device_Name").ToString()

            ' The integer type is matched against Device_Type members; a type with no Case here
            ' opens no dialog and changes no table.
            Select Case Settings_Current_Device_Type
                Case Device_Type.Tool
                    ' Tool is the only case that passes Settings_Socket_DataTable as the last
                    ' argument; every other case passes Nothing. Every case passes
                    ' Settings_IO_Box_DataTable and Tool_Driver_Name unchanged.
                    Dim Tool_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Tool_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Settings_Socket_DataTable)
                    ' ShowDialog blocks until the dialog closes, so Device_Result is already final
                    ' when it is read on the next line.
                    Tool_Settings.ShowDialog()
                    ' Only result 1 copies data back; 0, 2 and any other value leave both tables
                    ' as they were.
                    Select Case Tool_Settings.Device_Result
                        Case 0
                        Case 1
                            ' The field is pointed at the dialog's table object rather than merged
                            ' row by row, and for tools the socket table is taken back too.
                            Settings_Tool_DataTable = Tool_Settings.Device_DataTable
                            Settings_Socket_DataTable = Tool_Settings.Socket_DataTable
                        Case 2
                    End Select
                    ' Dispose runs only after the result and tables have been read from the
                    ' dialog.
                    Tool_Settings.Dispose()

                Case Device_Type.Barcode_Scanner
                    ' The pattern repeats per type. For example, a focused row whose Device_Type
                    ' equals Device_Type.Barcode_Scanner opens the dialog with
                    ' Settings_Barcode_Scanner_DataTable, and result 1 replaces that field.
                    Dim Barcode_Scanner_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Barcode_Scanner_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Barcode_Scanner_Settings.ShowDialog()
                    Select Case Barcode_Scanner_Settings.Device_Result
                        Case 0
                        Case 1
                            ' Only the barcode scanner table is replaced; the IO box table passed
                            ' alongside it is not read back.
                            Settings_Barcode_Scanner_DataTable = Barcode_Scanner_Settings.Device_DataTable
                        Case 2
                    End Select
                    Barcode_Scanner_Settings.Dispose()

                Case Device_Type.Card_Reader
                    ' The card reader dialog receives the card reader table, with the IO box table
                    ' as the fifth argument.
                    Dim Card_Reader_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Card_Reader_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Card_Reader_Settings.ShowDialog()
                    Select Case Card_Reader_Settings.Device_Result
                        Case 0
                        Case 1
                            Settings_Card_Reader_DataTable = Card_Reader_Settings.Device_DataTable
                        Case 2
                    End Select
                    Card_Reader_Settings.Dispose()

                Case Device_Type.IO_Box
                    ' For IO boxes the same table is passed both as the device table and as the
                    ' fifth argument.
                    Dim IO_Box_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_IO_Box_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    IO_Box_Settings.ShowDialog()
                    Select Case IO_Box_Settings.Device_Result
                        Case 0
                        Case 1
                            ' After this replacement, any dialog opened later receives the new IO
                            ' box table as its fifth argument.
                            Settings_IO_Box_DataTable = IO_Box_Settings.Device_DataTable
                        Case 2
                    End Select
                    IO_Box_Settings.Dispose()

                Case Device_Type.Protocol_Module
                    ' The protocol module follows the same pattern; only its own table can change.
                    Dim Protocol_Module_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Protocol_Module_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Protocol_Module_Settings.ShowDialog()
                    Select Case Protocol_Module_Settings.Device_Result
                        Case 0
                        Case 1
                            Settings_Protocol_Module_DataTable = Protocol_Module_Settings.Device_DataTable
                        Case 2
                    End Select
                    Protocol_Module_Settings.Dispose()

                Case Device_Type.Position_Module
                    ' The position module follows the same pattern, with Nothing in place of the
                    ' socket table.
                    Dim Position_Module_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Position_Module_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Position_Module_Settings.ShowDialog()
                    Select Case Position_Module_Settings.Device_Result
                        Case 0
                        Case 1
                            Settings_Position_Module_DataTable = Position_Module_Settings.Device_DataTable
                        Case 2
                    End Select
                    Position_Module_Settings.Dispose()

                Case Device_Type.Tower_Light
                    ' The tower light dialog edits Settings_Tower_Light_DataTable.
                    Dim Tower_Light_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Tower_Light_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Tower_Light_Settings.ShowDialog()
                    Select Case Tower_Light_Settings.Device_Result
                        Case 0
                        Case 1
                            Settings_Tower_Light_DataTable = Tower_Light_Settings.Device_DataTable
                        Case 2
                    End Select
                    Tower_Light_Settings.Dispose()

                Case Device_Type.Measure_Module
                    ' The measure module dialog edits Settings_Measure_Module_DataTable.
                    Dim Measure_Module_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Measure_Module_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Measure_Module_Settings.ShowDialog()
                    Select Case Measure_Module_Settings.Device_Result
                        Case 0
                        Case 1
                            Settings_Measure_Module_DataTable = Measure_Module_Settings.Device_DataTable
                        Case 2
                    End Select
                    Measure_Module_Settings.Dispose()

                Case Device_Type.Socket_Tray
                    ' Socket_Tray uses its own Settings_Socket_Tray_DataTable; only the Tool case
                    ' passes or updates Settings_Socket_DataTable.
                    Dim Socket_Tray_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Socket_Tray_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Socket_Tray_Settings.ShowDialog()
                    Select Case Socket_Tray_Settings.Device_Result
                        Case 0
                        Case 1
                            Settings_Socket_Tray_DataTable = Socket_Tray_Settings.Device_DataTable
                        Case 2
                    End Select
                    Socket_Tray_Settings.Dispose()

                Case Device_Type.ASD
                    ' The ASD dialog edits Settings_ASD_DataTable.
                    Dim ASD_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_ASD_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    ASD_Settings.ShowDialog()
                    Select Case ASD_Settings.Device_Result
                        Case 0
                        Case 1
                            Settings_ASD_DataTable = ASD_Settings.Device_DataTable
                        Case 2
                    End Select
                    ASD_Settings.Dispose()

                Case Device_Type.Vision
                    ' The Vision dialog edits Settings_Vision_DataTable; for a focused row with a
                    ' Vision type and result 1, only that field changes.
                    Dim Vision_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Vision_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Vision_Settings.ShowDialog()
                    Select Case Vision_Settings.Device_Result
                        Case 0
                        Case 1
                            Settings_Vision_DataTable = Vision_Settings.Device_DataTable
                        Case 2
                    End Select
                    Vision_Settings.Dispose()

                Case Device_Type.AudioReader
                    ' The AudioReader type maps to Settings_Audio_DataTable, whose name differs
                    ' from the enum member.
                    Dim Audio_Settings As New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Audio_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Audio_Settings.ShowDialog()
                    Select Case Audio_Settings.Device_Result
                        Case 0
                        Case 1
                            Settings_Audio_DataTable = Audio_Settings.Device_DataTable
                        Case 2
                    End Select
                    Audio_Settings.Dispose()
            End Select
        Else
            ' The warning caption and text are read from the resource manager rm, so they follow
            ' its localization.
            Dim args As New XtraMessageBoxArgs()
            args.Caption = rm.GetString("Message_Caption_Warning")
            args.Text = rm.GetString("Message_No_Device")
            ' Only an OK button is offered, so the box just informs and offers no choice.
            args.Buttons = New DialogResult() {DialogResult.OK}
            ' The standard system warning icon is wrapped through its handle for the
            ' XtraMessageBox arguments.
            args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
            XtraMessageBox.Show(args)
        End If
    End Sub

End Class
