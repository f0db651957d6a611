' Copies the in-memory settings DataTables into the settings form's editors. Device combo boxes
' are refilled with names from each device table, and station fields are read from a positional
' string array. Barcode names fill the identification and per-slot selection combo boxes, and jobs
' and their steps are rebuilt as a tree list. Device and Pset grids are bound straight to their
' tables. In Display_Station_Data each device list is filled before the saved device name is
' written into that combo box's Text. If the station record is empty, a default station row is
' added instead of showing values.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm


    ' 顯示Station資料
    Private Sub Display_Station_Data()
        'Barcode_Scanner
        Station_Start_Select_Device_ComboBoxEdit.Properties.Items.Clear()
        ' Read_Device_Name turns a device table into an array of names, which is added to the
        ' combo box in array order.
        Dim Barcode_Scanner_Data() As String
        Barcode_Scanner_Data = Read_Device_Name(Settings_Barcode_Scanner_DataTable)

        ' The Items list was cleared just above, so calling this method again replaces the entries
        ' rather than adding duplicates.
        For i As Integer = 0 To Barcode_Scanner_Data.Length - 1
            Station_Start_Select_Device_ComboBoxEdit.Properties.Items.Add(Barcode_Scanner_Data(i))
        Next

        'Card Reader
        Station_Login_Device_ComboBoxEdit.Properties.Items.Clear()
        Dim Card_Reader_Data() As String
        Card_Reader_Data = Read_Device_Name(Settings_Card_Reader_DataTable)

        For i As Integer = 0 To Card_Reader_Data.Length - 1
            Station_Login_Device_ComboBoxEdit.Properties.Items.Add(Card_Reader_Data(i))
        Next

        'Load Tower Light Device
        Station_Tower_Light_Device_ComboBoxEdit.Properties.Items.Clear()
        Dim Device_Data() As String
        Device_Data = Read_Device_Name(Settings_Tower_Light_DataTable)

        For i As Integer = 0 To Device_Data.Length - 1
            Station_Tower_Light_Device_ComboBoxEdit.Properties.Items.Add(Device_Data(i))
        Next

        'Load IO Box Device
        Job_Signal_Device_ComboBoxEdit.Properties.Items.Clear()
        Dim IO_Box_Data() As String
        IO_Box_Data = Read_Device_Name(Settings_IO_Box_DataTable)

        For i As Integer = 0 To IO_Box_Data.Length - 1
            Job_Signal_Device_ComboBoxEdit.Properties.Items.Add(IO_Box_Data(i))
        Next

        'Station
        Dim Station_Data() As String
        ' The result is read by position. A non-empty element 0 marks that a station record
        ' exists. Element 1 is the name, 2 the start-select mode, 3 the start device and 4 a
        ' comma-joined login mode and default user. Later elements hold further modes, device
        ' names and the logo.
        Station_Data = Read_Station_Data_From_DT(Settings_Station_DataTable)

        'Check Station Data
        If Station_Data(0) <> "" Then
            Station_Name_TextEdit.Text = Station_Data(1)

            'Start_Select_Mode
            Station_Start_Select_Mode_ComboBoxEdit.SelectedIndex = CInt(Station_Data(2))

            ' Modes 0 and 2 hide the job barcode select and settings buttons, and any other index
            ' shows them. For example, a stored "1" gives index 1, which falls to Case Else, so
            ' both items become visible.
            Select Case Station_Start_Select_Mode_ComboBoxEdit.SelectedIndex
                Case 0, 2
                    Job_Barcode_Select_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Job_Barcode_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Case Else
                    Job_Barcode_Select_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Job_Barcode_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End Select

            'Start_Select_Device
            Station_Start_Select_Device_ComboBoxEdit.Text = Station_Data(3)

            'Login Data
            Dim Login_Data() As String = Station_Data(4).Split(",")

            ' For a value such as "2,Admin", Login_Data(0) is "2" and sets the login mode to 2. If
            ' that text is not numeric, CInt throws and the mode falls back to index 1.
            Try
                Station_Login_Mode_ComboBoxEdit.SelectedIndex = CInt(Login_Data(0))
            Catch ex As Exception
                Station_Login_Mode_ComboBoxEdit.SelectedIndex = 1
            End Try

            'Display Default User
            Try
                ' If element 4 has no comma, Split returns a single element. Index 1 then throws,
                ' and the default user becomes an empty string.
                Settings_Default_User = Login_Data(1)
            Catch ex As Exception
                Settings_Default_User = ""
            End Try

            'Login_Device
            Station_Login_Device_ComboBoxEdit.Text = Station_Data(5)
            ' These conversions have no fallback, so each field must hold integer text for the
            ' method to finish.
            Station_Logout_Mode_ComboBoxEdit.SelectedIndex = CInt(Station_Data(6))
            Station_Shift_ComboBoxEdit.SelectedIndex = CInt(Station_Data(7))
            Station_Tower_Light_Mode_ComboBoxEdit.SelectedIndex = CInt(Station_Data(8))
            Station_Tower_Light_Device_ComboBoxEdit.Text = Station_Data(9)
            Station_Logo_Mode_ComboBoxEdit.SelectedIndex = CInt(Station_Data(10))
            Settings_Station_Logo = Station_Data(11)
            Station_Language_ComboBoxEdit.SelectedIndex = CInt(Station_Data(8))

            '畫面設定
            Station_Main_View_ComboBoxEdit.SelectedIndex = CInt(Station_Data(13))
            Station_Job_Information_ComboBoxEdit.SelectedIndex = CInt(Station_Data(14))
            'Multi_User
            Station_Multi_User_ComboBoxEdit.SelectedIndex = CInt(Station_Data(15))
            'Default_Job
            Default_Job_ID = CInt(Station_Data(16))

            '其他設定
            Station_Settings_Path_ButtonEdit.Text = After_Settings_Path
            ' The path fields and the startup selection come from form-level values, not from the
            ' station table.
            Station_Data_Path_ButtonEdit.Text = After_Data_Path
            Station_Pic_Path_ButtonEdit.Text = After_Pic_Path
            Station_Log_Path_ButtonEdit.Text = After_Log_Path
            Station_Startup_ComboBoxEdit.SelectedIndex = Startup
        Else
            '將預設Station_Data寫入
            Add_Station_Data_Transfer(Settings_Station_DataTable.Rows.Count + 1, rm.GetString("Default_Station_Name"), 0, "", 1, "", 0, 0, 0, "", 0, "", 0, 0, 0, 0, 0)
        End If

        'Load Screen Protect TimeEdit
        Station_Screen_Protect_TimeSpanEdit.EditValue = INI.GetStrFromINI("Setting", "Screen_Protect_Time", "0:01:00", Application.StartupPath & "\Parameters.ini")
    End Sub

    '顯示Device資料
    Private Sub Display_Device_Data()
        '顯示 Device Data
        Device_GridControl.DataSource = Settings_Device_DataTable
    End Sub

    '顯示Barcode資料
    Private Sub Display_Barcode_Data()
        'Load Barcode Name
        Dim Barcode_Data() As String

        ' An empty first name is treated as "no barcodes", so only the blank entries added below
        ' remain.
        Barcode_Data = Read_Barcode_Name(Settings_Barcode_DataTable)

        Job_Identification_Code_ComboBoxEdit.Properties.Items.Clear()
        ' The leading blank item gives a way to choose no identification code.
        Job_Identification_Code_ComboBoxEdit.Properties.Items.Add("")

        'Load Barcode Item
        For i As Integer = 0 To Settings_Job_Barcode_Selection.Length - 1
            ' There is one selection combo box for each element of Settings_Job_Barcode_Selection,
            ' indexed the same way, and each also starts with a blank item.
            Job_Barcode_Selection_ComboBoxEdit(i).Properties.Items.Clear()
            Job_Barcode_Selection_ComboBoxEdit(i).Properties.Items.Add("")
        Next

        If Barcode_Data(0) <> "" Then
            For i As Integer = 0 To Barcode_Data.Length - 1
                ' Every name goes into the identification box and into every selection box, so all
                ' of them list the barcodes in the same order after the blank.
                Job_Identification_Code_ComboBoxEdit.Properties.Items.Add(Barcode_Data(i))

                For j As Integer = 0 To Settings_Job_Barcode_Selection.Length - 1
                    Job_Barcode_Selection_ComboBoxEdit(j).Properties.Items.Add(Barcode_Data(i))
                Next
            Next
        End If
    End Sub

    '顯示Pset資料
    Private Sub Display_Pset_Data()
        '顯示 Pset Data
        Pset_GridControl.DataSource = Settings_Pset_DataTable
    End Sub

    '顯示Job資料
    Private Sub Display_Job_Data()
        ' Job_DeviceText_ID holds each row's Job_ID value.
        Dim Number_Of_Job, Job_DeviceText_ID, Step_Rows_Length As Integer
        Dim Job_TreeListNode As DevExpress.XtraTreeList.Nodes.TreeListNode

        'Clear TreeList Rows
        Job_Overview_TreeList.Nodes.Clear()

        'Load Default Job ID
        Station_Default_Job_ComboBoxEdit.Properties.Items.Clear()
        ' The blank first entry means no default job, so an item's position is one past the row
        ' index, not the Job_ID itself.
        Station_Default_Job_ComboBoxEdit.Properties.Items.Add("")

        'Load Job Name
        Number_Of_Job = Settings_Job_DataTable.Rows.Count

        If Number_Of_Job > 0 Then
            'Reload Data
            For i As Integer = 0 To Number_Of_Job - 1
                'Load Job Data
                Job_DeviceText_ID = CInt(Settings_Job_DataTable.Rows(i)("Job_ID").ToString)
                ' The Job_ID is added as an integer, in the same row order as the tree nodes.
                Station_Default_Job_ComboBoxEdit.Properties.Items.Add(Job_DeviceText_ID)

                'Create Job TreeList
                Job_TreeListNode = Create_Job_Node(Job_Overview_TreeList, Job_DeviceText_ID, False)

                '取這個Job有幾筆資料
                Step_Rows_Length = Read_Step_Data_Length(Settings_Step_DataTable, Job_DeviceText_ID)

                'Create Step TreeList
                For j As Integer = 0 To Step_Rows_Length - 1
                    ' Step numbers are 1-based. For example, a job with three step rows gets child
                    ' nodes for steps 1, 2 and 3.
                    Create_Step_Node(Job_Overview_TreeList, Job_TreeListNode, Job_DeviceText_ID, j + 1, False)
                Next
            Next

            'Focus First Job
            Job_Overview_TreeList.FocusedNode = Job_Overview_TreeList.Nodes(0)
            ' Focus and the tab reset happen only when at least one job node exists, because
            ' Nodes(0) needs a first node.
            Job_Settings_XtraTabControl.SelectedTabPageIndex = 0
        End If

        ' The job layout is enabled whether or not any jobs were loaded.
        Job_Settings_LayoutControl.Enabled = True
    End Sub
End Class
