Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

''' <summary>
''' The devices (barcode scanner over TCP, UDP IO box, TCP IO box, position module over
''' TCP), each through the device class the test screens and runtimes create, talking to its peer
''' (Device_Peers.exe, started here on a free port of 127.0.0.1), and the link error a device that
''' is absent gives. One class, so the device tests run one after another.
''' </summary>
Public Class Devices_Tests

#Region "Peers, ports and codes"
    ''' <summary>How long a wait for a peer, a device or its worker may take on a busy machine (each wait returns as soon as its thing comes).</summary>
    Private Const Ceiling_ms As Integer = 20000

    ''' <summary>The codes a device raised, each with a copy of the values it passed along.</summary>
    Private NotInheritable Class Code_Log
        Private ReadOnly Items As New List(Of KeyValuePair(Of Integer, Integer()))

        Public Sub Add(ByVal Code As Integer, ByVal Values As IEnumerable(Of Integer))
            Dim Copy As Integer() = If(Values Is Nothing, New Integer() {}, Values.ToArray())
            SyncLock Items
                Items.Add(New KeyValuePair(Of Integer, Integer())(Code, Copy))
            End SyncLock
        End Sub

        ''' <summary>Waits (polling) until a code with values that Match accepts has been raised.</summary>
        Public Function Wait_For(ByVal Match As Func(Of Integer, Integer(), Boolean), ByVal Timeout_ms As Integer) As Boolean
            Dim Watch As Stopwatch = Stopwatch.StartNew()
            Do
                SyncLock Items
                    If Items.Any(Function(Item) Match(Item.Key, Item.Value)) Then Return True
                End SyncLock
                If Watch.ElapsedMilliseconds > Timeout_ms Then Return False
                Thread.Sleep(20)
            Loop
        End Function

        Public Function Codes() As List(Of Integer)
            SyncLock Items
                Return Items.Select(Function(Item) Item.Key).ToList()
            End SyncLock
        End Function

        Public Overrides Function ToString() As String
            SyncLock Items
                Return "codes: " & String.Join("; ", Items.Select(Function(Item) Item.Key & " [" & String.Join(",", Item.Value) & "]"))
            End SyncLock
        End Function
    End Class

    Private Shared Function Free_Udp_Port() As Integer
        Using Probe As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
            Return CType(Probe.Client.LocalEndPoint, IPEndPoint).Port
        End Using
    End Function

    ''' <summary>Waits until the UDP IO box peer answers a read request (DUMP) on Port.</summary>
    Private Shared Sub Wait_Udp_Ready(ByVal Port As Integer, ByVal Box_Peer As Peer)
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Using Probe As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
            Probe.Client.ReceiveTimeout = 200
            Dim Request As Byte() = Text.Encoding.ASCII.GetBytes("DUMP")
            Do
                Try
                    Probe.Send(Request, Request.Length, New IPEndPoint(IPAddress.Loopback, Port))
                    Dim Remote As New IPEndPoint(IPAddress.Any, 0)
                    If Probe.Receive(Remote).Length > 0 Then Return
                Catch ex As SocketException
                End Try
                If Watch.ElapsedMilliseconds > Ceiling_ms Then Assert.Fail("the peer did not answer on " & Port & ": " & Box_Peer.ToString())
                Thread.Sleep(100)
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Runs a test body without xunit's synchronization context, so the device classes'
    ''' BackgroundWorker completions run on the thread pool (as they would on a free UI thread)
    ''' instead of waiting for a busy xunit worker.
    ''' </summary>
    Private Shared Sub Without_Sync_Context(ByVal Body As Action)
        Dim Saved As SynchronizationContext = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(Nothing)
        Try
            Body()
        Finally
            SynchronizationContext.SetSynchronizationContext(Saved)
        End Try
    End Sub

    ''' <summary>Waits until the peer printed Text (what it received).</summary>
    Private Shared Sub Wait_Peer(ByVal Box_Peer As Peer, ByVal Text As String)
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do Until Box_Peer.ToString().Contains(Text)
            If Watch.ElapsedMilliseconds > Ceiling_ms Then Assert.Fail("the peer did not get " & Text & ": " & Box_Peer.ToString())
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Removes a scanner's log folder once the scanner logged its close, which its stop worker writes after
    ''' it raised code 3 (a folder removed before that line was being written: "Directory not empty").
    ''' </summary>
    Private Shared Sub Remove_Scanner_Log(ByVal Folder As String)
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do Until Watch.ElapsedMilliseconds > Ceiling_ms OrElse Directory.Exists(Folder) AndAlso
                 Directory.GetFiles(Folder, "*.log").Any(Function(Log_File) File.ReadAllText(Log_File).Contains("檢查條碼機狀態關閉"))
            Thread.Sleep(20)
        Loop
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Waits until an IO box's stop thread (Stop_Work returns before it) has shut the box's socket.</summary>
    Private Shared Sub Wait_Socket_Shut(ByVal Box As Object)
        If Box Is Nothing Then Return ' a feeder that never made its box
        Dim Closer As Thread = CType(Box.GetType().GetField("IO_Box_Communication_Stop", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Box), Thread)
        Assert.True(Closer.Join(Ceiling_ms), "the box's stop thread did not end")
    End Sub
#End Region

#Region "IO_Box (UDP)"
    ''' <summary>
    ''' The box's read answer gives the outputs and inputs (code 62); "setr" sets all outputs
    ''' and the test screen's single toggle (L2) sets one, and the next keep-alive read shows both.
    ''' </summary>
    <Fact>
    Public Sub IO_Box_Udp_Sets_Outputs_And_Reads_Them_Back()
        Without_Sync_Context(
            Sub()
                Dim Port As Integer = Free_Udp_Port()
                Using Box_Peer As New Peer("iobox", Port)
                    Wait_Udp_Ready(Port, Box_Peer)
                    Dim Log As New Code_Log
                    Dim Box As New IO_Box("100", 0)
                    AddHandler Box.CodeChanged, Sub(c, Inputs, Outputs, Id) Log.Add(c, Outputs.Take(8).Concat(Inputs.Take(8)))
                    Try
                        Box.Start_Work("127.0.0.1", Port, 1)
                        ' First answer: all outputs off, exactly one of the 8 inputs on.
                        Assert.True(Log.Wait_For(Function(c, v) c = 62 AndAlso v.Take(8).Sum() = 0 AndAlso v.Skip(8).Sum() = 1, Ceiling_ms),
                                    "no status from the box: " & Log.ToString() & " " & Box_Peer.ToString())

                        ' Each goes out on a thread of its own: the toggle after the peer took the setting.
                        Box.IO_Box_Set_Output(New Byte() {1, 0, 0, 0, 0, 0, 0, 1})
                        Wait_Peer(Box_Peer, " setr10000001")
                        Box.Set_IO_Box_Output(2, 1)

                        Dim Expected As Integer() = {1, 1, 0, 0, 0, 0, 0, 1}
                        Assert.True(Log.Wait_For(Function(c, v) c = 62 AndAlso v.Take(8).SequenceEqual(Expected), Ceiling_ms),
                                    "outputs not read back as 1,1,0,0,0,0,0,1: " & Log.ToString() & " " & Box_Peer.ToString())
                    Finally
                        Box.Stop_Work()
                        Wait_Socket_Shut(Box)
                    End Try
                End Using
            End Sub)
    End Sub
#End Region

#Region "IO_Box_8 and IO_Box_16 (TCP)"
    ''' <summary>
    ''' Connected (2); a single output sent as a W frame (others 2 = unchanged) comes back in
    ''' the T frame (62); the inputs of the A frame are reported after Input_Delay (61).
    ''' </summary>
    <Fact>
    Public Sub IO_Box_8_Tcp_Sets_An_Output_And_Reports_Inputs()
        Without_Sync_Context(
            Sub()
                Dim Port As Integer = Free_Tcp_Port()
                Using Box_Peer As New Peer("iobox8", Port)
                    Wait_Tcp_Ready(Port, Box_Peer)
                    Dim Log As New Code_Log
                    Dim Box As New IO_Box_8("100", 0)
                    AddHandler Box.CodeChanged, Sub(c, Inputs, Outputs, Id) Log.Add(c, Outputs.Take(8).Concat(Inputs.Take(8)))
                    Try
                        Box.Start_Work("127.0.0.1", Port, 1)
                        Assert.True(Log.Wait_For(Function(c, v) c = 2, Ceiling_ms), "not connected: " & Log.ToString() & " " & Box_Peer.ToString())
                        Assert.True(Log.Wait_For(Function(c, v) c = 61 AndAlso v.Skip(8).Sum() = 1, Ceiling_ms),
                                    "inputs not reported: " & Log.ToString() & " " & Box_Peer.ToString())

                        Box.IO_Box_Set_Single_Output(3, 1)

                        Dim Expected As Integer() = {0, 0, 1, 0, 0, 0, 0, 0}
                        Assert.True(Log.Wait_For(Function(c, v) c = 62 AndAlso v.Take(8).SequenceEqual(Expected), Ceiling_ms),
                                    "output 3 not read back: " & Log.ToString() & " " & Box_Peer.ToString())
                    Finally
                        Box.Stop_Work()
                        Wait_Socket_Shut(Box)
                    End Try
                End Using
            End Sub)
    End Sub

    ''' <summary>
    ''' Two output delays set one right after the other each go out with their own time (p frames:
    ''' channel 1 for 300 ms = 01 2C, channel 2 for 500 ms = 01 F4).
    ''' </summary>
    <Fact>
    Public Sub IO_Box_8_Tcp_Sends_Each_Output_Delay_With_Its_Own_Time()
        Without_Sync_Context(
            Sub()
                Dim Port As Integer = Free_Tcp_Port()
                Using Box_Peer As New Peer("iobox8", Port)
                    Wait_Tcp_Ready(Port, Box_Peer)
                    Dim Log As New Code_Log
                    Dim Box As New IO_Box_8("100", 0)
                    AddHandler Box.CodeChanged, Sub(c, Inputs, Outputs, Id) Log.Add(c, Nothing)
                    Try
                        Box.Start_Work("127.0.0.1", Port, 1)
                        Assert.True(Log.Wait_For(Function(c, v) c = 2, Ceiling_ms), "not connected: " & Log.ToString() & " " & Box_Peer.ToString())
                        Box.IO_Box_Set_Output_Delay(1, 300)
                        Box.IO_Box_Set_Output_Delay(2, 500)
                        Wait_Peer(Box_Peer, "48 3A 01 70 02 01")
                        Wait_Peer(Box_Peer, "48 3A 01 70 01 01")
                        Assert.Contains("48 3A 01 70 01 01 01 2C 45 44", Box_Peer.ToString())
                        Assert.Contains("48 3A 01 70 02 01 01 F4 45 44", Box_Peer.ToString())
                    Finally
                        Box.Stop_Work()
                        Wait_Socket_Shut(Box)
                    End Try
                End Using
            End Sub)
    End Sub

    ''' <summary>
    ''' IO_Box_16 reads its box's A frame (16 inputs, two a byte) and reports the inputs (61); the
    ''' text the receive makes of each reply first does not end the run.
    ''' </summary>
    <Fact>
    Public Sub IO_Box_16_Tcp_Reports_The_Inputs_Of_Its_Reply()
        Without_Sync_Context(
            Sub()
                Dim Port As Integer = Free_Tcp_Port()
                Using Box_Peer As New Peer("iobox16", Port)
                    Wait_Tcp_Ready(Port, Box_Peer)
                    Dim Log As New Code_Log
                    Dim Box As New IO_Box_16("100", 0)
                    AddHandler Box.CodeChanged, Sub(c, Inputs, Outputs, Id) Log.Add(c, Inputs)
                    Try
                        Box.Start_Work("127.0.0.1", Port, 1)
                        Assert.True(Log.Wait_For(Function(c, v) c = 61 AndAlso v.Sum() = 1, Ceiling_ms),
                                    "inputs not reported: " & Log.ToString() & " " & Box_Peer.ToString())
                    Finally
                        Box.Stop_Work()
                        Wait_Socket_Shut(Box)
                    End Try
                End Using
            End Sub)
    End Sub
#End Region

#Region "Barcode_Scanner (TCP client)"
    ''' <summary>
    ''' Type 4: connected (1), the 'T' trigger brings the scanner's reply, reported as code 10
    ''' with the code text (CR/LF removed) and written to the device's log.
    ''' </summary>
    <Fact>
    Public Sub Barcode_Scanner_Tcp_Gets_A_Code_From_The_Scanner()
        Without_Sync_Context(
            Sub()
                Dim Folder As String = Path.Combine(Path.GetTempPath(), "telvirix-barcode-" & Guid.NewGuid().ToString("N"))
                Dim Port As Integer = Free_Tcp_Port()
                Try
                    Using Scanner_Peer As New Peer("barcode-tcp", Port)
                        Wait_Tcp_Ready(Port, Scanner_Peer)
                        Dim Codes As New List(Of String)
                        Dim Log As New Code_Log
                        Dim Scanner As New Barcode_Scanner("Scanner", 4, "", 9600, "0", "8", "1", "0", "127.0.0.1", Port, "", True)
                        ' The log folder comes from Config.ini beside the program; point it at the
                        ' test's folder as that setting would.
                        GetType(Barcode_Scanner).GetField("Log_Path", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Scanner, Folder)
                        Scanner.Change_Logger_Name()
                        AddHandler Scanner.CodeChanged, Sub(c, Name, Data)
                                                            Log.Add(c, Nothing)
                                                            If c = 10 Then SyncLock Codes : Codes.Add(Text.Encoding.UTF8.GetString(Data)) : End SyncLock
                                                        End Sub
                        Try
                            Scanner.Start_Work()
                            Assert.True(Log.Wait_For(Function(c, v) c = 10, Ceiling_ms), "no code read: " & Log.ToString() & " " & Scanner_Peer.ToString())
                            Assert.Equal(1, Log.Codes().First())
                            SyncLock Codes
                                Assert.Equal("CODE0001", Codes(0))
                            End SyncLock
                        Finally
                            Scanner.Stop_Work()
                            Assert.True(Log.Wait_For(Function(c, v) c = 3, Ceiling_ms), "not stopped: " & Log.ToString())
                        End Try
                        Dim Logged As String = String.Join("", Directory.GetFiles(Folder, "*.log").Select(Function(f) File.ReadAllText(f)))
                        Assert.Contains("CODE0001", Logged)
                    End Using
                Finally
                    Remove_Scanner_Log(Folder)
                End Try
            End Sub)
    End Sub
    ''' <summary>
    ''' Type 4: a scanner that closes its connection is reconnected (1) each time it does, not only the
    ''' first time (the receive loop ends on the closed link instead of re-arming on it).
    ''' </summary>
    <Fact>
    Public Sub Barcode_Scanner_Tcp_Reconnects_Each_Time_The_Scanner_Closes()
        Without_Sync_Context(
            Sub()
                Dim Folder As String = Path.Combine(Path.GetTempPath(), "telvirix-barcode-" & Guid.NewGuid().ToString("N"))
                Dim Listener As New TcpListener(IPAddress.Loopback, 0)
                Listener.Start()
                Dim Port As Integer = CType(Listener.LocalEndpoint, IPEndPoint).Port
                Dim Log As New Code_Log
                Dim Scanner As New Barcode_Scanner("Scanner", 4, "", 9600, "0", "8", "1", "0", "127.0.0.1", Port, "", True)
                GetType(Barcode_Scanner).GetField("Log_Path", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Scanner, Folder)
                Scanner.Change_Logger_Name()
                AddHandler Scanner.CodeChanged, Sub(c, Name, Data) Log.Add(c, Nothing)
                Try
                    Scanner.Start_Work()
                    ' The scanner side: take the connection and close it, twice; the third stays open.
                    For Connection As Integer = 1 To 3
                        Dim Accepting As Tasks.Task(Of TcpClient) = Listener.AcceptTcpClientAsync()
                        Assert.True(Accepting.Wait(Ceiling_ms), "connection " & Connection & " not made: " & Log.ToString())
                        Using Client As TcpClient = Accepting.Result
                            If Connection = 3 Then Exit For
                        End Using
                    Next
                    Assert.True(Log.Codes().Where(Function(Code) Code = 2).Count() >= 2, "the closes were not reported: " & Log.ToString())
                Finally
                    Scanner.Stop_Work()
                    Assert.True(Log.Wait_For(Function(c, v) c = 3, Ceiling_ms), "not stopped: " & Log.ToString())
                    Listener.Stop()
                    Remove_Scanner_Log(Folder)
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Type 3: a datagram is reported as its code (10); stopping the scanner reports no further code
    ''' (the ended receive gives no empty buffer as a scan).
    ''' </summary>
    <Fact>
    Public Sub Barcode_Scanner_Udp_Reports_The_Datagram_And_Nothing_When_Stopped()
        Without_Sync_Context(
            Sub()
                Dim Folder As String = Path.Combine(Path.GetTempPath(), "telvirix-barcode-" & Guid.NewGuid().ToString("N"))
                Dim Port As Integer = Free_Udp_Port()
                Dim Codes As New List(Of String)
                Dim Log As New Code_Log
                Dim Scanner As New Barcode_Scanner("Scanner", 3, "", 9600, "0", "8", "1", "0", "127.0.0.1", Port, "", True)
                GetType(Barcode_Scanner).GetField("Log_Path", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Scanner, Folder)
                Scanner.Change_Logger_Name()
                AddHandler Scanner.CodeChanged, Sub(c, Name, Data)
                                                    Log.Add(c, Nothing)
                                                    If c = 10 Then SyncLock Codes : Codes.Add(Text.Encoding.UTF8.GetString(Data)) : End SyncLock
                                                End Sub
                Try
                    Scanner.Start_Work()
                    Assert.True(Log.Wait_For(Function(c, v) c = 1, Ceiling_ms), "not started: " & Log.ToString())
                    Using Sender As New UdpClient()
                        Dim Data As Byte() = Text.Encoding.ASCII.GetBytes("CODE0001" & vbCr)
                        Sender.Send(Data, Data.Length, New IPEndPoint(IPAddress.Loopback, Port))
                    End Using
                    Assert.True(Log.Wait_For(Function(c, v) c = 10, Ceiling_ms), "no code read: " & Log.ToString())
                Finally
                    Scanner.Stop_Work()
                    Assert.True(Log.Wait_For(Function(c, v) c = 3, Ceiling_ms), "not stopped: " & Log.ToString())
                    Remove_Scanner_Log(Folder)
                End Try
                Thread.Sleep(500) ' a late report of the ended receive would come meanwhile
                SyncLock Codes
                    Assert.Equal({"CODE0001"}, Codes.ToArray())
                End SyncLock
            End Sub)
    End Sub
#End Region

#Region "Position_Module (TCP)"
    ''' <summary>
    ''' Type 1, Run_Mode 0: one socket per sensor at base port + i; each frame of sensor 1
    ''' (AB CD 00 hi lo 00 FF) gives code 61 with the readings less the zero data.
    ''' </summary>
    <Fact>
    Public Sub Position_Module_Tcp_Reads_The_Sensors_Less_The_Zero_Data()
        Without_Sync_Context(
            Sub()
                Dim Port As Integer = Free_Tcp_Port(2)
                Using Sensor_Peer As New Peer("position", Port, 2)
                    Wait_Tcp_Ready(Port, Sensor_Peer)
                    Wait_Tcp_Ready(Port + 1, Sensor_Peer)
                    Dim Log As New Code_Log
                    Dim Module_ As New Position_Module(1, "127.0.0.1," & Port, 2, 0, 0, "900,1900,0,0")
                    Module_.Zero_Mode = 1
                    AddHandler Module_.CodeChanged, Sub(c, Values, Index) Log.Add(c, Values)
                    Try
                        Module_.Start_Work()
                        Assert.True(Log.Wait_For(Function(c, v) c = 2, Ceiling_ms), "not connected: " & Log.ToString() & " " & Sensor_Peer.ToString())
                        ' The peer's sensor i reads 1000*(i+1) + 0..99, so less the zero data both
                        ' readings are 100..199; sensor 2 is read once its first frame arrived.
                        Assert.True(Log.Wait_For(Function(c, v) c = 61 AndAlso v(0) >= 100 AndAlso v(0) <= 199 AndAlso v(1) >= 100 AndAlso v(1) <= 199, Ceiling_ms),
                                    "no readings: " & Log.ToString() & " " & Sensor_Peer.ToString())
                    Finally
                        Stop_Position_Module(Module_)
                    End Try
                End Using
            End Sub)
    End Sub

    ''' <summary>
    ''' Stops a TCP position module: Stop_Work of the TCP link leaves its reconnect and keep-alive
    ''' timers running and its sensor sockets open (reported), so they are stopped and closed here
    ''' and the module's timers and receive loops end with the test.
    ''' </summary>
    Friend Shared Sub Stop_Position_Module(ByVal Module_ As Position_Module)
        Const Fields As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Module_.Stop_Work()
        For Each Name As String In {"ReconnectTimer", "Keep_Alive_Timer"}
            CType(GetType(Position_Module).GetProperty(Name, Fields).GetValue(Module_), Timers.Timer).Enabled = False
        Next
        Dim Sockets As Socket() = CType(GetType(Position_Module).GetField("Position_Module_Sensor_Socket", Fields).GetValue(Module_), Socket())
        For Each Sensor_Socket As Socket In Sockets
            Try
                If Sensor_Socket IsNot Nothing Then Sensor_Socket.Close()
            Catch ex As Exception
            End Try
        Next
    End Sub
#End Region

#Region "ASD (IO_Box_8)"
    ''' <summary>
    ''' Type 4: the feeder's IO box (fixed port 1030) connects (1); stopping the feeder resets
    ''' the box (all outputs off, a W frame) and closes it (3). The peer prints what one read brought,
    ''' so the W frame may follow the box's first read request (R) on the same line.
    ''' </summary>
    <Fact>
    Public Sub ASD_Ethernet_Connects_And_Resets_Its_Box_When_Stopped()
        Without_Sync_Context(
            Sub()
                Using Box_Peer As New Peer("iobox8", 1030)
                    Wait_Tcp_Ready(1030, Box_Peer)
                    Dim Log As New Code_Log
                    Dim Feeder As New ASD("Feeder1", 4, "127.0.0.1", 0, True)
                    AddHandler Feeder.CodeChanged, Sub(c, Name, Index) Log.Add(c, Nothing)
                    Feeder.Start_Work()
                    Try
                        Assert.True(Log.Wait_For(Function(c, v) c = 1, Ceiling_ms), "not connected: " & Log.ToString() & " " & Box_Peer.ToString())
                    Finally
                        Feeder.Stop_Work()
                        Assert.True(Log.Wait_For(Function(c, v) c = 3, Ceiling_ms), "not closed: " & Log.ToString() & " " & Box_Peer.ToString())
                        Wait_Socket_Shut(GetType(ASD).GetField("ASD_Ethernet", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Feeder))
                    End Try
                    Wait_Peer(Box_Peer, "48 3A 01 57 00 00 00 00 00 00 00 00")
                End Using
            End Sub)
    End Sub
#End Region

#Region "Absent device"
    ''' <summary>
    ''' Nothing listens on the port (or, for the camera, the stand-in's one camera is at another
    ''' address): each device reports its own link error code (IO_Box_8 1, Barcode_Scanner 2,
    ''' Position_Module 1, Vision_Camera 0) and never its connected code.
    ''' </summary>
    <Theory>
    <InlineData("IO_Box_8", 1, 2)>
    <InlineData("Barcode_Scanner", 2, 1)>
    <InlineData("Position_Module", 1, 2)>
    <InlineData("Vision_Camera", 0, 1)>
    Public Sub Absent_Device_Reports_Its_Link_Error(ByVal Device As String, ByVal Error_Code As Integer, ByVal Connected_Code As Integer)
        Without_Sync_Context(
            Sub()
                Dim Port As Integer = Free_Tcp_Port()
                Dim Log As New Code_Log
                Dim Stop_Device As Action = Nothing
                Select Case Device
                    Case "IO_Box_8"
                        Dim Box As New IO_Box_8("100", 0)
                        AddHandler Box.CodeChanged, Sub(c, Inputs, Outputs, Id) Log.Add(c, Nothing)
                        Box.Start_Work("127.0.0.1", Port, 1)
                        Stop_Device = Sub()
                                          Box.Stop_Work()
                                          Wait_Socket_Shut(Box)
                                      End Sub
                    Case "Barcode_Scanner"
                        Dim Folder As String = Path.Combine(Path.GetTempPath(), "telvirix-absent-" & Guid.NewGuid().ToString("N"))
                        Dim Scanner As New Barcode_Scanner("Absent", 4, "", 9600, "0", "8", "1", "0", "127.0.0.1", Port, "", True)
                        GetType(Barcode_Scanner).GetField("Log_Path", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Scanner, Folder)
                        Scanner.Change_Logger_Name()
                        AddHandler Scanner.CodeChanged, Sub(c, Name, Data) Log.Add(c, Nothing)
                        Scanner.Start_Work()
                        Stop_Device = Sub()
                                          Scanner.Stop_Work()
                                          Assert.True(Log.Wait_For(Function(c, v) c = 3, Ceiling_ms), "not stopped: " & Log.ToString())
                                          Remove_Scanner_Log(Folder)
                                      End Sub
                    Case "Position_Module"
                        Dim Module_ As New Position_Module(1, "127.0.0.1," & Port, 1, 0, 0, "")
                        AddHandler Module_.CodeChanged, Sub(c, Values, Index) Log.Add(c, Nothing)
                        Module_.Start_Work()
                        Stop_Device = Sub() Stop_Position_Module(Module_)
                    Case "Vision_Camera"
                        Environment.SetEnvironmentVariable("TELVIRIX_CAMERA_IP", "127.0.0.1")
                        Dim Camera As New Vision_Camera("Absent", 0, "10.9.9.9", 0)
                        AddHandler Camera.CodeChanged, Sub(c, Name, Index) Log.Add(c, Nothing)
                        Camera.Start_Work()
                        Stop_Device = Sub()
                                          Camera.Stop_Work()
                                          Assert.True(Log.Wait_For(Function(c, v) c = 3, Ceiling_ms), "not stopped: " & Log.ToString())
                                      End Sub
                End Select
                Try
                    Assert.True(Log.Wait_For(Function(c, v) c = Error_Code, Ceiling_ms), Device & " gave no code " & Error_Code & ": " & Log.ToString())
                    Assert.DoesNotContain(Connected_Code, Log.Codes())
                Finally
                    Stop_Device()
                End Try
            End Sub)
    End Sub
#End Region

#Region "Card reader"
    ''' <summary>
    ''' A receive event on a closed port (Stop_Work closing it, or the old port's event after a restart
    ''' made the new, not yet open one) is only logged; it ends no serial thread (and with it the program).
    ''' </summary>
    <Fact>
    Public Sub Card_Reader_Receive_On_A_Closed_Port_Is_Only_Logged()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "telvirix-card-" & Guid.NewGuid().ToString("N"))
        Dim Reader As New Card_Reader("Reader", 2, "COM3", 9600, "0", "8", "1", "", "", 0, "", True)
        GetType(Card_Reader).GetField("Log_Path", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Reader, Folder)
        Reader.Change_Logger_Name()
        Try
            Using Closed_Port As New IO.Ports.SerialPort("COM3")
                GetType(Card_Reader).GetProperty("Card_Reader_Serial", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Reader, Closed_Port)
                GetType(Card_Reader).GetMethod("Card_Reader_Serial_DataReceived", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Reader, {Closed_Port, Nothing})
            End Using
            Assert.Contains("InvalidOperationException", String.Join("", Directory.GetFiles(Folder, "*.log").Select(Function(f) File.ReadAllText(f))))
        Finally
            If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        End Try
    End Sub
#End Region

End Class
