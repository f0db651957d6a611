' Loads the station's configuration from prepared DataTables, database helpers and INI files into
' the form's fields, then brings up each configured device and fills the job selection lists.
' Everything runs in one pass of Initial, in a fixed order: plant and station settings come first,
' so the chosen culture exists before the barcode defaults at the end are localized. Then come the
' databases, IO boxes, position modules, tools, socket trays, ASD, vision and audio devices. Each
' device group reads a name list, sizes parallel arrays to it, fills each slot from that entry's
' row, and runs a start routine only when the matching work check returns True. All results live
' in form-level fields shared with the start routines and background workers.
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Ports
Imports System.Management
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTab
Imports HslCommunication
Imports HslCommunication.Profinet.Delta
Imports Microsoft.Win32
Imports Sygole.HFReader


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs top to bottom on the calling thread, and the 50 ms pause after each device start adds
    ''' up: ten started devices block for about half a second. Each section is guarded by a
    ''' non-empty first element of its read result. The guards are independent, so a blank station
    ''' row skips the station block while the database and device sections still run. A conversion
    ''' such as CInt with no Try around it throws out of Initial and stops every later section.
    ''' </summary>
    Private Sub Initial()
        ' Element 0 is the factory name and element 1 the plant name. Both are taken without
        ' checks, so the array must hold at least two entries.
        Dim Device_Data = Read_Plant_Data_From_DB()
        Factory_Name = Device_Data(0)

        Plant_Name = Device_Data(1)

        ' Fields are read by fixed position: 1 name, 2 start select mode, 3 scanner device, 4
        ' login settings, 5 login device, 6 to 14 modes and flags, 16 default job. When element 0
        ' is blank the whole station block is skipped and the station fields keep whatever values
        ' they had.
        Dim Station_Data = Read_Station_Data_From_DT(Station_DataTable)

        ' The screen saver time is kept where the station settings screen writes it.
        Station_Screen_Protect_Time = INI.GetStrFromINI("Setting", "Screen_Protect_Time", "0:01:00", Application.StartupPath & "\Parameters.ini")

        If Station_Data(0) <> "" Then
            Station_Name = Trim(Station_Data(1))

            Station_Start_Select_Mode = CInt(Station_Data(2))

            Station_Start_Select_Device = Station_Data(3)

            ' Field 4 holds "login mode,default user". For "2,admin" the mode is 2 and the user is
            ' admin. For "2" the missing second item throws, so the user becomes blank. For blank
            ' text CInt fails, so the mode falls back to 1.
            Dim Station_Start_Select_Array = Station_Data(4).Split(","c)

            Try
                Station_Login_Mode = CInt(Station_Start_Select_Array(0))
            Catch ex As Exception
                Station_Login_Mode = 1
            End Try

            Try
                Station_Default_User = Station_Start_Select_Array(1)
            Catch ex As Exception
                Station_Default_User = ""
            End Try

            Station_Login_Device = Station_Data(5)
            ' Unlike field 4, these conversions have no fallback: a non-numeric value throws out
            ' of Initial before any device is configured.
            Station_Barcode_Check_Mode = CInt(Station_Data(6))
            Station_Order_Mode = CInt(Station_Data(7))
            Station_Language_Type = CInt(Station_Data(8))
            Station_Tower_Light_Device = Station_Data(9)
            Station_Troubleshooting_Mode = CInt(Station_Data(10))
            Station_Logo = Station_Data(11)

            Station_Login_Information_Reserve = CInt(Station_Data(12))

            Station_Main_View = CInt(Station_Data(13))

            Station_Job_Information_Reserve = CInt(Station_Data(14))

            Station_Default_Job = CInt(Station_Data(16))

            ' Mode 5 pulls the count, identify index and name for multi-barcode input. Each value
            ' sits in its own Try, so one bad entry leaves only that field at its previous value
            ' while the others still load. Nothing is read when INI.FileIsExist reports the path
            ' missing.
            If Station_Start_Select_Mode = 5 Then
                If INI.FileIsExist(Settings_Path & "") Then
                    Dim Multi_Barcode_Data = Read_Multi_Barcode_Data_From_DB()
                    Try
                        Multi_Barcode_Count = CInt(Multi_Barcode_Data(0))
                    Catch ex As Exception
                    End Try
                    Try
                        Job_Identify_Index = CInt(Multi_Barcode_Data(1))
                    Catch ex As Exception
                    End Try
                    Try
                        Multi_Barcode_Name = Multi_Barcode_Data(2)
                    Catch ex As Exception
                    End Try
                End If
            End If

            ' Order mode 0 shows the first three job list panel buttons and hides the fourth and
            ' fifth, while mode 1 shows all five. Any other value leaves the buttons as the
            ' designer set them. The buttons collection must hold at least five entries or this
            ' throws.
            Select Case Station_Order_Mode
                Case 0
                    Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(0).Properties.Visible = True
                    Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(1).Properties.Visible = True
                    Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(2).Properties.Visible = True
                    Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(3).Properties.Visible = False
                    Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(4).Properties.Visible = False
                Case 1
                    Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(0).Properties.Visible = True
                    Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(1).Properties.Visible = True
                    Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(2).Properties.Visible = True
                    Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(3).Properties.Visible = True
                    Job_List_FlyoutPanel.OptionsButtonPanel.Buttons(4).Properties.Visible = True
            End Select
            ' The work view page is shown whatever the order mode, as long as the station row
            ' exists.
            Main_NavigationFrame.SelectedPage = Work_View_NavigationPage

            ' The stored value passes through CInt, so the default "0" yields 0 and non-numeric
            ' text throws.
            Count_Confirmed_Signal = CInt(INI.GetStrFromINI("", "", "0", Settings_Path & ""))

            ' A logo name is joined to Pic_Path. The file is copied into a MemoryStream before
            ' Image.FromStream, because a GDI+ image needs its source stream kept open for its
            ' whole life. Loading from memory lets the file stream be closed in Finally without
            ' leaving the file locked.
            If Station_Logo <> "" Then
                Dim Logo_FullName As String = Pic_Path & "" & Station_Logo
                If INI.FileIsExist(Logo_FullName) Then
                    Dim MyFileStream As FileStream
                    MyFileStream = New FileStream(Logo_FullName, FileMode.Open, FileAccess.Read)
                    Dim Logo_Image As Image
                    Try
                        Dim Logo_MemoryStream As New MemoryStream()
                        MyFileStream.CopyTo(Logo_MemoryStream)
                        Logo_MemoryStream.Position = 0
                        Logo_Image = Image.FromStream(Logo_MemoryStream)
                        Logo_PictureEdit.Image = Logo_Image
                    Finally
                        MyFileStream.Close()
                        MyFileStream.Dispose()
                    End Try
                Else
                    ' With no logo file, the built-in logo resource is used only when
                    ' Database_Type in Database_Setting.ini trims to "0". For any other value the
                    ' picture keeps its current image.
                    Dim strDBType As String
                    strDBType = INI.GetStrFromINI("Station", "Database_Type", "", Settings_Path & "\Database_Setting.ini")
                    If Trim(strDBType) = "0" Then
                        Logo_PictureEdit.Image = My.Resources.TORSATRA_Logo
                    End If
                End If
            Else
                ' Same fallback as above, for a station with no logo name at all.
                Dim strDBType As String
                strDBType = INI.GetStrFromINI("Station", "Database_Type", "", Settings_Path & "\Database_Setting.ini")
                If Trim(strDBType) = "0" Then
                    Logo_PictureEdit.Image = My.Resources.TORSATRA_Logo
                End If
            End If

            If Station_Start_Select_Device <> "" Then
                ' The scanner row is found by the device name from field 3 and read by position:
                ' name, type, serial settings 2 to 7, Ethernet address and port 8 and 9, extra
                ' properties 10. Both the serial and the Ethernet values are stored, and the
                ' device type is handed to the background worker.
                Dim Barcode_Scanner_Data = Read_Barcode_Scanner_Data_From_DT(Barcode_Scanner_DataTable, Station_Start_Select_Device)
                If Barcode_Scanner_Data(0) <> "" Then
                    Barcode_Scanner_Device_Name = Barcode_Scanner_Data(0)
                    Barcode_Scanner_Device_Type = CInt(Barcode_Scanner_Data(1))
                    Barcode_Scanner_PortName = Barcode_Scanner_Data(2)
                    Barcode_Scanner_BaudRate = CInt(Barcode_Scanner_Data(3))
                    Barcode_Scanner_Parity = Barcode_Scanner_Data(4)
                    Barcode_Scanner_DataBits = Barcode_Scanner_Data(5)
                    Barcode_Scanner_StopBits = Barcode_Scanner_Data(6)
                    Barcode_Scanner_NewLine = Barcode_Scanner_Data(7)
                    Barcode_Scanner_Ethernet_IP = Barcode_Scanner_Data(8)
                    Barcode_Scanner_Ethernet_Port = Barcode_Scanner_Data(9)
                    Barcode_Scanner_Properties = Barcode_Scanner_Data(10)
                    ' RunWorkerAsync throws InvalidOperationException when the worker is already
                    ' busy. The empty Catch lets a repeated Initial carry on with the rest of
                    ' setup.
                    Try
                        Barcode_Scanner_Start_BackgroundWorker.RunWorkerAsync(Barcode_Scanner_Device_Type)
                    Catch ex As Exception
                    End Try
                Else
                    ' A device name with no matching row locks the barcode input box, making it
                    ' read-only and unable to take focus, so no barcode can be typed in by hand.
                    Barcode_Input_TextEdit.Properties.ReadOnly = True
                    Barcode_Input_TextEdit.Properties.AllowFocused = False
                End If
            End If

            If Station_Login_Device <> "" Then
                ' Card reader settings are only stored here; no reader is opened in this method.
                ' The type goes through CInt and back to text, so " 02" is stored as "2", and
                ' non-numeric text throws.
                Dim Card_Reader_Data = Read_Card_Reader_Data_From_DT(Card_Reader_DataTable, Station_Login_Device)
                If Card_Reader_Data(0) <> "" Then
                    Card_Reader_Device_Name = Card_Reader_Data(0)
                    Card_Reader_Device_Type = CStr(CInt(Card_Reader_Data(1)))
                    Card_Reader_PortName = Card_Reader_Data(2)
                    Card_Reader_BaudRate = CInt(Card_Reader_Data(3))
                    Card_Reader_Parity = Card_Reader_Data(4)
                    Card_Reader_DataBits = Card_Reader_Data(5)
                    Card_Reader_StopBits = Card_Reader_Data(6)
                    Card_Reader_NewLine = Card_Reader_Data(7)
                End If
            End If

            If Station_Tower_Light_Device <> "" Then
                Dim Tower_Light_Data = Read_Tower_Light_Data_From_DT(Tower_Light_DataTable, Station_Tower_Light_Device)
                If Tower_Light_Data(0) <> "" Then
                    Tower_Light_Device_Name = Tower_Light_Data(0)
                    Tower_Light_Device_Type = CInt(Tower_Light_Data(1))
                    Tower_Light_Device_Properties = Tower_Light_Data(2)
                    ' Type 0 hands its properties to Read_Tower_Light_Data. Types 1 to 3 take
                    ' "port,buzzer" text: "COM3,1" gives port COM3 and buzzer 1, "COM3" gives
                    ' buzzer 0, and a blank value gives an empty port name. Other types store the
                    ' name and properties but start nothing.
                    Select Case Tower_Light_Device_Type
                        Case 0
                            Read_Tower_Light_Data(Tower_Light_Device_Properties)
                        Case 1, 2, 3
                            Dim Tower_Light_Properties_Array = Tower_Light_Device_Properties.Split(","c)
                            Try
                                Tower_Light_Serial_PortName = Tower_Light_Properties_Array(0)
                            Catch ex As Exception
                                Tower_Light_Serial_PortName = ""
                            End Try
                            Try
                                Tower_Light_Buzzer_Used = CInt(Tower_Light_Properties_Array(1))
                            Catch ex As Exception
                                Tower_Light_Buzzer_Used = 0
                            End Try
                            Try
                                Tower_Light_Start_BackgroundWorker.RunWorkerAsync()
                            Catch ex As Exception
                            End Try
                    End Select
                End If
            Else
                ' Without a tower light device the name is cleared, so a value from an earlier run
                ' does not linger.
                Tower_Light_Device_Name = ""
            End If

            ' Language 0 selects zh-CN and 1 selects en-US; other values keep the current
            ' CultureInfo. It has to be set here because the barcode rows at the end of Initial
            ' look up localized default texts with it.
            Try
                Select Case Station_Language_Type
                    Case 0
                        CultureInfo = New System.Globalization.CultureInfo("zh-CN")
                    Case 1
                        CultureInfo = New System.Globalization.CultureInfo("en-US")
                End Select
            Catch ex As Exception
            End Try
        End If

        ' Read regardless of the station block. Positions are 1 database type, 2 server, 3
        ' catalog, 4 user, 5 password and 6 table name, and a blank table name falls back to
        ' VALDETIA. The type goes through CInt and back to text, so only a value that converts to
        ' 1 enables the block below.
        Dim Local_Parameters = Read_Local_Database_Data_From_DT(Local_DataBase_DataTable)
        If Local_Parameters(0) <> "" Then
            Local_DatabaseType = CStr(CInt(Local_Parameters(1)))
            Local_DataSource = Local_Parameters(2)
            Local_InitialCatalog = Local_Parameters(3)
            Local_UserID = Local_Parameters(4)
            Local_Password = Local_Parameters(5)
            Local_TableName = Local_Parameters(6)
            If Local_TableName.Trim = "" Then
                Local_TableName = "VALDETIA"
            End If

            ' Type "1" builds a SqlConnection from the same fields and arms the upload timer to
            ' fire every 30 seconds, repeating through AutoReset. The worker neither reports
            ' progress nor supports cancellation, so ReportProgress or CancelAsync on it would
            ' throw.
            If Local_DatabaseType = "1" Then
                Local_conn_Sql = New SqlConnection
                Local_conn_Sql.ConnectionString = "Data Source=" & Local_DataSource & ";Initial Catalog=" & Local_InitialCatalog & ";User ID=" & Local_UserID & ";Password=" & Local_Password & ";"

                Local_DataBase_Upload_BackgroundWorker.WorkerReportsProgress = False
                Local_DataBase_Upload_BackgroundWorker.WorkerSupportsCancellation = False
                Local_DataBase_Upload_Timer.Interval = 30000
                Local_DataBase_Upload_Timer.Enabled = True
                Local_DataBase_Upload_Timer.AutoReset = True

                ' Every PSET synchronizer is given the same PSET folder under Data_Path, while the
                ' curve synchronizer gets its own Curve folder. All of them share one connection
                ' string, built the same way as Local_conn_Sql's.
                Dim PSET_Sync_Path As String = Path.Combine(Data_Path, "PSET")
                Dim Curve_Sync_Path As String = Path.Combine(Data_Path, "Curve")
                Dim Local_ConnectionString As String
                Local_ConnectionString = "Data Source=" & Local_DataSource & ";Initial Catalog=" & Local_InitialCatalog & ";User ID=" & Local_UserID & ";Password=" & Local_Password & ";"
                _jobSync = New JobProcessSynchronizer(PSET_Sync_Path, Local_ConnectionString)
                _pset01Sync = New Pset01DetailSynchronizer(PSET_Sync_Path, Local_ConnectionString)
                _curveSync = New CurveDataSynchronizer(Curve_Sync_Path, Local_ConnectionString)
                _pset02Sync = New Pset02DetailSynchronizer(PSET_Sync_Path, Local_ConnectionString)
                _pset03Sync = New Pset03DetailSynchronizer(PSET_Sync_Path, Local_ConnectionString)
                _pset04Sync = New Pset04DetailSynchronizer(PSET_Sync_Path, Local_ConnectionString)
                _pset05Sync = New Pset05DetailSynchronizer(PSET_Sync_Path, Local_ConnectionString)
                _pset06Sync = New Pset06DetailSynchronizer(PSET_Sync_Path, Local_ConnectionString)
                _pset07Sync = New Pset07DetailSynchronizer(PSET_Sync_Path, Local_ConnectionString)
            End If
        End If

        Dim Remote_Parameters = Read_Remote_Database_Data_From_DT(Remote_DataBase_DataTable)
        If Remote_Parameters(0) <> "" Then
            ' Remote settings by position are 1 type, 2 server, 3 catalog, 4 user, 5 password, 6
            ' additional data and 7 web address. The vision inspection flag comes from the INI
            ' file and throws if its text is not numeric.
            Remote_Vision_Inspection_Signal = CInt(INI.GetStrFromINI("Remote_Vision", "Vision_Inspection_Signal", "0", Settings_Path & ""))

            Remote_DatabaseType = CInt(Remote_Parameters(1))
            Remote_DataSource = Remote_Parameters(2)
            Remote_InitialCatalog = Remote_Parameters(3)
            Remote_UserID = Remote_Parameters(4)
            Remote_Password = Remote_Parameters(5)
            Remote_Addition_Data = Remote_Parameters(6)

            Remote_WebAddress = Remote_Parameters(7)
            ' The remote web tab is visible only when a web address is configured; a blank address
            ' hides it.
            If Remote_WebAddress <> "" Then
                Remote_Web_XtraTabPage.PageVisible = True
            Else
                Remote_Web_XtraTabPage.PageVisible = False
            End If
        End If

        IO_Box_Name = Read_IO_Box_Name_From_DT(IO_Box_DataTable)
        If IO_Box_Name(0) <> "" Then
            ' All IO box arrays share one length, the number of names, and are indexed by box
            ' position k. Input and output values keep 16 slots per box, so three boxes give two 3
            ' by 16 tables.
            Me.IO_Box = New Object(IO_Box_Name.Length - 1) {}
            Me.IO_Box_IP = New String(IO_Box_Name.Length - 1) {}
            Me.IO_Box_Port = New Integer(IO_Box_Name.Length - 1) {}
            Me.IO_Box_PortName = New String(IO_Box_Name.Length - 1) {}
            Me.IO_Box_Input_Delay = New String(IO_Box_Name.Length - 1) {}
            Me.IO_Box_Input_Type = New Integer(IO_Box_Name.Length - 1) {}
            Me.IO_Box_Type = New Integer(IO_Box_Name.Length - 1) {}
            IO_Box_Connected_Status = New Boolean(IO_Box_Name.Length - 1) {}
            IO_Box_Input_Value = New Integer(IO_Box_Name.Length - 1, 16 - 1) {}
            Me.IO_Box_Output_Message = New String(IO_Box_Name.Length - 1) {}
            IO_Box_Output_Value = New Integer(IO_Box_Name.Length - 1, 16 - 1) {}
            For k = 0 To IO_Box_Name.Length - 1
                ' Each box's row is read by position: 1 input delay, 2 box type, 3 IP, 4 port, 5
                ' input type, 6 serial port name. Port, type and input type go through CInt and
                ' throw on non-numeric text.
                Dim IO_Box_Data = Read_IO_Box_Data_From_DT(IO_Box_DataTable, IO_Box_Name(k))
                IO_Box_IP(k) = IO_Box_Data(3)
                IO_Box_Port(k) = CInt(IO_Box_Data(4))
                IO_Box_PortName(k) = IO_Box_Data(6)
                IO_Box_Input_Delay(k) = IO_Box_Data(1)
                IO_Box_Type(k) = CInt(IO_Box_Data(2))
                IO_Box_Input_Type(k) = CInt(IO_Box_Data(5))
                IO_Box_Output_Message(k) = ""
                ' Start_IO_Box receives the values just stored. The 50 ms sleep staggers the
                ' starts and blocks the calling thread each time.
                Start_IO_Box(k, IO_Box_IP(k), IO_Box_Port(k), IO_Box_PortName(k), IO_Box_Input_Delay(k), IO_Box_Type(k), IO_Box_Input_Type(k))
                Thread.Sleep(50)
            Next
            ' The cycle output worker starts once, after every box has been started, with its flag
            ' raised first. A busy worker throws on RunWorkerAsync, and the empty Catch ignores
            ' that.
            Try
                IO_Box_Cycle_Output_Signal = True
                IO_Box_Cycle_Output_BackgroundWorker.RunWorkerAsync()
            Catch ex As Exception
            End Try
        End If

        Position_Module_Name = Read_Position_Module_Name_From_DT(Position_Module_DataTable)
        If Position_Module_Name(0) <> "" Then
            ' Uses the same pattern as the IO boxes, with four value slots per module (indexes 0
            ' to 3).
            Me.Position_Module = New Position_Module(Position_Module_Name.Length - 1) {}
            Position_Module_Type = New Integer(Position_Module_Name.Length - 1) {}
            Position_Module_Communication_Parameter = New String(Position_Module_Name.Length - 1) {}
            Position_Module_Sensor_Count = New Integer(Position_Module_Name.Length - 1) {}
            Position_Module_Value = New Integer(Position_Module_Name.Length - 1, 3) {}
            Position_Module_Display_Sensor_Data = New Integer(Position_Module_Name.Length - 1) {}
            Position_Module_Error_Display_Mode = New Integer(Position_Module_Name.Length - 1) {}
            Position_Module_ControlPanel = New Integer(Position_Module_Name.Length - 1) {}
            Position_Module_Work_Mode = New Integer(Position_Module_Name.Length - 1) {}
            Position_Module_Zero_Data = New String(Position_Module_Name.Length - 1) {}
            For m = 0 To Position_Module_Name.Length - 1
                Dim Position_Module_Data = Read_Position_Module_Data_From_DT(Position_Module_DataTable, Position_Module_Name(m))
                Position_Module_Type(m) = CInt(Position_Module_Data(1))
                Position_Module_Communication_Parameter(m) = Position_Module_Data(2)
                Position_Module_Sensor_Count(m) = CInt(Position_Module_Data(3))
                ' Field 4 is converted to an integer and formatted back to text. Its character 0
                ' becomes the error display mode and its character 1 the sensor data display
                ' setting.
                Dim Display_Setting As Integer = CInt(Position_Module_Data(4))
                Dim Display_Setting_Chars As Char() = Display_Setting.ToString("").ToCharArray()
                Position_Module_Display_Sensor_Data(m) = CInt(Display_Setting_Chars(1).ToString())
                Position_Module_Error_Display_Mode(m) = CInt(Display_Setting_Chars(0).ToString())
                ' Field 5 holds "control panel,work mode", and each part falls back to 0 when
                ' missing or not numeric, so "1" gives panel 1 and work mode 0.
                Dim Control_Setting_Array = Trim(Position_Module_Data(5)).Split(","c)
                Try
                    Position_Module_ControlPanel(m) = CInt(Control_Setting_Array(0))
                Catch ex As Exception
                    Position_Module_ControlPanel(m) = 0
                End Try
                ' A module with control panel 1 shows the position control tab and restores the
                ' combo box choice from a writable registry key under LocalMachine. OpenSubKey
                ' returns Nothing when the key is absent, which selects entry 0. The key is closed
                ' in Finally even when the stored value fails to convert.
                If Position_Module_ControlPanel(m) = 1 Then
                    Position_Control_XtraTabPage.PageVisible = True
                    Dim Position_RegistryKey As RegistryKey = Registry.LocalMachine.OpenSubKey("", True)
                    If Position_RegistryKey IsNot Nothing Then
                        Try
                            Position_ComboBoxEdit.SelectedIndex = CInt(Position_RegistryKey.GetValue(""))
                        Finally
                            Position_RegistryKey.Close()
                        End Try
                    Else
                        Position_ComboBoxEdit.SelectedIndex = 0
                    End If
                End If
                Try
                    Position_Module_Work_Mode(m) = CInt(Control_Setting_Array(1))
                Catch ex As Exception
                    Position_Module_Work_Mode(m) = 0
                End Try
                ' Zero data is trimmed before it goes to Start_Position_Control.
                Position_Module_Zero_Data(m) = Trim(Position_Module_Data(6))
                ' Only modules enabled in the database are started. The rest keep their settings
                ' in the arrays, but their Position_Module slot stays Nothing.
                If Read_Position_Control_From_DB(Position_Module_Name(m)) Then
                    Start_Position_Control(m, Position_Module_Type(m), Position_Module_Communication_Parameter(m), Position_Module_Sensor_Count(m), Position_Module_Zero_Data(m))
                    Thread.Sleep(50)
                End If
            Next
        End If

        ' Tool names come from Device_DataTable, while each tool's row is read from
        ' Tool_DataTable. Every tool array has one slot per name and is indexed by tool position
        ' t.
        Tool_Name = Read_Tool_Name_From_DT(Device_DataTable)
        If Tool_Name(0) <> "" Then
            Tool_Object = New Object(Tool_Name.Length - 1) {}
            Tool_ID = New Integer(Tool_Name.Length - 1) {}
            Tool_Type = New String(Tool_Name.Length - 1) {}
            Tool_Serial = New String(Tool_Name.Length - 1) {}
            Tool_Communication_Parameter = New String(Tool_Name.Length - 1) {}
            Tool_Tightening_Mode = New Integer(Tool_Name.Length - 1) {}
            Tool_Torque_Curve_Mode = New Integer(Tool_Name.Length - 1) {}
            Tool_Enable_Mode = New Integer(Tool_Name.Length - 1) {}
            Tool_Starting_Conditions = New String(Tool_Name.Length - 1) {}
            Tool_Last_Tightening_ID = New String(Tool_Name.Length - 1) {}
            Tool_Inpos_Properties = New String(Tool_Name.Length - 1) {}
            Tool_Inpos_Module_Name = New String(Tool_Name.Length - 1) {}
            Tool_Inpos_Input = New Integer(Tool_Name.Length - 1) {}
            Tool_Inpos_Output = New Integer(Tool_Name.Length - 1) {}
            Tool_Inpos_Error_Output = New Integer(Tool_Name.Length - 1) {}
            Tool_Inpos_Message = New String(Tool_Name.Length - 1) {}
            Tool_Inpos_Output_Display = New Integer(Tool_Name.Length - 1) {}
            Tool_Inpos_Error_Output_Display = New Integer(Tool_Name.Length - 1) {}
            Tool_Tightening_Guide_In_Use = New Boolean(Tool_Name.Length - 1) {}
            Tool_Connect_Status = New Integer(Tool_Name.Length - 1) {}
            Tool_Enable_Status = New Integer(Tool_Name.Length - 1) {}
            Tool_Ready_Signal = New Boolean(Tool_Name.Length - 1) {}
            Tool_Socket_Ready_Signal = New Boolean(Tool_Name.Length - 1) {}
            Tool_Final_Enable = New Boolean(Tool_Name.Length - 1) {}
            Tool_Final_Disable = New Boolean(Tool_Name.Length - 1) {}
            Force_Tool_Signal = New Boolean(Tool_Name.Length - 1) {}
            Tool_Offline_Signal = New Boolean(Tool_Name.Length - 1) {}
            Tool_Parameter_Transfer_Signal = New Boolean(Tool_Name.Length - 1) {}
            Tool_Stop_Work_Signal = New Boolean(Tool_Name.Length - 1) {}
            Tool_Force_Disable = New Boolean(Tool_Name.Length - 1) {}
            Tool_IO_Output_Signal = New Boolean(Tool_Name.Length - 1) {}
            Tool_Socket_Output_Signal = New Boolean(Tool_Name.Length - 1) {}
            Tool_Inpos_Signal = New Boolean(Tool_Name.Length - 1) {}
            Tool_In_Used = New Boolean(Tool_Name.Length - 1) {}

            Dim Main_Tool_Index As Integer = -1
            Dim Main_Tool_Parameter As String = ""
            Dim Main_Tool_Found As Boolean = False
            For t = 0 To Tool_Name.Length - 1
                ' Positions 1 to 10 are ID, type, serial, communication parameter, tightening
                ' mode, torque curve mode, enable mode, starting conditions, last tightening ID
                ' and in-position properties. The integer fields throw on non-numeric text.
                Dim Tool_Data = Read_Tool_Data_From_DT(Tool_DataTable, Tool_Name(t))
                Tool_ID(t) = CInt(Tool_Data(1))
                Tool_Type(t) = Tool_Data(2)
                Tool_Serial(t) = Tool_Data(3)
                Tool_Communication_Parameter(t) = Tool_Data(4)
                Tool_Tightening_Mode(t) = CInt(Tool_Data(5))
                Tool_Torque_Curve_Mode(t) = CInt(Tool_Data(6))
                Tool_Enable_Mode(t) = CInt(Tool_Data(7))
                Tool_Starting_Conditions(t) = Tool_Data(8)
                Tool_Last_Tightening_ID(t) = Tool_Data(9)
                If Tool_Data(10) <> "" Then
                    Tool_Inpos_Properties(t) = Tool_Data(10)
                Else
                    Tool_Inpos_Properties(t) = ""
                End If

                ' In-position text has five items, "module,input,output,error output,message", or
                ' seven with output display and error output display after the message.
                ' "IO1,3,4,5,Ready" gives input 3, output 4, error output 5 and both displays 0.
                ' If any number fails to convert, all of that tool's numbers fall to 0 while
                ' module name and message are kept. Any other item count, blank text included,
                ' clears everything.
                Dim Inpos_Array = Tool_Inpos_Properties(t).Split(","c)
                Select Case Inpos_Array.Length
                    Case 5
                        Tool_Inpos_Module_Name(t) = Inpos_Array(0)
                        Try
                            Tool_Inpos_Input(t) = CInt(Inpos_Array(1))
                            Tool_Inpos_Output(t) = CInt(Inpos_Array(2))
                            Tool_Inpos_Error_Output(t) = CInt(Inpos_Array(3))
                        Catch ex As Exception
                            Tool_Inpos_Input(t) = 0
                            Tool_Inpos_Output(t) = 0
                            Tool_Inpos_Error_Output(t) = 0
                        End Try
                        Tool_Inpos_Message(t) = Inpos_Array(4)
                        Tool_Inpos_Output_Display(t) = 0
                        Tool_Inpos_Error_Output_Display(t) = 0
                    Case 7
                        Tool_Inpos_Module_Name(t) = Inpos_Array(0)
                        Try
                            Tool_Inpos_Input(t) = CInt(Inpos_Array(1))
                            Tool_Inpos_Output(t) = CInt(Inpos_Array(2))
                            Tool_Inpos_Error_Output(t) = CInt(Inpos_Array(3))
                            Tool_Inpos_Output_Display(t) = CInt(Inpos_Array(5))
                            Tool_Inpos_Error_Output_Display(t) = CInt(Inpos_Array(6))
                        Catch ex As Exception
                            Tool_Inpos_Input(t) = 0
                            Tool_Inpos_Output(t) = 0
                            Tool_Inpos_Error_Output(t) = 0
                            Tool_Inpos_Output_Display(t) = 0
                            Tool_Inpos_Error_Output_Display(t) = 0
                        End Try
                        Tool_Inpos_Message(t) = Inpos_Array(4)
                    Case Else
                        Tool_Inpos_Module_Name(t) = ""
                        Tool_Inpos_Input(t) = 0
                        Tool_Inpos_Output(t) = 0
                        Tool_Inpos_Error_Output(t) = 0
                        Tool_Inpos_Message(t) = ""
                        Tool_Inpos_Output_Display(t) = 0
                        Tool_Inpos_Error_Output_Display(t) = 0
                End Select

                ' Whitespace-only IDs are stored as empty text.
                If Trim(Tool_Last_Tightening_ID(t)) = "" Then
                    Tool_Last_Tightening_ID(t) = ""
                End If
                ' Each tool begins stopped: Tool_Stop_Work_Signal is the only flag set True, and
                ' all other run-time flag arrays start False.
                Tool_Final_Enable(t) = False
                Tool_Final_Disable(t) = False
                Force_Tool_Signal(t) = False
                Tool_Offline_Signal(t) = False
                Tool_Parameter_Transfer_Signal(t) = False
                Tool_Stop_Work_Signal(t) = True
                Tool_Force_Disable(t) = False
                Tool_IO_Output_Signal(t) = False
                Tool_Socket_Output_Signal(t) = False
                Tool_Inpos_Signal(t) = False
                Tool_In_Used(t) = False

                ' A tool starts when Read_Tool_Work_From_DB or, failing that,
                ' Read_Hotspot_Tool_Work_From_DB returns True. The type checks make the first
                ' qualifying started tool the main tool, and later qualifying tools are marked as
                ' sub tools and get its index. Main_Tool_Index stays -1 until a main tool is
                ' found. Because the loop runs in name order, a tool can only be a sub tool of one
                ' listed before it.
                If Read_Tool_Work_From_DB(Tool_Name(t)) Then
                    Dim Is_Sub_Tool As Boolean = False
                    If Not Main_Tool_Found Then
                        If Tool_Type(t) = "" Then
                            Main_Tool_Found = True
                            Main_Tool_Index = t
                        ElseIf Tool_Type(t) = "" Then
                            Main_Tool_Found = True
                            Main_Tool_Index = t
                            Main_Tool_Parameter = Tool_Communication_Parameter(t)
                        End If
                    Else
                        If Tool_Type(t) = "" Then
                            Is_Sub_Tool = True
                        ElseIf Tool_Type(t) = "" Then
                            Is_Sub_Tool = True
                        End If
                    End If
                    Start_Tool_Work(t, Is_Sub_Tool, Main_Tool_Index)
                    Thread.Sleep(50)
                ElseIf Read_Hotspot_Tool_Work_From_DB(Tool_Name(t)) Then
                    Dim Is_Sub_Tool As Boolean = False
                    If Not Main_Tool_Found Then
                        If Tool_Type(t) = "" Then
                            Main_Tool_Found = True
                            Main_Tool_Index = t
                            Main_Tool_Parameter = Tool_Communication_Parameter(t)
                        ElseIf Tool_Type(t) = "" Then
                            Main_Tool_Found = True
                            Main_Tool_Index = t
                            Main_Tool_Parameter = Tool_Communication_Parameter(t)
                        End If
                    Else
                        If Tool_Type(t) = "" Then
                            Is_Sub_Tool = True
                        ElseIf Tool_Type(t) = "" Then
                            Is_Sub_Tool = True
                        End If
                    End If
                    Start_Tool_Work(t, Is_Sub_Tool, Main_Tool_Index)
                    Thread.Sleep(50)
                End If
            Next
        End If

        Socket_Tray_Name = Read_Socket_Tray_Name_From_DT(Socket_Tray_DataTable)
        If Socket_Tray_Name(0) <> "" Then
            Me.Socket_Tray = New Socket_Tray(Socket_Tray_Name.Length - 1) {}
            Socket_Tray_Type = New Integer(Socket_Tray_Name.Length - 1) {}
            Socket_Tray_Properties = New String(Socket_Tray_Name.Length - 1) {}
            Socket_Tray_Connected_Status = New Boolean(Socket_Tray_Name.Length - 1) {}
            Socket_Tray_Device_Name = New String(Socket_Tray_Name.Length - 1) {}
            Socket_Tray_Input_Mode = New Integer(Socket_Tray_Name.Length - 1) {}
            Socket_Tray_Number = New Integer(Socket_Tray_Name.Length - 1) {}
            Socket_Tray_Start_Index = New Integer(Socket_Tray_Name.Length - 1) {}
            Socket_Tray_End_Index = New Integer(Socket_Tray_Name.Length - 1) {}
            Socket_Tray_No = New Integer(Socket_Tray_Name.Length - 1) {}
            For s = 0 To Socket_Tray_Name.Length - 1
                Dim Socket_Tray_Data = Read_Socket_Tray_Data_From_DT(Socket_Tray_DataTable, Socket_Tray_Name(s))
                Socket_Tray_Type(s) = CInt(Socket_Tray_Data(1))
                ' Trays of type 0 read "device,input mode,number,start index" from field 2 and are
                ' only configured, with no Start_Socket_Tray call.
                Select Case Socket_Tray_Type(s)
                    Case 0
                        Socket_Tray_Properties(s) = Socket_Tray_Data(2)
                        If Socket_Tray_Properties(s) = "" Or Socket_Tray_Properties(s) = Nothing Then
                            Socket_Tray_Properties(s) = ""
                        Else
                            Socket_Tray_Properties(s) = Socket_Tray_Data(2)
                        End If
                        Dim Socket_Tray_Properties_Array = Socket_Tray_Properties(s).Split(","c)
                        Socket_Tray_Device_Name(s) = Socket_Tray_Properties_Array(0)
                        Socket_Tray_Input_Mode(s) = CInt(Socket_Tray_Properties_Array(1))
                        Socket_Tray_Number(s) = CInt(Socket_Tray_Properties_Array(2))
                        Socket_Tray_Start_Index(s) = CInt(Socket_Tray_Properties_Array(3))
                        ' The end index grows with the tray number: 2 adds 1, 4 or 6 add 2, 8, 10,
                        ' 12 or 14 add 3, and 16 adds 4. Number 8 with start 0 gives end 3, and
                        ' other numbers leave the end index at 0.
                        Select Case Socket_Tray_Number(s)
                            Case 2
                                Socket_Tray_End_Index(s) = Socket_Tray_Start_Index(s) + 1
                            Case 4, 6
                                Socket_Tray_End_Index(s) = Socket_Tray_Start_Index(s) + 2
                            Case 8, 10, 12, 14
                                Socket_Tray_End_Index(s) = Socket_Tray_Start_Index(s) + 3
                            Case 16
                                Socket_Tray_End_Index(s) = Socket_Tray_Start_Index(s) + 4
                        End Select
                    Case 1
                        ' Type 1 trays keep their raw properties and start only when the database
                        ' marks them as working.
                        Socket_Tray_Properties(s) = Socket_Tray_Data(2)
                        If Read_Socket_Tray_Work_From_DB(Socket_Tray_Name(s)) Then
                            Start_Socket_Tray(s)
                            Thread.Sleep(50)
                        End If
                End Select
                ' Socket_Tray_No starts at 0 for every tray, whatever its type.
                Socket_Tray_No(s) = 0
            Next
        End If

        ' ASD, vision and audio devices share one pattern: type and properties come from positions
        ' 1 and 2, and a device starts only when its work check returns True.
        ASD_Name = Read_ASD_Name_From_DT(ASD_DataTable)
        If ASD_Name(0) <> "" Then
            Me.ASD = New ASD(ASD_Name.Length - 1) {}
            ASD_Type = New Integer(ASD_Name.Length - 1) {}
            ASD_Properties = New String(ASD_Name.Length - 1) {}
            ASD_Connected_Status = New Boolean(ASD_Name.Length - 1) {}
            For a = 0 To ASD_Name.Length - 1
                Dim ASD_Data = Read_ASD_Data_From_DT(ASD_DataTable, ASD_Name(a))
                ASD_Type(a) = CInt(ASD_Data(1))
                ASD_Properties(a) = ASD_Data(2)
                If Read_ASD_Work_From_DB(ASD_Name(a)) Then
                    Start_ASD(a)
                    Thread.Sleep(50)
                End If
            Next
        End If

        Vision_Name = Read_Vision_Name_From_DT(Vision_DataTable)
        If Vision_Name(0) <> "" Then
            Vision = New Vision_Camera(Vision_Name.Length - 1) {}
            Vision_Type = New Integer(Vision_Name.Length - 1) {}
            Vision_Properties = New String(Vision_Name.Length - 1) {}
            Vision_Connected_Status = New Boolean(Vision_Name.Length - 1) {}
            For v = 0 To Vision_Name.Length - 1
                Dim Vision_Data = Read_Vision_Data_From_DT(Vision_DataTable, Vision_Name(v))
                Vision_Type(v) = CInt(Vision_Data(1))
                Vision_Properties(v) = Vision_Data(2)
                If Read_Vision_Work_From_DB(Vision_Name(v)) Then
                    ' Both delay timers are created once, at the first enabled camera, and then
                    ' shared by all cameras. They fire a single time 500 ms after starting, and
                    ' SynchronizingObject routes Elapsed onto the form's UI thread. With no
                    ' enabled camera they stay Nothing.
                    If Vision_Act_Delay_Timer Is Nothing Then
                        Vision_Act_Delay_Timer = New System.Timers.Timer
                        Vision_Act_Delay_Timer.Interval = 500
                        Vision_Act_Delay_Timer.SynchronizingObject = Me
                        Vision_Act_Delay_Timer.AutoReset = False
                    End If
                    If Vision_Finish_Delay_Timer Is Nothing Then
                        Vision_Finish_Delay_Timer = New System.Timers.Timer
                        Vision_Finish_Delay_Timer.Interval = 500
                        Vision_Finish_Delay_Timer.SynchronizingObject = Me
                        Vision_Finish_Delay_Timer.AutoReset = False
                    End If
                    Start_Vision(v)
                    Thread.Sleep(50)
                End If
            Next
        End If

        ' Audio devices follow the same steps as ASD, with Start_Audio called for each enabled
        ' device.
        Audio_Name = Read_Audio_Name_From_DT(Audio_DataTable)
        If Audio_Name(0) <> "" Then
            Me.Audio = New Audio(Audio_Name.Length - 1) {}
            Audio_Type = New Integer(Audio_Name.Length - 1) {}
            Audio_Properties = New String(Audio_Name.Length - 1) {}
            Audio_Connected_Status = New Boolean(Audio_Name.Length - 1) {}
            For u = 0 To Audio_Name.Length - 1
                Dim Audio_Data = Read_Audio_Data_From_DT(Audio_DataTable, Audio_Name(u))
                Audio_Type(u) = CInt(Audio_Data(1))
                Audio_Properties(u) = Audio_Data(2)
                If Read_Audio_Work_From_DB(Audio_Name(u)) Then
                    Start_Audio(u)
                    Thread.Sleep(50)
                End If
            Next
        End If

        ' The list table is created before rows are added. It is bound to the grid only when jobs
        ' exist and the Job table has the list's two columns, whose names are hidden (blank,
        ' docs/DATA_LAYOUT.md 6); no Job table column is named so, so the list stays empty.
        Create_Select_List_DataTable()
        If Job_DataTable.Rows.Count > 0 AndAlso Job_DataTable.Columns.Contains("") Then
            For r = 0 To Job_DataTable.Rows.Count - 1
                Dim Job_No As Integer = CInt(Job_DataTable.Rows(r)("").ToString())
                Dim Job_Text As String = Job_DataTable.Rows(r)("").ToString()
                Select_List_DataTable.Rows.Add(New Object() {Job_No, Job_Text})
            Next
            Job_List_GridControl.DataSource = Select_List_DataTable
        End If

        ' Each job barcode entry is split on ";". With 6 or 12 items the barcode index is the
        ' number before "#" in item 1; otherwise it is the number before "#" in item 0. For
        ' example, "2;5#Lot;a;b;c;d" has six items, so item 1 "5#Lot" gives index 5. A failed
        ' conversion leaves index 0, which is then looked up like any other.
        Job_Barcode_Select_Array = Read_Job_Barcode_Select_From_DT(Job_DataTable)
        If Job_Barcode_Select_Array(0) <> "" Then
            ' The rows are Barcode_Rule rows, so the table takes that table's columns
            ' (docs/DATA_LAYOUT.md 2.8).
            Job_Barcode_Select_DataTable = Barcode_DataTable.Clone()
            For j = 0 To Job_Barcode_Select_Array.Length - 1
                Dim Barcode_Index As Integer = 0
                Dim Select_Item_Array = Job_Barcode_Select_Array(j).Split(";"c)
                Select Case Select_Item_Array.Length
                    Case 6, 12
                        Dim Barcode_Index_Array = Select_Item_Array(1).Split("#"c)
                        Try
                            Barcode_Index = CInt(Barcode_Index_Array(0))
                        Catch ex As Exception
                        End Try
                    Case Else
                        Dim Barcode_Text As String = Select_Item_Array(0)
                        Dim Barcode_Index_Array = Barcode_Text.Split("#"c)
                        Try
                            Barcode_Index = CInt(Barcode_Index_Array(0))
                        Catch ex As Exception
                        End Try
                End Select

                ' Only found rows are added. Blank texts in positions 4 and 5 get localized
                ' defaults through rm and the CultureInfo chosen earlier. Zeros in positions 6, 7
                ' and 9 become "1", and CDbl throws if any of them is blank or non-numeric. The
                ' ten values are added in the column order of the cloned Barcode_DataTable.
                Dim Barcode_Data = Read_Barcode_Data_From_DT(Barcode_DataTable, Barcode_Index)
                If Barcode_Data(0) <> "" Then
                    If Trim(Barcode_Data(4)) = "" Then
                        Barcode_Data(4) = rm.GetString("", CultureInfo)
                    End If
                    If Barcode_Data(5).Trim() = "" Then
                        Barcode_Data(5) = rm.GetString("", CultureInfo)
                    End If
                    If CDbl(Trim(Barcode_Data(6))) = 0 Then
                        Barcode_Data(6) = "1"
                    End If
                    If CDbl(Barcode_Data(7).Trim()) = 0 Then
                        Barcode_Data(7) = "1"
                    End If
                    If CDbl(Trim(Barcode_Data(9))) = 0 Then
                        Barcode_Data(9) = "1"
                    End If
                    Job_Barcode_Select_DataTable.Rows.Add(New Object() {Barcode_Data(0), Barcode_Data(1), Barcode_Data(2), Barcode_Data(3), Barcode_Data(4), Barcode_Data(5), Barcode_Data(6), Barcode_Data(7), Barcode_Data(8), Barcode_Data(9)})
                End If
            Next
        End If
    End Sub
End Class
