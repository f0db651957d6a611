' Runs the form's startup: it loads every settings DataTable from storage or builds an empty one,
' then turns the status icons into PNG byte arrays and starts the clock and screen-protect timers.
' New_Start fills the shared tables and byte fields before it calls Initial, so Initial runs with
' data in place. Two helpers convert between Image objects and PNG bytes.
Option Explicit On
Imports System.IO
Imports System.Data.OleDb
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The handler fills this label with the signed-in user's name, but only when
    ''' Remote_DatabaseType is 0.
    ''' </summary>
    Private WithEvents User_Name_LabelControl As LabelControl

    '-----------------------Table Name----------------------------
    '
    'User_DataTable
    'Device_DataTable
    'Tool_DataTable
    'ASD_DataTable
    'Audio_DataTable
    'Barcode_Scanner_DataTable
    'Card_Reader_DataTable
    'IO_Box_DataTable
    'Protocol_Module_DataTable
    'Position_Module_DataTable
    'Tower_Light_DataTable
    'Measure_Module_DataTable
    'Socket_Tray_DataTable
    'Vision_DataTable
    'Station_DataTable
    'Pset_DataTable
    'Barcode_DataTable
    'Hotspot_DataTable
    'Job_DataTable
    'Step_DataTable
    'Remote_DataBase_DataTable
    '------------------------------------------------------------

    ''' <summary>
    ''' Loads every settings table, prepares the status images, fills the header labels and starts
    ''' both timers. Settings_Path carries no trailing separator.
    ''' </summary>
    Private Sub New_Start()

        ' Each table is read when its .ini file or its table in Settings.db exists and created
        ' otherwise.
        If Settings_Exist("User.ini", "Users") Then
            User_DataTable = Read_User_Data_From_DB()
        Else
            Create_User_DataTable()
        End If

        If Settings_Exist("Station.ini", "Station") Then
            Station_DataTable = Read_Station_Data_From_DB()
        Else
            Create_Station_DataTable()
        End If

        If Settings_Exist("Tool.ini", "Tool") Then
            Tool_DataTable = Read_Tool_Data_From_DB()
        Else
            Create_Tool_DataTable()
        End If

        If Settings_Exist("Pset.ini", "Pset") Then
            Pset_DataTable = Read_Pset_Data_From_DB()
        Else
            Create_Pset_DataTable()
        End If

        ' The test is inverted here, but it has the same effect as the others: Barcode_DataTable
        ' is created when the barcode settings are missing and read otherwise.
        If Not Settings_Exist("Barcode_Count.ini", "Barcode_Rule") Then
            Create_Barcode_DataTable()
        Else
            Barcode_DataTable = Read_Barcode_Data_From_DB()
        End If

        If Settings_Exist("Hotspot.ini", "Hotspot") Then
            Hotspot_DataTable = Read_Hotspot_Data_From_DB()
            ' The hotspot read's connection and query are hidden (docs/DATA_LAYOUT.md 6): it gives a
            ' table without columns, which the hotspot filters cannot search.
            If Hotspot_DataTable.Columns.Count = 0 Then Create_Hotspot_DataTable()
        Else
            Create_Hotspot_DataTable()
        End If

        If Settings_Exist("Job.ini", "Job") Then
            Job_DataTable = Read_Job_Data_From_DB()
        Else
            Create_Job_DataTable()
        End If

        If Settings_Exist("Step.ini", "Step") Then
            Step_DataTable = Read_Step_Data_From_DB()
        Else
            Create_Step_DataTable()
        End If

        ' One existence check decides all twelve device-related tables at once, so they are either
        ' all read or all created empty.
        If Settings_Exist("Device.ini", "Device") Then
            Device_DataTable = Read_Device_Data_From_DB()
            Barcode_Scanner_DataTable = Read_Barcode_Scanner_Data_From_DB()
            Card_Reader_DataTable = Read_Card_Reader_Data_From_DB()
            IO_Box_DataTable = Read_IO_Box_Data_From_DB()
            Protocol_Module_DataTable = Read_Protocol_Module_Data_From_DB()
            Position_Module_DataTable = Read_Position_Module_Data_From_DB()
            Tower_Light_DataTable = Read_Tower_Light_Data_From_DB()
            Measure_Module_DataTable = Read_Measure_Module_Data_From_DB()
            Socket_Tray_DataTable = Read_Socket_Tray_Data_From_DB()
            ASD_DataTable = Read_ASD_Data_From_DB()
            Vision_DataTable = Read_Vision_Data_From_DB()
            Audio_DataTable = Read_Audio_Data_From_DB()
        Else
            Create_Device_DataTable()
            Create_Barcode_Scanner_DataTable()
            Create_Card_Reader_DataTable()
            Create_IO_Box_DataTable()
            Create_Protocol_Module_DataTable()
            Create_Position_Module_DataTable()
            Create_Tower_Light_DataTable()
            Create_Measure_Module_DataTable()
            Create_Socket_Tray_DataTable()
            Create_ASD_DataTable()
            Create_Vision_DataTable()
            Create_Audio_DataTable()
        End If

        ' Only the local database check is made, and it decides both the local and the remote
        ' database tables.
        If Settings_Exist("Database.ini", "Local_DataBase") Then
            Local_DataBase_DataTable = Read_Local_Database_Data_From_DB()
            Remote_DataBase_DataTable = Read_Remote_Database_Data_From_DB()
        Else
            Create_Local_Database_DataTable()
            Create_Remote_Database_DataTable()
        End If

        ' These two reads run every time, whatever the checks above found.
        Tool_Driver_Name = Read_Tool_Driver_From_DB()
        Current_Barcode_Count = Read_Barcode_Count_From_DB()

        ' Each icon is encoded once as PNG bytes through ImageToBytes. Barcode_Byte instead comes
        ' from the form's ImageList, not from a file.
        Wait_Byte = ImageToBytes(Get_Image_From_File("Wait.png"))
        OK_Byte = ImageToBytes(Get_Image_From_File("OK.png"))
        NG_Byte = ImageToBytes(Get_Image_From_File("NG.png"))
        Unused_Byte = ImageToBytes(Get_Image_From_File("Unused.png"))
        Barcode_Byte = ImageToBytes(ImageList.Images.Item(4))
        Wait_Arrow_Byte = ImageToBytes(Get_Image_From_File("Current_Step.png"))
        OK_Arrow_Byte = ImageToBytes(Get_Image_From_File("Finished_Step.png"))
        NG_Arrow_Byte = ImageToBytes(Get_Image_From_File("Error_Step.png"))
        Job_OK_Byte = ImageToBytes(Get_Image_From_File("Job_OK.png"))
        Job_NG_Byte = ImageToBytes(Get_Image_From_File("Job_NG.png"))
        ' Create_Device_Status has to run first, because the next two lines index
        ' Device_Status_Type and Device_Status_Info. The file name is Type(0) & "_" & Info(n) &
        ' ".png", so the values "X" and "Y" give "X_Y.png". The OK icon uses Info(1) and the NG
        ' icon uses Info(0).
        Create_Device_Status()
        Device_Status_OK_Byte = ImageToBytes(Get_Image_From_File(Device_Status_Type(0) & "_" & Device_Status_Info(1) & ".png"))
        Device_Status_NG_Byte = ImageToBytes(Get_Image_From_File(Device_Status_Type(0) & "_" & Device_Status_Info(0) & ".png"))

        ' Initial runs only after every table and icon byte array above has been assigned.
        Initial()

        ' Mode 0 fills the header labels. Mode 1 starts an OpenProtocolVirtualController on port
        ' 4545 and leaves the labels unchanged. Any other value does neither.
        Select Case Remote_DatabaseType
            Case 0
                ' Trim makes a name of only spaces count as blank. A blank name or "SuperAdmin"
                ' shows User_Name, and any other name shows User_CN_Name.
                If Trim(User_CN_Name) = "SuperAdmin" Or Trim(User_CN_Name) = "" Then
                    User_Name_LabelControl.Text = rm.GetString("User_Label", CultureInfo) & User_Name
                Else
                    User_Name_LabelControl.Text = rm.GetString("User_Label", CultureInfo) & User_CN_Name
                End If
                LabelControl8.Text = Station_Name
            Case 1
                Remote_Op_Server = New OpenProtocolVirtualController(4545)
                Remote_Op_Server.Start()
        End Select

        ' Setting the text now means the clock label shows the time before Time_Timer first fires.
        Time_LabelControl.Text = Format(Now, "yyyy-MM-dd HH:mm:ss")
        Time_Timer.Enabled = True

        ' TimeSpan.Parse turns text such as "00:05:00" into 300000 ms, which becomes the timer
        ' interval. A zero or negative span turns screen protection off. Text that is not a valid
        ' time span throws a FormatException.
        Dim Screen_Protect As TimeSpan = TimeSpan.Parse(Station_Screen_Protect_Time)
        If Screen_Protect.TotalMilliseconds > 0 Then
            Screen_Protect_Signal = True
            Screen_Protect_Timer.Interval = Screen_Protect.TotalMilliseconds
            ' SynchronizingObject makes the timer raise Elapsed on the form's UI thread, so the
            ' handler can touch controls.
            Screen_Protect_Timer.SynchronizingObject = Me
            Screen_Protect_Timer.Enabled = True
        Else
            Screen_Protect_Signal = False
        End If

    End Sub

    ''' <summary>
    ''' The image is re-encoded as PNG in a memory stream, whatever its source format, and the
    ''' stream's contents are returned as the byte array.
    ''' </summary>
    Private Function ImageToBytes(ByVal Image As Image) As Byte()
        Dim Image_MS As System.IO.MemoryStream
        Image_MS = New System.IO.MemoryStream()
        Image.Save(Image_MS, System.Drawing.Imaging.ImageFormat.Png)
        Return Image_MS.ToArray()
    End Function
    ''' <summary>
    ''' The stream is left open, because GDI+ needs the source stream of an Image created by
    ''' FromStream to stay open for as long as the Image is used.
    ''' </summary>
    Private Function BytesToImage(ByVal Bytes As Byte()) As Image
        Dim Image_MS As System.IO.MemoryStream
        Dim Image As Image
        Image_MS = New System.IO.MemoryStream(Bytes)
        Image = Image.FromStream(Image_MS)
        Return Image
    End Function

End Class
