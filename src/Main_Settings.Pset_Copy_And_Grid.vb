' Handles the Pset grid on the settings form: it copies the focused Pset to a new ID and name,
' closes the copy panel, tracks the focused row, and opens a Pset settings dialog on double-click.
' The fields Settings_Current_Pset_ID, Settings_Current_Pset_Name and Settings_Current_Pset_Type
' are shared state that each handler rewrites from the focused grid row before using it. The copy
' reads one row from Settings_Pset_DataTable and, for type 0 only, one Settings_Hotspot_DataTable
' row per socket, then passes their fields to Add_Pset_Data_Transfer and
' Add_Hotspot_Data_Transfer. The double-click handler replaces the form's DataTables with the
' dialog's tables and rebinds the grid only when the dialog result is 1.
Imports DevExpress.XtraEditors
Imports System.Net.Sockets
Imports HslCommunication.Profinet
Imports HslCommunication.Profinet.AllenBradley

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ' ============================================================================
    ' MEMBER VARIABLE DEFINITIONS
    ' ============================================================================

    ''' <summary>
    ''' 確認複製Pset
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Copy_Pset_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Copy_Pset_Confirm_SimpleButton.Click
        ' A local alias of the form's grid view, so the source Pset is taken from whichever row is
        ' focused when the confirm button is pressed.
        Dim Pset_Data_GridView As DevExpress.XtraGrid.Views.Grid.GridView = Me.Pset_Data_GridView
        Dim New_Pset_ID As Integer
        Dim New_Pset_Name As String
        Dim Pset_Data_Array() As String
        Dim Pset_Data_Flag As Boolean
        Dim Hotspot_Data_Array() As String
        Dim Hotspot_Data_Flag As Boolean
        Dim Socket_Num As Integer
        Dim Loop1 As Integer

        ' The current Pset fields are read again from the focused row here rather than taken from
        ' the FocusedRowObjectChanged values. The copy therefore always uses the row on screen at
        ' click time.
        Settings_Current_Pset_ID = Pset_Data_GridView.GetRowCellValue(Pset_Data_GridView.FocusedRowHandle, "Pset_ID")
        Settings_Current_Pset_Name = Pset_Data_GridView.GetRowCellValue(Pset_Data_GridView.FocusedRowHandle, "Pset_Name").ToString
        Settings_Current_Pset_Type = Pset_Data_GridView.GetRowCellValue(Pset_Data_GridView.FocusedRowHandle, "Pset_Type")

        '建立新Pset
        New_Pset_ID = CInt(Copy_Pset_ID_ComboBoxEdit.Text)
        ' CInt throws InvalidCastException if the combo text is not a number. The name passes
        ' through Copy_Pset_Name_Check before it is used.
        New_Pset_Name = Copy_Pset_Name_Check(Copy_Pset_Name_TextEdit.Text)

        'Pset Data複製
        '讀取欲複製Pset data
        Pset_Data_Array = Read_Pset_Data_From_DT(Settings_Pset_DataTable, Settings_Current_Pset_ID)

        ' The source Pset must give exactly 14 fields. Fields 0 and 1 are not passed on: the new
        ' ID and name take their place, and fields 2 through 13 go across in order.
        Pset_Data_Flag = Pset_Data_Array.Length = 14

        If Pset_Data_Flag = True Then
            Add_Pset_Data_Transfer(New_Pset_ID, New_Pset_Name, Pset_Data_Array(2), Pset_Data_Array(3), Pset_Data_Array(4), Pset_Data_Array(5), Pset_Data_Array(6), Pset_Data_Array(7), Pset_Data_Array(8), Pset_Data_Array(9), Pset_Data_Array(10), Pset_Data_Array(11), Pset_Data_Array(12), Pset_Data_Array(13))
        Else
            ' On a wrong field count the handler returns before any hotspot copy and before the
            ' panel lines at the end. The copy panel stays shown and Pset_Data_PanelControl is not
            ' re-enabled.
            Exit Sub
        End If

        '複製Hotspot data
        '建list存hotsopt data
        Socket_Num = Pset_Data_Array(5)
        ' The socket count comes from field 5 of the Pset data, converted implicitly from string.
        ' Only type 0 copies hotspot rows; every other type copies the Pset row alone.
        Select Case Settings_Current_Pset_Type
            Case 0
                ' Socket numbers are 1-based. For example, Socket_Num = 3 reads sockets 1, 2 and
                ' 3. A count of 0 runs no iterations.
                For Loop1 = 0 To Socket_Num - 1
                    Hotspot_Data_Array = Read_Hotspot_Data_From_DT(Settings_Hotspot_DataTable, Settings_Current_Pset_ID, Loop1 + 1)

                    ' Each hotspot row must have 19 fields. Fields 0 and 1 are replaced by the new
                    ' Pset ID and the socket number, and fields 2 through 18 are copied as read. A
                    ' socket whose row has another length is skipped silently, and the loop goes
                    ' on.
                    Hotspot_Data_Flag = Hotspot_Data_Array.Length = 19

                    If Hotspot_Data_Flag = True Then
                        Add_Hotspot_Data_Transfer(New_Pset_ID, Loop1 + 1, Hotspot_Data_Array(2), Hotspot_Data_Array(3), Hotspot_Data_Array(4), Hotspot_Data_Array(5), Hotspot_Data_Array(6), Hotspot_Data_Array(7), Hotspot_Data_Array(8), Hotspot_Data_Array(9), Hotspot_Data_Array(10), Hotspot_Data_Array(11), Hotspot_Data_Array(12), Hotspot_Data_Array(13), Hotspot_Data_Array(14), Hotspot_Data_Array(15), Hotspot_Data_Array(16), Hotspot_Data_Array(17), Hotspot_Data_Array(18))
                    End If
                Next
        End Select

        '關閉複製Pset panel
        Copy_Pset_PanelControl.Hide()
        ' Only reached after a successful Pset copy, so the grid panel is usable again once the
        ' copy is done.
        Pset_Data_PanelControl.Enabled = True
    End Sub

    ''' <summary>
    ''' 取消複製Pset
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Copy_Pset_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Copy_Pset_Cancel_SimpleButton.Click
        '關閉複製Pset panel
        Copy_Pset_PanelControl.Hide()
        ' Cancel writes nothing and leaves the current Pset fields as they were; it only restores
        ' the panels.
        Pset_Data_PanelControl.Enabled = True
    End Sub

    ''' <summary>
    ''' 選擇Pset Data
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Pset_Data_GridView_FocusedRowObjectChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles Pset_Data_GridView.FocusedRowObjectChanged
        ' DevExpress uses negative row handles for "no row" and for non-data rows such as group
        ' rows. Those cells are not read.
        Dim Grid_Row_flag As Boolean = e.FocusedRowHandle >= 0

        If Grid_Row_flag = True Then
            ' The sender is converted to GridView implicitly. Cell values are assigned without
            ' explicit conversion.
            Dim Pset_Data_GridView As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Settings_Current_Pset_ID = Pset_Data_GridView.GetRowCellValue(e.FocusedRowHandle, "Pset_ID")
            Settings_Current_Pset_Name = Pset_Data_GridView.GetRowCellValue(e.FocusedRowHandle, "Pset_Name").ToString
            Settings_Current_Pset_Type = Pset_Data_GridView.GetRowCellValue(e.FocusedRowHandle, "Pset_Type")
        Else
            ' Reset values when no data row is focused: ID 0, an empty name, and type -1. Type -1
            ' lies outside the values 0 through 6 that the double-click handler dispatches on.
            Settings_Current_Pset_ID = 0
            Settings_Current_Pset_Name = ""
            Settings_Current_Pset_Type = -1
        End If
    End Sub

    ''' <summary>
    ''' 雙擊Pset Data
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Pset_Data_GridView_DoubleClick(sender As Object, e As EventArgs) Handles Pset_Data_GridView.DoubleClick
        Dim Pset_Data_GridView As DevExpress.XtraGrid.Views.Grid.GridView
        Dim Focused_Row_Index As Integer
        Dim Focused_Row_Flag As Boolean
        Dim Settings_DataTable() As DataTable
        Dim Main_Pset_Settings1 As Main_Pset_Settings
        Dim Main_Pset_Settings2 As Main_Pset_Settings
        Dim Main_Pset_Settings3 As Main_Pset_Settings
        Dim Main_Pset_Settings4 As Main_Pset_Settings
        Dim Main_Pset_Settings5 As Main_Pset_Settings
        Dim Main_Pset_Settings6 As Main_Pset_Settings
        Dim Main_Pset_Settings7 As Main_Pset_Settings

        ' Checks that the table has rows and that the focused handle is a data row before its
        ' cells are read.
        Focused_Row_Flag = Settings_Pset_DataTable.Rows.Count > 0 AndAlso CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle >= 0

        If Focused_Row_Flag = True Then
            '讀取表單資料
            Pset_Data_GridView = sender

            '讀取目前pset index
            Settings_Current_Pset_ID = Pset_Data_GridView.GetRowCellValue(Pset_Data_GridView.FocusedRowHandle, "Pset_ID")
            Settings_Current_Pset_Name = Pset_Data_GridView.GetRowCellValue(Pset_Data_GridView.FocusedRowHandle, "Pset_Name").ToString
            ' These three fields are passed to the dialog constructor below. They must be set
            ' before any branch of the Select Case runs.
            Settings_Current_Pset_Type = Pset_Data_GridView.GetRowCellValue(Pset_Data_GridView.FocusedRowHandle, "Pset_Type")
            ' The focused row handle plus 1 is kept for restoring focus after the grid is rebound.
            ' It becomes row handle index - 1, so the same grid row is focused again whatever
            ' the Pset IDs are.
            Focused_Row_Index = Pset_Data_GridView.FocusedRowHandle + 1

            'pset_ID, pset_Name設定到各setting表單
            '更新下列表單
            ReDim Settings_DataTable(12)
            ' ReDim with upper bound 12 gives 13 slots, indices 0 to 12. Each slot is filled with
            ' one device settings table in this fixed order before the array goes to the dialog.
            Settings_DataTable(0) = Settings_Tool_DataTable
            Settings_DataTable(1) = Settings_Barcode_Scanner_DataTable
            Settings_DataTable(2) = Settings_Card_Reader_DataTable
            Settings_DataTable(3) = Settings_IO_Box_DataTable
            Settings_DataTable(4) = Settings_Protocol_Module_DataTable
            Settings_DataTable(5) = Settings_Position_Module_DataTable
            Settings_DataTable(6) = Settings_Tower_Light_DataTable
            Settings_DataTable(7) = Settings_Measure_Module_DataTable
            Settings_DataTable(8) = Settings_Socket_Tray_DataTable
            Settings_DataTable(9) = Settings_ASD_DataTable
            Settings_DataTable(10) = Settings_Vision_DataTable
            Settings_DataTable(11) = Settings_Audio_DataTable
            Settings_DataTable(12) = Settings_Device_DataTable

            ' All seven branches build the dialog with identical arguments. They differ only in
            ' which tables are taken back when Device_Result is 1. A type outside 0 through 6
            ' opens nothing.
            Select Case Settings_Current_Pset_Type
                Case 0 '燒錄
                    Main_Pset_Settings1 = New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Settings_DataTable, 0, 0, Settings_Socket_DataTable)
                    ' ShowDialog blocks until the dialog closes, so Device_Result and the dialog's
                    ' tables are read only after the user finishes.
                    Main_Pset_Settings1.ShowDialog()

                    ' Results 0 and 2 keep every form table unchanged; only result 1 takes the
                    ' dialog's tables.
                    Select Case Main_Pset_Settings1.Device_Result
                        Case 0
                        Case 1
                            '讀入Pset Barcode表單
                            Settings_Pset_DataTable = Main_Pset_Settings1.Pset_DataTable
                            Settings_Hotspot_DataTable = Main_Pset_Settings1.Hotspot_DataTable
                            Settings_Barcode_DataTable = Main_Pset_Settings1.Barcode_DataTable
                            Settings_Socket_DataTable = Main_Pset_Settings1.Socket_DataTable

                            '刷新pset data grid
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            Me.Pset_Data_GridView.FocusedRowHandle = Focused_Row_Index - 1
                        Case 2
                    End Select
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here after its results have been read.
                    Main_Pset_Settings1.Dispose()
                Case 1 'TELVIRIX
                    Main_Pset_Settings2 = New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Settings_DataTable, 0, 0, Settings_Socket_DataTable)
                    Main_Pset_Settings2.ShowDialog()

                    Select Case Main_Pset_Settings2.Device_Result
                        Case 0
                        Case 1
                            ' Types 1 to 4 take back only the Pset and Barcode tables, even though
                            ' the dialog also received the hotspot and socket tables.
                            Settings_Pset_DataTable = Main_Pset_Settings2.Pset_DataTable
                            Settings_Barcode_DataTable = Main_Pset_Settings2.Barcode_DataTable

                            '刷新pset data grid
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            Me.Pset_Data_GridView.FocusedRowHandle = Focused_Row_Index - 1
                        Case 2
                    End Select
                    Main_Pset_Settings2.Dispose()
                Case 2 'QC
                    Main_Pset_Settings3 = New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Settings_DataTable, 0, 0, Settings_Socket_DataTable)
                    Main_Pset_Settings3.ShowDialog()

                    Select Case Main_Pset_Settings3.Device_Result
                        Case 0
                        Case 1
                            Settings_Pset_DataTable = Main_Pset_Settings3.Pset_DataTable
                            Settings_Barcode_DataTable = Main_Pset_Settings3.Barcode_DataTable

                            '刷新pset data grid
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            Me.Pset_Data_GridView.FocusedRowHandle = Focused_Row_Index - 1
                        Case 2
                    End Select
                    Main_Pset_Settings3.Dispose()
                Case 3 'Image
                    Main_Pset_Settings4 = New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Settings_DataTable, 0, 0, Settings_Socket_DataTable)
                    Main_Pset_Settings4.ShowDialog()

                    Select Case Main_Pset_Settings4.Device_Result
                        Case 0
                        Case 1
                            Settings_Pset_DataTable = Main_Pset_Settings4.Pset_DataTable
                            Settings_Barcode_DataTable = Main_Pset_Settings4.Barcode_DataTable

                            '刷新pset data grid
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            Me.Pset_Data_GridView.FocusedRowHandle = Focused_Row_Index - 1
                        Case 2
                    End Select
                    Main_Pset_Settings4.Dispose()
                Case 4 'RF Reader
                    Main_Pset_Settings5 = New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Settings_DataTable, 0, 0, Settings_Socket_DataTable)
                    Main_Pset_Settings5.ShowDialog()

                    Select Case Main_Pset_Settings5.Device_Result
                        Case 0
                        Case 1
                            Settings_Pset_DataTable = Main_Pset_Settings5.Pset_DataTable
                            Settings_Barcode_DataTable = Main_Pset_Settings5.Barcode_DataTable

                            '刷新pset data grid
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            Me.Pset_Data_GridView.FocusedRowHandle = Focused_Row_Index - 1
                        Case 2
                    End Select
                    Main_Pset_Settings5.Dispose()
                Case 5 '燒錄測試
                    Main_Pset_Settings6 = New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Settings_DataTable, 0, 0, Settings_Socket_DataTable)
                    Main_Pset_Settings6.ShowDialog()

                    Select Case Main_Pset_Settings6.Device_Result
                        Case 0
                        Case 1
                            ' Types 5 and 6 take back only the Pset table; the barcode table stays
                            ' as it was before the dialog.
                            Settings_Pset_DataTable = Main_Pset_Settings6.Pset_DataTable

                            '刷新pset data grid
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            Me.Pset_Data_GridView.FocusedRowHandle = Focused_Row_Index - 1
                        Case 2
                    End Select
                    Main_Pset_Settings6.Dispose()
                Case 6 'RF Writer
                    Main_Pset_Settings7 = New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Settings_DataTable, 0, 0, Settings_Socket_DataTable)
                    Main_Pset_Settings7.ShowDialog()

                    Select Case Main_Pset_Settings7.Device_Result
                        Case 0
                        Case 1
                            Settings_Pset_DataTable = Main_Pset_Settings7.Pset_DataTable

                            '刷新pset data grid
                            Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                            ' Restores focus to the same grid row handle as before the dialog. For
                            ' example, handle 2 was stored as 3 and is set back to 2.
                            Me.Pset_Data_GridView.FocusedRowHandle = Focused_Row_Index - 1
                        Case 2
                    End Select
                    ' Disposed on every result, including 0 and 2, once the branch has finished
                    ' with the dialog.
                    Main_Pset_Settings7.Dispose()
            End Select
        End If
    End Sub
End Class
