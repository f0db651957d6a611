' Copies the device selected in the settings grid into a new device entry of the same type. The
' row is read from Settings_Device_GridView into the shared Settings_Current_Device_* fields, and
' the user must confirm. For each device type the source's settings row is fetched by name from
' that type's table, re-added under a derived name, and then registered in
' Settings_Device_DataTable with a new ID. Each type has its own cap on the count returned by
' Check_Device_Count, so a copy can be refused after confirmation. Every prompt and warning takes
' its caption and text from the resource manager rm.
Imports TELVIRIX_Logger.Logger
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region " Copy Hardware "

    ''' <summary>
    ''' Handles the Copy Hardware bar button. Every path ends in a message box or a pair of add
    ''' calls, and nothing is written unless the user answers Yes and the type's cap is not
    ''' exceeded.
    ''' </summary>
    Private Sub Copy_Hardware_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Copy_Hardware_BarButtonItem.ItemClick
        '複製使用者選取的設備設定

        Dim new_name As String
        Dim newtype As Integer
        Dim newID As Integer


        '確認表中是否有任何資料，若有則新設備ID=資料筆數+1
        If Settings_Device_DataTable.Rows.Count > 0 Then
            Dim view As GridView = Settings_Device_GridView
            ' The three focused-row cells are stored in form-level fields before the user
            ' confirms, so they keep this selection even if the copy is later declined or refused.
            Settings_Current_Device_ID = CInt(view.GetRowCellValue(view.FocusedRowHandle, ""))
            Settings_Current_Device_Type = CInt(view.GetRowCellValue(view.FocusedRowHandle, ""))
            Settings_Current_Device_Name = view.GetRowCellValue(view.FocusedRowHandle, "").ToString()

            Dim confirm_args As New XtraMessageBoxArgs()
            confirm_args.Caption = rm.GetString("")
            ' The prompt is built from two resource strings with the source device's name placed
            ' between them.
            confirm_args.Text = rm.GetString("") & Settings_Current_Device_Name & rm.GetString("")
            confirm_args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
            ' Wraps the handle of the system warning icon, and the same icon is used for every
            ' message box in this handler.
            confirm_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

            ' Only a Yes answer continues, and any other result leaves both tables untouched.
            If XtraMessageBox.Show(confirm_args) = DialogResult.Yes Then
                ' The ID comes from the row count, not from the existing IDs: with 5 device rows
                ' the copy gets ID 6.
                newID = Settings_Device_DataTable.Rows.Count + 1

                newtype = Settings_Current_Device_Type

                ' The copy's name comes from Copy_Device_Name_Check applied to the source name.
                ' That result, not the source name, is what both add calls below receive.
                new_name = Copy_Device_Name_Check(Settings_Current_Device_Name)

                ' Caps differ by type: Tool, IO Box, Measure Module, Socket Tray, ASD, Vision and
                ' audio refuse above 7, while Barcode Scanner, Card Reader, Protocol Module,
                ' Position Module and Tower Light refuse above 3. A type with no Case here falls
                ' through silently with nothing added.
                Select Case newtype  '依照不同的設備類型，安排設定檔案
                    Case Device_Type.Tool 'Tool
                        ' Refusal happens only when Check_Device_Count returns more than 7, so a
                        ' return of 7 still allows the copy and a return of 8 shows the warning.
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 7 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            ' The row is looked up by the source device's name in the Tool table,
                            ' so the name read from the grid must match the name stored there.
                            Dim data_array() As String = Read_Device_Data_From_DT(Settings_Tool_DataTable, Settings_Current_Device_Name)
                            ' Elements 1 to 10 are forwarded in order and element 0 is not passed,
                            ' because the new name fills the first argument instead.
                            Add_Tool_Data_Transfer(new_name, data_array(1), data_array(2), data_array(3), data_array(4), data_array(5), data_array(6), data_array(7), data_array(8), data_array(9), data_array(10))
                            ' The device list entry is added only after the type-specific add, and
                            ' both sit inside the Else branch, so a refused copy adds nothing to
                            ' either table.
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.Barcode_Scanner '條碼掃描器
                        ' The smaller cap applies here: a Check_Device_Count result of 4 or more
                        ' refuses the copy.
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 3 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            Dim data_array() As String = Read_Device_Data_From_DT(Settings_Barcode_Scanner_DataTable, Settings_Current_Device_Name)
                            ' Uses the same shape as the Tool copy, taking elements 1 to 10 from
                            ' the Barcode Scanner table.
                            Add_Barcode_Scanner_Data_Transfer(new_name, data_array(1), data_array(2), data_array(3), data_array(4), data_array(5), data_array(6), data_array(7), data_array(8), data_array(9), data_array(10))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.Card_Reader 'Card Reader
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 3 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            Dim data_array() As String = Read_Device_Data_From_DT(Settings_Card_Reader_DataTable, Settings_Current_Device_Name)
                            Add_Card_Reader_Data_Transfer(new_name, data_array(1), data_array(2), data_array(3), data_array(4), data_array(5), data_array(6), data_array(7), data_array(8), data_array(9), data_array(10))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.IO_Box 'IO Box
                        ' IO Box shares the larger cap of 7 with Tool.
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 7 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            Dim data_array() As String = Read_Device_Data_From_DT(Settings_IO_Box_DataTable, Settings_Current_Device_Name)
                            ' Only elements 1 to 6 are forwarded for IO Box, so its settings array
                            ' must hold at least 7 entries.
                            Add_IO_Box_Data_Transfer(new_name, data_array(1), data_array(2), data_array(3), data_array(4), data_array(5), data_array(6))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.Protocol_Module 'Protocol Module
                        ' Protocol Module refuses when the count exceeds 3.
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 3 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            Dim data_array() As String = Read_Device_Data_From_DT(Settings_Protocol_Module_DataTable, Settings_Current_Device_Name)
                            ' Protocol Module copies only three settings after the name, elements
                            ' 1 to 3.
                            Add_Protocol_Module_Data_Transfer(new_name, data_array(1), data_array(2), data_array(3))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.Position_Module 'Position Module
                        ' Position Module refuses when the count exceeds 3.
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 3 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            Dim data_array() As String = Read_Device_Data_From_DT(Settings_Position_Module_DataTable, Settings_Current_Device_Name)
                            ' Elements 1, 3 and 4 go through CInt, so those fields must hold
                            ' numeric text, or the conversion throws before either add call runs.
                            Add_Position_Module_Data_Transfer(new_name, CInt(data_array(1)), data_array(2), CInt(data_array(3)), CInt(data_array(4)), data_array(5), data_array(6))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.Tower_Light 'Tower Light
                        ' Tower Light refuses when the count exceeds 3.
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 3 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            Dim data_array() As String = Read_Device_Data_From_DT(Settings_Tower_Light_DataTable, Settings_Current_Device_Name)
                            ' Element 1 is converted to Integer and element 2 is passed as text.
                            Add_Tower_Light_Data_Transfer(new_name, CInt(data_array(1)), data_array(2))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.Measure_Module 'Measure Module
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 7 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            Dim newdata() As String = Read_Device_Data_From_DT(Settings_Measure_Module_DataTable, Settings_Current_Device_Name)
                            ' Measure Module forwards elements 1 and 2 unchanged as strings.
                            Add_Measure_Module_Data_Transfer(new_name, newdata(1), newdata(2))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.Socket_Tray 'Socket Tray
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 7 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            '抓出這機台中 已設定的socket tray資料
                            Dim socket_data() As String = Read_Device_Data_From_DT(Settings_Socket_Tray_DataTable, Settings_Current_Device_Name)
                            ' As with Tower Light, element 1 must be numeric text for CInt, and
                            ' element 2 is passed as it is.
                            Add_Socket_Tray_Data_Transfer(new_name, CInt(socket_data(1)), socket_data(2))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.ASD 'ASD
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 7 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            Dim data_array() As String = Read_Device_Data_From_DT(Settings_ASD_DataTable, Settings_Current_Device_Name)
                            ' ASD forwards two string settings, elements 1 and 2.
                            Add_ASD_Data_Transfer(new_name, data_array(1), data_array(2))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.Vision 'Vision
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 7 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            Dim data_array() As String = Read_Device_Data_From_DT(Settings_Vision_DataTable, Settings_Current_Device_Name)
                            ' Vision follows the same two-field pattern as ASD.
                            Add_Vision_Data_Transfer(new_name, data_array(1), data_array(2))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                    Case Device_Type.AudioReader 'audio
                        If Check_Device_Count(Settings_Device_DataTable, newtype) > 7 Then
                            Dim msg_args As New XtraMessageBoxArgs()
                            msg_args.Caption = rm.GetString("")
                            msg_args.Text = rm.GetString("")
                            msg_args.Buttons = New DialogResult() {DialogResult.OK}
                            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            XtraMessageBox.Show(msg_args)
                        Else
                            Dim data_array() As String = Read_Device_Data_From_DT(Settings_Audio_DataTable, Settings_Current_Device_Name)
                            ' The audio type reads from Settings_Audio_DataTable and forwards
                            ' elements 1 and 2.
                            Add_Audio_Data_Transfer(new_name, data_array(1), data_array(2))
                            Add_Device_Data_Transfer(newID, newtype, new_name)
                        End If

                End Select
            End If

        Else
            ' Reached only when the device table has no rows, so no selection is read and no
            ' confirmation is asked.
            Dim msg_args As New XtraMessageBoxArgs()
            msg_args.Caption = rm.GetString("")
            msg_args.Text = rm.GetString("")
            msg_args.Buttons = New DialogResult() {DialogResult.OK}
            msg_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
            XtraMessageBox.Show(msg_args)

        End If

    End Sub


#End Region

End Class
