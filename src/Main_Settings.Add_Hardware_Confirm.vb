' Handles the confirm button of the add-hardware panel: it reads the chosen type and the trimmed
' name, refuses an empty name, and sends any index that matches no listed Device_Type member to
' Case Else. For a listed type it refuses a name already in Settings_Device_DataTable, then
' refuses the type if Check_Device_Count reports more than its limit (7 for some types, 3 for
' others), each time with a warning box. On success it writes the general device row through
' Add_Device_Data_Transfer and then a type-specific row with fixed starting values. Barcode
' scanner, card reader, IO box and tower light also rebuild their selection combo box. Every
' refusal exits before the panel is hidden, so it stays up for correction.
Imports System.Text
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Every branch of the Select repeats the same sequence: duplicate-name check, count-limit
    ''' check, the general write, the type-specific write and then closing the panel. Branches
    ''' differ only in the limit, the transfer call and its values, and whether a combo box is
    ''' rebuilt. A change to the checks or the closing steps has to be copied into every branch to
    ''' keep them consistent.
    ''' </summary>
    Private Sub Add_Hardware_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Add_Hardware_Confirm_SimpleButton.Click
        '确认添加新Hardware
        Dim Device_Number As Integer
        Dim Device_Sequence As Integer
        Dim Device_Name As String
        ' Find_Same_Name holds the result of Check_Device_Name for the trimmed name. True makes
        ' the branch warn and leave before any write.
        Dim Find_Same_Name As Boolean
        Dim Find_Same_Name_XtraMessageBoxArgs As DevExpress.XtraEditors.XtraMessageBoxArgs
        ' Check_CardType is True when the per-type count from Check_Device_Count is above the
        ' branch's limit. That limit is 7 or 3, depending on the type.
        Dim Check_CardType As Boolean
        Dim Check_CardType_XtraMessageBoxArgs As DevExpress.XtraEditors.XtraMessageBoxArgs
        ' Device_Name_List and Index are used only by the branches that refill a combo box. They
        ' hold the names read back from that type's settings table.
        Dim Device_Name_List() As String
        Dim Index As Integer

        '------------------------获取设备数量--------------------
        Device_Number = Settings_Device_DataTable.Rows.Count + 1

        ' SelectedIndex is compared directly against Device_Type members in the Select below. The
        ' order of the items in Add_Hardware_Type_ComboBoxEdit must therefore line up with the
        ' values of those members, or a choice would be handled as a different type.
        Device_Sequence = Add_Hardware_Type_ComboBoxEdit.SelectedIndex
        ' An empty name is refused like a missing type: nothing is written and the panel stays open.
        If Add_Hardware_Name_TextEdit.Text.Trim = "" Then Exit Sub

        ' Each branch reads Add_Hardware_Name_TextEdit.Text.Trim again for its checks. Device_Name
        ' is assigned only after both checks pass, so the name that is written is the same trimmed
        ' text that was checked.
        Select Case Device_Sequence
            ' Tool branch: limit 7, no combo box to rebuild.
            Case Device_Type.Tool
                'Tool
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                ' The whole Settings_Device_DataTable is searched, not a per-type table. The
                ' duplicate test is therefore not narrowed to this type by the caller.
                If Find_Same_Name = True Then
                    ' A new XtraMessageBoxArgs is built for each warning. Its caption, text,
                    ' single OK button and icon are set inside the With block and then passed to
                    ' XtraMessageBox.Show.
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        ' The message is the trimmed name followed by the localized
                        ' "Find_Same_Device_Name" text, so the user sees which name clashed.
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        ' The warning icon is made from the handle of the system warning icon, so
                        ' the box shows the standard warning symbol.
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    ' Show is modal. Exit Sub runs only after the user closes the box with OK.
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    ' Leaving here skips both writes, the panel hide and the ribbon re-enable, so
                    ' the user can change the name and confirm again.
                    Exit Sub
                End If

                ' The limit compares with ">" and not ">=". A count of 7 gives 7 > 7 = False and
                ' the add goes ahead; a count of 8 gives True and is refused.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 7
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' Device_Name is fixed here and passed to both transfer calls. This keeps the
                ' general row and the type row under the same name.
                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                ' The general device row is written before the type-specific row, with the number
                ' computed at the top of the method and SelectedIndex as its type.
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                ' The Tool row starts with 1 as its second argument, empty strings for the text
                ' fields and zeros for the three numeric ones.
                Add_Tool_Data_Transfer(Device_Name, 1, "", "", "", 0, 0, 0, "", "", "")

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                ' The ribbon is re-enabled only on this success path. Every earlier Exit Sub
                ' leaves its state as it was while the panel is open.
                RibbonControl.Enabled = True
            ' Barcode scanner branch: limit 3, so a count of 4 is refused. The scanner list in
            ' Station_Start_Select_Device_ComboBoxEdit is rebuilt after the add.
            Case Device_Type.Barcode_Scanner
                'Barcode Scanner
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' A count of 3 gives 3 > 3 = False and is accepted; a count of 4 is refused. This
                ' is a tighter limit than the Tool branch.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 3
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                ' The general row comes first here as well, followed by the scanner row with 0 as
                ' its second argument and 1030 as a numeric setting.
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                ' The runtime reads the baud rate as a number, so it starts at the device page's first rate.
                Add_Barcode_Scanner_Data_Transfer(Device_Name, 0, "", "9600", "", "", "", "", "", 1030, "")

                '------------------------显示已经添加的设备--------------------
                Station_Start_Select_Device_ComboBoxEdit.Properties.Items.Clear()
                ' The list is read from Settings_Barcode_Scanner_DataTable after the transfer
                ' call, so the combo box shows the table as that call left it. The Clear above
                ' stops earlier entries from being listed twice.
                Device_Name_List = Read_Device_Name(Settings_Barcode_Scanner_DataTable)
                ' An empty array gives Length - 1 = -1, so the loop body never runs and the combo
                ' box is left empty.
                For Index = 0 To Device_Name_List.Length - 1
                    Station_Start_Select_Device_ComboBoxEdit.Properties.Items.Add(Device_Name_List(Index))
                Next

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' Card reader branch: the same checks and limit 3 as the scanner. It passes 2 as the
            ' second argument and refills Card_Reader_Select_ComboBoxEdit instead.
            Case Device_Type.Card_Reader
                'Card Reader
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' Here too, the count must be 3 or less for the add to proceed.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 3
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                ' As in the other branches, the general row is written before the card reader row.
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                ' The runtime reads the baud rate as a number, so it starts at the device page's first rate.
                Add_Card_Reader_Data_Transfer(Device_Name, 2, "", "9600", "", "", "", "", "", 1030, "")

                '------------------------显示已经添加的设备--------------------
                Card_Reader_Select_ComboBoxEdit.Properties.Items.Clear()
                ' Names are read from Settings_Card_Reader_DataTable, not from the general device
                ' table. Only card readers appear in this combo box.
                Device_Name_List = Read_Device_Name(Settings_Card_Reader_DataTable)
                For Index = 0 To Device_Name_List.Length - 1
                    Card_Reader_Select_ComboBoxEdit.Properties.Items.Add(Device_Name_List(Index))
                Next

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' IO box branch: limit 7. After the add it refills IO_Box_Read_SerialPort_ComboBoxEdit
            ' with IO box names.
            Case Device_Type.IO_Box
                'IO Box
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' Up to a count of 7 passes; 8 or more is refused.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 7
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                ' The general row is written first, and then the IO box row, whose arguments are
                ' evaluated as its own comment describes.
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                ' The IO box type argument is read from Settings_IO_Box_DataTable while this
                ' call's arguments are evaluated, before the new IO box row is written.
                ' The runtime reads the port as a number: the device page's port for module type 0.
                Add_IO_Box_Data_Transfer(Device_Name, 0, Read_IO_Box_Type_From_DT(Settings_IO_Box_DataTable), "", "9128", 0, "")

                '------------------------显示已经添加的设备--------------------
                IO_Box_Read_SerialPort_ComboBoxEdit.Properties.Items.Clear()
                ' The names come from Settings_IO_Box_DataTable, read after the IO box transfer so
                ' the new name can be included.
                Device_Name_List = Read_Device_Name(Settings_IO_Box_DataTable)
                For Index = 0 To Device_Name_List.Length - 1
                    IO_Box_Read_SerialPort_ComboBoxEdit.Properties.Items.Add(Device_Name_List(Index))
                Next

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' Protocol module branch: limit 3. The type row gets the name and three empty strings,
            ' and no combo box is rebuilt.
            Case Device_Type.Protocol_Module
                'Protocol Module
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' The check uses the same ">" limit, so 3 passes and 4 is refused.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 3
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                ' Only the name carries a value in this row; the other three arguments start
                ' empty.
                Add_Protocol_Module_Data_Transfer(Device_Name, "", "", "")

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' Position module branch: limit 3, no combo box.
            Case Device_Type.Position_Module
                '位置模组
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' Up to 3 passes; 4 is refused.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 3
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                ' The display setting holds two digits, error display mode then sensor data, as the
                ' device page stores it (mode 1 and 0 here); the runtime reads both digits.
                Add_Position_Module_Data_Transfer(Device_Name, 0, "", 2, 10, "", "")

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' Tower light branch: limit 3. After the add it refills
            ' Tower_Light_Select_ComboBoxEdit from Settings_Tower_Light_DataTable.
            Case Device_Type.Tower_Light
                'Tower Light
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' A count of 3 passes; 4 is refused.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 3
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                ' The tower light row starts with 0 and an empty string after the name.
                Add_Tower_Light_Data_Transfer(Device_Name, 0, "")

                '------------------------显示已经添加的设备--------------------
                Tower_Light_Select_ComboBoxEdit.Properties.Items.Clear()
                ' This is read after Add_Tower_Light_Data_Transfer, so the list reflects the tower
                ' light table as that call left it.
                Device_Name_List = Read_Device_Name(Settings_Tower_Light_DataTable)
                For Index = 0 To Device_Name_List.Length - 1
                    Tower_Light_Select_ComboBoxEdit.Properties.Items.Add(Device_Name_List(Index))
                Next

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' Measure module branch: limit 7, no combo box. The type row starts with 0 and an
            ' empty string.
            Case Device_Type.Measure_Module
                'Measure Module
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' Up to 7 passes; 8 or more is refused.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 7
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                Add_Measure_Module_Data_Transfer(Device_Name, 0, "")

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' Socket tray branch: limit 7, no combo box.
            Case Device_Type.Socket_Tray
                'Socket Tray
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' The same limit of 7 applies here: 7 passes and 8 is refused.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 7
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                ' Type 0 holds "device,input mode,socket count,start index" as Socket_Tray_Settings
                ' writes it; the runtime reads all four fields.
                Add_Socket_Tray_Data_Transfer(Device_Name, 0, ",0,1,0")

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' ASD branch: limit 7, no combo box. The row starts with 0 and an empty string after
            ' the name.
            Case Device_Type.ASD
                'ASD
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' The count must not exceed 7.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 7
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                Add_ASD_Data_Transfer(Device_Name, 0, "")

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' Vision branch: limit 7, no combo box. Its starting values match the ASD and measure
            ' module rows.
            Case Device_Type.Vision
                'Vision
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' The count must not exceed 7.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 7
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                Add_Vision_Data_Transfer(Device_Name, 0, "")

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' AudioReader branch: limit 7, no combo box. The row is written through
            ' Add_Audio_Data_Transfer with 0 and an empty string.
            Case Device_Type.AudioReader
                '播放器
                Find_Same_Name = Check_Device_Name(Settings_Device_DataTable, Add_Hardware_Name_TextEdit.Text.Trim)
                If Find_Same_Name = True Then
                    Find_Same_Name_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Find_Same_Name_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = Add_Hardware_Name_TextEdit.Text.Trim & rm.GetString("Find_Same_Device_Name")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Find_Same_Name_XtraMessageBoxArgs)

                    Exit Sub
                End If

                ' The count must not exceed 7.
                Check_CardType = Check_Device_Count(Settings_Device_DataTable, Device_Sequence) > 7
                If Check_CardType = True Then
                    Check_CardType_XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    With Check_CardType_XtraMessageBoxArgs
                        .Caption = rm.GetString("Warning")
                        .Text = rm.GetString("")
                        .Buttons = New DialogResult() {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle())
                    End With
                    XtraMessageBox.Show(Check_CardType_XtraMessageBoxArgs)

                    Exit Sub
                End If

                Device_Name = Add_Hardware_Name_TextEdit.Text.Trim
                Add_Device_Data_Transfer(Device_Number, Device_Sequence, Device_Name)
                ' The type-specific row follows the general row written just above, as in every
                ' other branch.
                Add_Audio_Data_Transfer(Device_Name, 0, "")

                '隐藏FlyoutPanel
                Add_Hardware_FlyoutPanel.HidePopup()
                RibbonControl.Enabled = True
            ' An index that matches no listed member writes nothing. It leaves the panel, the
            ' ribbon and Add_Hardware_BarButtonItem as they were.
            Case Else
                Exit Sub
        End Select
        ' This is reached only when a listed branch finished without an early exit. The add button
        ' is re-enabled only after a device was actually written.
        Add_Hardware_BarButtonItem.Enabled = True
    End Sub
End Class
