' Opens a modal settings dialog for the row double-clicked in the hardware grid, and merges the
' dialog's edits back into the form's settings tables. The handler copies the focused row's ID,
' type and name into the Settings_Current_Device_* fields. The device type then selects which
' settings table is handed to Main_Device_Settings. Every branch follows the same order: construct
' the dialog, call ShowDialog, read Device_Result, adopt the edited table only when the result is
' 1, then Dispose. Because the tables are reassigned on the form itself, code that later reads
' these fields gets the dialog's returned table object instead of the earlier one.
Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm


    Private Sub Hardware_Data_GridView_DoubleClick(sender As Object, e As EventArgs) Handles Hardware_Data_GridView.DoubleClick
        ' One local per device type, each assigned and used only inside its own Case branch, so at
        ' most one dialog is created per double-click.
        Dim TestForm As DevExpress.XtraGrid.Views.Grid.GridView
        Dim Tower_Light_Form As Main_Device_Settings
        Dim Protocol_LoadForm As Main_Device_Settings
        Dim IO_Box_Form As Main_Device_Settings
        Dim Tool_LoadForm As Main_Device_Settings
        Dim Position_Form As Main_Device_Settings
        Dim Measure_Form As Main_Device_Settings
        Dim ASD_Form As Main_Device_Settings
        Dim Socket_Tray_Form As Main_Device_Settings
        Dim Vision_Form As Main_Device_Settings
        Dim Barcode_Scanner_Form As Main_Device_Settings
        Dim Card_Reader_Form As Main_Device_Settings
        Dim Audio_Form As Main_Device_Settings


        ' Guards the whole handler: with an empty device table the double-click does nothing, and
        ' the Settings_Current_Device_* fields keep their previous values.
        Dim Have_Hardware_Data As Boolean = Settings_Device_DataTable.Rows().Count > 0

        '有連線設定資料時生成連線設定視窗 
        If Have_Hardware_Data = True Then   '有資料時(row數量大於0行) 
            TestForm = sender   '呼叫Sender 
            ' These three fields are written before the type is examined, so they change even when
            ' the type matches no Case below and no dialog opens.
            Settings_Current_Device_ID = TestForm.GetRowCellValue(TestForm.FocusedRowHandle, "Device_ID")
            Settings_Current_Device_Type = TestForm.GetRowCellValue(TestForm.FocusedRowHandle, "Device_Type")
            ' Only the name is converted to a string; the ID and type above are stored as the raw
            ' cell values the grid returns.
            Settings_Current_Device_Name = TestForm.GetRowCellValue(TestForm.FocusedRowHandle, "Device_Name").ToString()

            ' A device type that is not listed here falls through with no dialog and no table
            ' change.
            Select Case Settings_Current_Device_Type
                Case Device_Type.Tool
                    ' The tool dialog is the only one given Settings_Socket_DataTable. Every other type
                    ' passes Nothing in that place.
                    Tool_LoadForm = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Tool_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Settings_Socket_DataTable)
                    ' ShowDialog blocks until the dialog closes, which is why Device_Result and
                    ' Device_DataTable can be read on the very next lines.
                    Tool_LoadForm.ShowDialog()
                    ' Only result 1 changes anything; results 0 and 2, and any other value, leave
                    ' the form's tables untouched.
                    Select Case Tool_LoadForm.Device_Result
                        Case 0
                        Case 1
                            Settings_Tool_DataTable = Tool_LoadForm.Device_DataTable
                            ' The tool branch is the only one that also takes back a second table,
                            ' so socket edits made through a dialog are kept only on this path.
                            Settings_Socket_DataTable = Tool_LoadForm.Socket_DataTable
                        Case 2
                    End Select
                    ' A form closed after ShowDialog is not disposed automatically, so each branch
                    ' disposes its dialog once the results have been copied out.
                    Tool_LoadForm.Dispose()

                Case Device_Type.Barcode_Scanner

                    ' The scanner table goes in the fourth argument and the IO box table rides
                    ' along in the fifth, but only the scanner table is replaced on result 1.
                    Barcode_Scanner_Form = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Barcode_Scanner_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Barcode_Scanner_Form.ShowDialog()
                    Select Case Barcode_Scanner_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Barcode_Scanner_DataTable = Barcode_Scanner_Form.Device_DataTable
                        Case 2
                    End Select
                    Barcode_Scanner_Form.Dispose()


                Case Device_Type.Card_Reader

                    ' The card reader table goes in and, on result 1, the card reader table comes
                    ' back; the IO box table is passed but not reassigned here.
                    Card_Reader_Form = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Card_Reader_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Card_Reader_Form.ShowDialog()
                    Select Case Card_Reader_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Card_Reader_DataTable = Card_Reader_Form.Device_DataTable
                        Case 2
                    End Select
                    Card_Reader_Form.Dispose()

                Case Device_Type.IO_Box
                    ' The IO box table fills both the device slot and the IO box slot. On result 1
                    ' its replacement is therefore the same table that every other branch passes
                    ' as its fifth argument on later double-clicks.
                    IO_Box_Form = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_IO_Box_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    IO_Box_Form.ShowDialog()
                    Select Case IO_Box_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_IO_Box_DataTable = IO_Box_Form.Device_DataTable
                        Case 2
                    End Select
                    IO_Box_Form.Dispose()

                Case Device_Type.Protocol_Module
                    ' On result 1, Settings_Protocol_Module_DataTable is swapped for the dialog's
                    ' table.
                    Protocol_LoadForm = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Protocol_Module_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Protocol_LoadForm.ShowDialog()
                    Select Case Protocol_LoadForm.Device_Result
                        Case 0
                        Case 1
                            Settings_Protocol_Module_DataTable = Protocol_LoadForm.Device_DataTable
                        Case 2
                    End Select
                    Protocol_LoadForm.Dispose()

                Case Device_Type.Position_Module
                    ' For example, if a Position_Module row is double-clicked and its dialog
                    ' closes with result 1, Settings_Position_Module_DataTable now points at the
                    ' dialog's Device_DataTable; closing with 0 or 2 keeps the old table.
                    Position_Form = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Position_Module_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Position_Form.ShowDialog()
                    Select Case Position_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Position_Module_DataTable = Position_Form.Device_DataTable
                        Case 2
                    End Select
                    Position_Form.Dispose()

                Case Device_Type.Tower_Light
                    ' Tower light settings follow the same adopt-on-1 rule, touching only
                    ' Settings_Tower_Light_DataTable.
                    Tower_Light_Form = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Tower_Light_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Tower_Light_Form.ShowDialog()
                    Select Case Tower_Light_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Tower_Light_DataTable = Tower_Light_Form.Device_DataTable
                        Case 2
                    End Select
                    Tower_Light_Form.Dispose()

                Case Device_Type.Measure_Module
                    ' Only Settings_Measure_Module_DataTable can change in this branch.
                    Measure_Form = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Measure_Module_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Measure_Form.ShowDialog()
                    Select Case Measure_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Measure_Module_DataTable = Measure_Form.Device_DataTable
                        Case 2
                    End Select
                    Measure_Form.Dispose()

                Case Device_Type.Socket_Tray
                    ' This branch updates only Settings_Socket_Tray_DataTable;
                    ' Settings_Socket_DataTable is changed solely by the tool branch above.
                    Socket_Tray_Form = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Socket_Tray_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Socket_Tray_Form.ShowDialog()
                    Select Case Socket_Tray_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Socket_Tray_DataTable = Socket_Tray_Form.Device_DataTable
                        Case 2
                    End Select
                    Socket_Tray_Form.Dispose()

                Case Device_Type.ASD
                    ' On result 1 the ASD dialog's Device_DataTable replaces
                    ' Settings_ASD_DataTable.
                    ASD_Form = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_ASD_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    ASD_Form.ShowDialog()
                    Select Case ASD_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_ASD_DataTable = ASD_Form.Device_DataTable
                        Case 2
                    End Select
                    ASD_Form.Dispose()

                Case Device_Type.Vision
                    ' Vision edits are adopted into Settings_Vision_DataTable only on result 1.
                    Vision_Form = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Vision_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Vision_Form.ShowDialog()
                    Select Case Vision_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Vision_DataTable = Vision_Form.Device_DataTable
                        Case 2
                    End Select
                    Vision_Form.Dispose()

                Case Device_Type.AudioReader
                    ' Device_Type.AudioReader pairs with Settings_Audio_DataTable, so the enum
                    ' member and the table name do not match word for word.
                    Audio_Form = New Main_Device_Settings(Settings_Current_Device_ID, Settings_Current_Device_Name, Settings_Current_Device_Type, Settings_Audio_DataTable, Settings_IO_Box_DataTable, Tool_Driver_Name, Nothing)
                    Audio_Form.ShowDialog()
                    Select Case Audio_Form.Device_Result
                        Case 0
                        Case 1
                            Settings_Audio_DataTable = Audio_Form.Device_DataTable
                        Case 2
                    End Select
                    ' After this last branch the handler returns without refreshing
                    ' Hardware_Data_GridView, even when a table was replaced.
                    Audio_Form.Dispose()

            End Select
        End If
    End Sub


End Class
