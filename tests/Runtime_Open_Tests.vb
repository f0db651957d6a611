Imports System.Data.SQLite
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' The standard runtime as Program.Main opens it after the login, on the template station
''' (Template\Settings.db) with trial rows. The runtime reads the start's folders (Program's Friend
''' fields, as the start sets them from Data.ini), which the tests point at a folder of their own.
''' </summary>
<Collection("Login")>
Public Class Runtime_Open_Tests
    Inherits Station_Folder


    ''' <summary>A device 'Default' of the stand-in driver's type, two Psets, a hotspot, a rule and a job of two steps.</summary>
    Private Const Trial_Rows As String =
        "INSERT INTO Device VALUES (1, 0, 'Default');" &
        "INSERT INTO Tool VALUES ('Default', 1, 'Default', 'SN-0001', '127.0.0.1', 0, 0, 1, '', '0', '');" &
        "INSERT INTO Pset VALUES (1, 'Tighten M6', 0, '', 'Default', 1, '', '', 0, 0, '', '', '', '0', 'PSET-1', 0);" &
        "INSERT INTO Pset VALUES (2, 'Confirm part', 1, '', '', 1, '', '', 0, 0, '', '', '', '', 'PSET-2', 0);" &
        "INSERT INTO Hotspot (Pset_ID, Hotspot_ID, Hotspot_Tool_Name, Hotspot_Size) VALUES (1, 1, 'Default', '40');" &
        "INSERT INTO Barcode_Rule VALUES (1, '0', 0, 'Part', '10', '', 1, 4, 'ABCD', 1);" &
        "INSERT INTO Job VALUES (1, 'Trial Job', '', 2, 0, '1#Part', '', '', 0, '', '', '', '', '', 0, '');" &
        "INSERT INTO Step VALUES (1, 1, 'Tighten', '', 'Tighten the M6 bolt', 1, '0', '0', 0, '', '');" &
        "INSERT INTO Step VALUES (1, 2, 'Confirm', '', 'Confirm the part', 2, '0', '0', 0, '', '');"

    Public Sub New()
        MyBase.New("Runtime_Open_Tests", Path.Combine("Empty_Database", "HMI_Database.db"))
    End Sub

    ''' <summary>The runtime as Program.Main creates it with the login of a user row.</summary>
    Private Shared Function Open_Runtime() As TELVIRIX.Standard_Runtime
        Return Opened(New TELVIRIX.Standard_Runtime("boss", "Administrator", "", 9, "pw1", "", "1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1", "1,1,1,1,1,1", ""))
    End Function

    Private Shared Function Member(Form As Object, Name As String) As Object
        Dim Field As FieldInfo = Form.GetType().GetField(Name, Flags)
        If Field IsNot Nothing Then Return Field.GetValue(Form)
        Return Form.GetType().GetProperty(Name, Flags).GetValue(Form)
    End Function

    Private Shared Function Run(Form As Object, Name As String, ParamArray Args() As Object) As Object
        Return GetType(TELVIRIX.Standard_Runtime).GetMethod(Name, Flags).Invoke(Form, Args)
    End Function

    <Fact>
    Public Sub Runtime_Opens_With_The_Settings_Rows_It_Read()
        Execute(Trial_Rows)
        ' Beside the exe is the test host's folder in the SDK, which every test run on this machine shares: a
        ' run ended between the screen saver test's write and its delete leaves its file there.
        File.Delete(Path.Combine(Application.StartupPath, "Parameters.ini"))
        Using Form As TELVIRIX.Standard_Runtime = Open_Runtime()
            ' The header shows the station row and the user; the screen saver takes Parameters.ini's default.
            Assert.Equal("Station", CType(Member(Form, "LabelControl8"), Control).Text)
            Assert.Equal(60000.0, CType(Member(Form, "Screen_Protect_Timer"), Timers.Timer).Interval)
            Assert.Equal({"Default"}, CType(Member(Form, "Tool_Name"), String()))
            ' The job's readers take its values by position: 3 step count, 4 cycle mode, 5 barcode selection.
            Dim Job_Data() As String = Run(Form, "Read_Job_Data_From_DT", Member(Form, "Job_DataTable"), 1)
            Assert.Equal({"1", "Trial Job", "", "2", "0", "1#Part"}, Job_Data.Take(6))
            ' The tightening step's tool comes from its Pset's device name.
            Assert.Equal("Default", Run(Form, "Read_Pset_Device_Name", Member(Form, "Pset_DataTable"), 1))
            Assert.Equal(1, Run(Form, "Read_Pset_Type", Member(Form, "Pset_DataTable"), 2))
            Dim Steps As DataTable = CType(Member(Form, "Step_DataTable"), DataTable)
            Assert.Equal({"Tighten", "Confirm"}, Steps.Rows.Cast(Of DataRow).Select(Function(Row) Row("Step_Name").ToString()))
            Assert.Equal({"Tighten M6", "Confirm part"}, CType(Member(Form, "Pset_DataTable"), DataTable).Rows.Cast(Of DataRow).Select(Function(Row) Row("Pset_Name").ToString()))
            ' The job's barcode selection names rule 1, so the rule is offered for the barcode search.
            Assert.Equal("Part", CType(Member(Form, "Job_Barcode_Select_DataTable"), DataTable).Rows(0)("Name"))
            Assert.Equal("boss", CType(Member(Form, "User_Name_LabelControl"), Control).Text)
        End Using
    End Sub

    ''' <summary>The barcode search's end starts the job: its step rows carry the logged-in user's name.</summary>
    <Fact>
    Public Sub Started_Job_Rows_Carry_The_Login_User()
        Execute(Trial_Rows & "UPDATE Station SET Station_Start_Select_Mode = 1;")
        Using Form As TELVIRIX.Standard_Runtime = Open_Runtime()
            For Each Field As String In {"Barcode_Right:True", "Current_Barcode_Selected_ID:1", "Current_Store_Barcode:ABCD1234"}
                Dim Parts() As String = Field.Split(":"c)
                Dim Info As FieldInfo = GetType(TELVIRIX.Standard_Runtime).GetField(Parts(0), Flags)
                Info.SetValue(Form, Convert.ChangeType(Parts(1), Info.FieldType))
            Next
            Run(Form, "Search_Barcode_BackgroundWorker_RunWorkerCompleted", Nothing, New ComponentModel.RunWorkerCompletedEventArgs(Nothing, Nothing, False))
        End Using
        Using Connection As New SQLiteConnection("Data Source=" & Path.Combine(Work_Folder, "Data", "Result", "Temp_Result.db"))
            Connection.Open()
            Using Command As New SQLiteCommand("SELECT DISTINCT USER_NAME || '|' || JOB_CODE FROM Job_Process_Detail", Connection)
                Assert.Equal("boss|ABCD1234", Command.ExecuteScalar())
            End Using
        End Using
    End Sub

    ''' <summary>The screen saver time typed on the settings window's station page times the runtime's re-login.</summary>
    <Fact>
    Public Sub A_Screen_Saver_Time_Typed_On_The_Station_Page_Times_The_Runtimes_Re_Login()
        Try
            Using Settings As TELVIRIX.Main_Settings = Opened(New TELVIRIX.Main_Settings("boss", "Administrator", 2))
                GetType(TELVIRIX.Main_Settings).GetField("Settings_Path", Flags).SetValue(Settings, Path.Combine(Work_Folder, "Settings") & "/")
                GetType(TELVIRIX.Main_Settings).GetMethod("Initial_DataTable", Flags).Invoke(Settings, Nothing)
                Settings.Show()
                Application.DoEvents()
                Dim Time As Control = GetType(TELVIRIX.Main_Settings).GetProperty("Station_Screen_Protect_TimeSpanEdit", Flags).GetValue(Settings)
                Time.Text = "0:08:00"
                GetType(TELVIRIX.Main_Settings).GetMethod("Station_Screen_Protect_TimeSpanEdit_Leave", Flags).Invoke(Settings, {Time, EventArgs.Empty})
            End Using
            Using Form As TELVIRIX.Standard_Runtime = Open_Runtime()
                Assert.Equal(480000.0, CType(Member(Form, "Screen_Protect_Timer"), Timers.Timer).Interval)
            End Using
        Finally
            ' Parameters.ini beside the exe, where the page wrote the time.
            File.Delete(Path.Combine(Application.StartupPath, "Parameters.ini"))
        End Try
    End Sub

    <Fact>
    Public Sub Remote_Mode_Starts_The_Open_Protocol_Server()
        Execute("UPDATE Remote_DataBase SET Database_Type = '1' WHERE ID = 0")
        Using Form As TELVIRIX.Standard_Runtime = Open_Runtime()
            Dim Server As Object = Member(Form, "Remote_Op_Server")
            Try
                Using Client As New TcpClient()
                    Dim Watch As Stopwatch = Stopwatch.StartNew()
                    Do
                        Try
                            Client.Connect("127.0.0.1", 4545)
                        Catch ex As SocketException When Watch.ElapsedMilliseconds < 20000
                            Threading.Thread.Sleep(100)
                        End Try
                    Loop Until Client.Connected
                    Dim Stream As NetworkStream = Client.GetStream()
                    Stream.ReadTimeout = 20000
                    Dim Request() As Byte = Text.Encoding.ASCII.GetBytes("00200001001         " & vbNullChar)
                    Stream.Write(Request, 0, Request.Length)
                    Dim Answer As New Text.StringBuilder()
                    Dim One As Integer = Stream.ReadByte()
                    While One > 0
                        Answer.Append(ChrW(One))
                        One = Stream.ReadByte()
                    End While
                    ' MID 0002, the communication start acknowledge, 57 characters long.
                    Assert.StartsWith("00570002", Answer.ToString())
                End Using
            Finally
                Server.StopServer()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A_Tool_Whose_Driver_File_Is_Missing_Is_Not_Started()
        Execute(Trial_Rows & "UPDATE Tool SET Tool_Type = 'No_Such_Driver';")
        Using Form As TELVIRIX.Standard_Runtime = Open_Runtime()
            Assert.Equal({"Default"}, CType(Member(Form, "Tool_Name"), String()))
            Assert.Null(CType(Member(Form, "Tool_Object"), Object())(0))
            Assert.False(CType(Member(Form, "Tool_In_Used"), Boolean())(0))
        End Using
    End Sub

    ''' <summary>
    ''' A tool, a scanner, a card reader, an IO box, a position module, a socket tray and an audio
    ''' device added on the settings window's Hardware page and saved start with the runtime's reload after
    ''' Save (New_Start again).
    ''' </summary>
    <Fact>
    Public Sub Devices_Added_In_The_Settings_Window_Start_With_The_Reloaded_Runtime()
        Using Form As TELVIRIX.Standard_Runtime = Open_Runtime()
            Using Settings As TELVIRIX.Main_Settings = Opened(New TELVIRIX.Main_Settings("boss", "Administrator", 2))
                GetType(TELVIRIX.Main_Settings).GetField("Settings_Path", Flags).SetValue(Settings, Path.GetDirectoryName(Settings_DB) & "/")
                Settings.GetType().GetMethod("Initial_DataTable", Flags).Invoke(Settings, Nothing)
                Settings.Show()
                For Each Device As String In {"0:T1", "1:SC1", "2:CR1", "3:IO1", "5:PM1", "8:ST1", "11:AU1"}
                    CType(Member(Settings, "Add_Hardware_Type_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = CInt(Device.Split(":"c)(0))
                    CType(Member(Settings, "Add_Hardware_Name_TextEdit"), Control).Text = Device.Split(":"c)(1)
                    Settings.GetType().GetMethod("Add_Hardware_Confirm_SimpleButton_Click", Flags).Invoke(Settings, {Nothing, EventArgs.Empty})
                Next
                Settings.GetType().GetMethod("Store_Database_BackgroundWorker_DoWork", Flags).Invoke(Settings, {Nothing, New ComponentModel.DoWorkEventArgs(0)})
            End Using
            Execute("UPDATE Station SET Station_Start_Select_Device = 'SC1'")
            Run(Form, "Create_Device_Status")
            Run(Form, "New_Start")
            Assert.Equal(9600, Member(Form, "Barcode_Scanner_BaudRate"))
            Assert.Equal({9128}, CType(Member(Form, "IO_Box_Port"), Integer()))
            Assert.Equal({1}, CType(Member(Form, "Position_Module_Error_Display_Mode"), Integer()))
            Assert.Equal({1}, CType(Member(Form, "Socket_Tray_Number"), Integer()))
            Assert.Equal("9600", CType(Member(Form, "Card_Reader_DataTable"), DataTable).Rows(0)(3))
            Assert.Equal({"AU1"}, CType(Member(Form, "Audio_Name"), String()))
        End Using
    End Sub

    ''' <summary>The station's start scanner (TCP, type 4) starts with the screen: it asks for a scan and hands the code to the runtime.</summary>
    <Fact>
    Public Sub The_Start_Scanner_Starts_And_Hands_Its_Code_To_The_Runtime()
        Dim Scanner As New TcpListener(Net.IPAddress.Loopback, 0)
        Scanner.Start()
        Try
            Execute("INSERT INTO Device VALUES (2, 1, 'SC1');" &
                    "INSERT INTO Barcode_Scanner VALUES ('SC1', 4, '', '9600', '', '', '', '', '127.0.0.1', '" & CType(Scanner.LocalEndpoint, Net.IPEndPoint).Port & "', '');" &
                    "UPDATE Station SET Station_Start_Select_Device = 'SC1'")
            Dim Connection As Task(Of TcpClient) = Scanner.AcceptTcpClientAsync()
            Using Form As TELVIRIX.Standard_Runtime = Open_Runtime()
                Form.Show()
                Pump_Until(Function() Connection.IsCompleted, "the start scanner's connection")
                Using Client As TcpClient = Connection.Result
                    Dim Stream As NetworkStream = Client.GetStream()
                    Stream.ReadTimeout = 20000
                    Assert.Equal(AscW("T"c), Stream.ReadByte())
                    Dim Code() As Byte = Text.Encoding.ASCII.GetBytes("ABCD1234" & vbCrLf)
                    Stream.Write(Code, 0, Code.Length)
                    Pump_Until(Function() Member(Form, "Current_Receive_Barcode") IsNot Nothing, "the scanned code")
                    Assert.Equal("ABCD1234", Member(Form, "Current_Receive_Barcode"))
                End Using
            End Using
        Finally
            Scanner.Stop()
        End Try
    End Sub

    ''' <summary>The device status panel shows each device's status (image bytes) as a picture.</summary>
    <Fact>
    Public Sub The_Device_Status_Grid_Shows_Pictures()
        Using Form As TELVIRIX.Standard_Runtime = Open_Runtime()
            Run(Form, "Add_Device_Status_Transfer", "Default", Member(Form, "Device_Status_OK_Byte"))
            Dim Grid As DataGridView = CType(Member(Form, "Device_Status_GridControl"), Control).Controls.OfType(Of DataGridView)().Single()
            Assert.IsAssignableFrom(Of Image)(Grid.Rows(0).Cells("Status").FormattedValue)
        End Using
    End Sub

    <Fact>
    Public Sub Empty_Settings_Tables_Open_A_Runtime_Without_Devices_Or_Jobs()
        Using Form As TELVIRIX.Standard_Runtime = Open_Runtime()
            Assert.Equal("Station", Member(Form, "Station_Name"))
            Assert.Equal({""}, CType(Member(Form, "Tool_Name"), String()))
            Assert.Null(Member(Form, "Tool_Object"))
            Assert.Equal(0, CType(Member(Form, "Job_DataTable"), DataTable).Rows.Count)
        End Using
    End Sub

    ''' <summary>A stored hotspot (left,top,width,height in picture pixels) is drawn at the panel's scale, each side by its own rate.</summary>
    <Fact>
    Public Sub A_Hotspot_Marker_Takes_The_Height_Rate_For_Its_Height()
        Using Form As TELVIRIX.Standard_Runtime = Open_Runtime()
            Dim Panel As Control = CType(Member(Form, "Picture_Display_NavigationPage_SidePanel"), Control)
            ' A picture as wide as the panel and twice as high: width rate 1, height rate 0.5.
            Run(Form, "Add_Hotspot_Oval", Panel.Width, Panel.Height * 2, New String() {"10,20,40,60"})
            Dim Oval As Object = CType(Member(Form, "Hotspot_OvalShape"), Array).GetValue(0)
            Assert.Equal({10, 10, 40, 30}, {Oval.Left, Oval.Top, Oval.Width, Oval.Height})
        End Using
    End Sub

End Class
