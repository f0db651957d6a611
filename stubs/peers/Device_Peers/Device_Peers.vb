' Device peers: answers as the station's network devices would, on 127.0.0.1 (a console program, one device per run).
'   mono Device_Peers.exe <mode> [port] [options]
' Modes (frames as the driver classes in src/ send and parse them):
'   iobox       UDP ASCII IO box (IO_Box, default port 9100): DUMP -> "#OUT_ON01,..,IN_OFF01,..,END_MARK";
'               setrXXXXXXXX, L<n>/D<n>, LA/DA set outputs; sr<n>,<ms> is echoed, then sr<n> pulses output n.
'   iobox8      TCP IO box, 8 channels (IO_Box_8, default port 9101): "H:" frames 48 3A 01 <cmd> 8 data <sum> 45 44;
'               R -> T frame (outputs) then A frame (inputs); W sets outputs (2 = unchanged); p <ch> 01 <hi> <lo> pulses.
'   iobox16     TCP IO box, 16 channels nibble-packed (IO_Box_16, default port 9102), same frames.
'   barcode-tcp TCP barcode scanner in server mode (Barcode_Scanner type 4, default port 9103): each 'T' -> "CODE<n>\r\n".
'   barcode-udp UDP scanner (Barcode_Scanner type 3): sends "CODE<n>\r" every 2 s to 127.0.0.1:<port> (default 9104).
'   barcode-client TCP client to the program's scanner server (type 6, default port 9105): sends "CODE<n>" every 2 s.
'   barcode-http HTTP client (type 7, default port 9106): POST /api/read {"Action":"CODE<n>"} every 2 s.
'   hf          HF RFID reader (Sygole.HFReader stand-in, default port 9107): "TAG 1 6 <hex>\n" every 2 s.
'   position    TCP encoder sensors (Position_Module type 1, base port default 1030): [count] servers at base+i,
'               each pushing AB CD 00 <hi> <lo> 00 FF 00 00 every 200 ms.
'   torque      torque sensor (Tool_Calibration, port 10000): a line "T 1 Nm <value>" every second.
'   vision      vision inspection (Vision_Inspection, default port 8500): CJP,<job> -> CJP,OK; TRG -> TRG,OK then RES,OK.
' Inputs of the IO boxes change by themselves (one input on at a time, moving every 3 s), so a test screen shows them.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

    Public Module Program

        Private ReadOnly Lock As New Object

        Public Function Main(ByVal args As String()) As Integer
            If args.Length < 1 Then
                Console.WriteLine("usage: Device_Peers <iobox|iobox8|iobox16|barcode-tcp|barcode-udp|barcode-client|barcode-http|hf|position|torque|vision> [port] [count]")
                Return 2
            End If
            Dim Mode As String = args(0).ToLower
            Dim Port As Integer = If(args.Length > 1, CInt(args(1)), Default_Port(Mode))
            Log("start " & Mode & " on 127.0.0.1:" & Port)
            Select Case Mode
                Case "iobox" : Run_IO_Box_Udp(Port)
                Case "iobox8" : Run_Tcp_Server(Port, Sub(c) Serve_IO_Box_Tcp(c, False))
                Case "iobox16" : Run_Tcp_Server(Port, Sub(c) Serve_IO_Box_Tcp(c, True))
                Case "barcode-tcp" : Run_Tcp_Server(Port, AddressOf Serve_Barcode_Tcp)
                Case "barcode-udp" : Run_Barcode_Udp(Port)
                Case "barcode-client" : Run_Barcode_Client(Port)
                Case "barcode-http" : Run_Barcode_Http(Port)
                Case "hf" : Run_Tcp_Server(Port, AddressOf Serve_HF)
                Case "position"
                    Dim Count As Integer = If(args.Length > 2, CInt(args(2)), 4)
                    For i As Integer = 0 To Count - 1
                        Dim Sensor_Port As Integer = Port + i
                        Dim Sensor_No As Integer = i
                        Dim t As New Thread(Sub() Run_Tcp_Server(Sensor_Port, Sub(c) Serve_Position(c, Sensor_No))) With {.IsBackground = True}
                        t.Start()
                    Next
                    Thread.Sleep(Timeout.Infinite)
                Case "torque" : Run_Tcp_Server(Port, AddressOf Serve_Torque)
                Case "vision" : Run_Tcp_Server(Port, AddressOf Serve_Vision)
                Case Else
                    Console.WriteLine("unknown mode " & Mode)
                    Return 2
            End Select
            Return 0
        End Function

        Private Function Default_Port(ByVal Mode As String) As Integer
            Select Case Mode
                Case "iobox" : Return 9100
                Case "iobox8" : Return 9101
                Case "iobox16" : Return 9102
                Case "barcode-tcp" : Return 9103
                Case "barcode-udp" : Return 9104
                Case "barcode-client" : Return 9105
                Case "barcode-http" : Return 9106
                Case "hf" : Return 9107
                Case "position" : Return 1030
                Case "torque" : Return 10000
                Case "vision" : Return 8500
            End Select
            Return 9100
        End Function

        Private Sub Log(ByVal Text As String)
            SyncLock Lock
                Console.WriteLine(Date.Now.ToString("HH:mm:ss.fff") & " " & Text)
            End SyncLock
        End Sub

        Private Function Hex(ByVal Data As Byte(), ByVal Count As Integer) As String
            Return BitConverter.ToString(Data, 0, Count).Replace("-", " ")
        End Function

        ''' <summary>Accepts clients one after another, each served on its own thread.</summary>
        Private Sub Run_Tcp_Server(ByVal Port As Integer, ByVal Serve As Action(Of TcpClient))
            Dim Listener As New TcpListener(IPAddress.Loopback, Port)
            Listener.Start()
            Do
                Dim Client As TcpClient = Listener.AcceptTcpClient()
                Log("client " & Client.Client.RemoteEndPoint.ToString & " on " & Port)
                Dim t As New Thread(Sub()
                                        Try
                                            Serve(Client)
                                        Catch ex As Exception
                                            Log("client closed: " & ex.Message)
                                        End Try
                                        Try
                                            Client.Close()
                                        Catch
                                        End Try
                                    End Sub) With {.IsBackground = True}
                t.Start()
            Loop
        End Sub

        ''' <summary>The input that is on: moves to the next channel every 3 s.</summary>
        Private Function Moving_Input(ByVal Channels As Integer) As Integer
            Return CInt((Environment.TickCount And Integer.MaxValue) \ 3000) Mod Channels
        End Function

#Region "IO_Box (UDP ASCII)"
        Private Sub Run_IO_Box_Udp(ByVal Port As Integer)
            Dim Outputs(7) As Integer
            Dim Udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, Port))
            Do
                Dim Remote As New IPEndPoint(IPAddress.Any, 0)
                Dim Data As Byte() = Udp.Receive(Remote)
                Dim Text As String = Encoding.ASCII.GetString(Data).TrimEnd(ChrW(0), ChrW(13), ChrW(10))
                Log("<- " & Remote.ToString & " " & Text)
                Dim Reply As String = Nothing
                If Text = "DUMP" Then
                    Dim On_Input As Integer = Moving_Input(8)
                    Dim Fields As New List(Of String)
                    For i As Integer = 0 To 7
                        Fields.Add(If(Outputs(i) = 1, "OUT_ON", "OUT_OFF") & (i + 1).ToString("00"))
                    Next
                    For i As Integer = 0 To 7
                        Fields.Add(If(i = On_Input, "IN_ON", "IN_OFF") & (i + 1).ToString("00"))
                    Next
                    Fields.Add("END_MARK")
                    Reply = "#" & String.Join(",", Fields) & vbCrLf
                ElseIf Text.StartsWith("setr") AndAlso Text.Length >= 12 Then
                    For i As Integer = 0 To 7
                        Outputs(i) = If(Text(4 + i) = "1"c, 1, 0)
                    Next
                ElseIf Text = "LA" OrElse Text = "DA" Then
                    For i As Integer = 0 To 7
                        Outputs(i) = If(Text = "LA", 1, 0)
                    Next
                ElseIf (Text.StartsWith("L") OrElse Text.StartsWith("D")) AndAlso Text.Length = 2 Then
                    Dim No As Integer = AscW(Text(1)) - 48
                    If No >= 1 AndAlso No <= 8 Then Outputs(No - 1) = If(Text(0) = "L"c, 1, 0)
                ElseIf Text.StartsWith("sr") AndAlso Text.Contains(",") Then
                    Reply = Text
                ElseIf Text.StartsWith("sr") Then
                    Dim No As Integer
                    If Integer.TryParse(Text.Substring(2), No) AndAlso No >= 1 AndAlso No <= 8 Then
                        Outputs(No - 1) = 1
                        Dim n As Integer = No
                        ThreadPool.QueueUserWorkItem(Sub()
                                                         Thread.Sleep(500)
                                                         Outputs(n - 1) = 0
                                                     End Sub)
                    End If
                ElseIf Text = "ZMOK" Then
                End If
                If Reply IsNot Nothing Then
                    Dim Bytes As Byte() = Encoding.ASCII.GetBytes(Reply)
                    Udp.Send(Bytes, Bytes.Length, Remote)
                    Log("-> " & Reply.Trim)
                End If
            Loop
        End Sub
#End Region

#Region "IO_Box_8 / IO_Box_16 (TCP H: frames)"
        Private Function Frame(ByVal Command As Byte, ByVal Data As Byte()) As Byte()
            Dim f(14) As Byte
            f(0) = &H48 : f(1) = &H3A : f(2) = 1 : f(3) = Command
            Array.Copy(Data, 0, f, 4, 8)
            Dim Sum As Integer = 0
            For i As Integer = 0 To 11
                Sum += f(i)
            Next
            f(12) = CByte(Sum And &HFF)
            f(13) = &H45 : f(14) = &H44
            Return f
        End Function

        Private Function Pack(ByVal Values As Integer(), ByVal Nibbles As Boolean) As Byte()
            Dim d(7) As Byte
            For i As Integer = 0 To 7
                If Nibbles Then
                    d(i) = CByte((Values(2 * i) And 15) Or ((Values(2 * i + 1) And 15) << 4))
                Else
                    d(i) = CByte(Values(i))
                End If
            Next
            Return d
        End Function

        Private Sub Serve_IO_Box_Tcp(ByVal Client As TcpClient, ByVal Nibbles As Boolean)
            Dim Channels As Integer = If(Nibbles, 16, 8)
            Dim Outputs(15) As Integer
            Dim Stream As NetworkStream = Client.GetStream()
            Dim Buffer(63) As Byte
            Do
                Dim n As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                If n <= 0 Then Exit Do
                Log("<- " & Hex(Buffer, n))
                If n < 4 OrElse Buffer(0) <> &H48 OrElse Buffer(1) <> &H3A Then Continue Do
                Select Case Buffer(3)
                    Case &H52 ' R: read
                    Case &H57 ' W: write outputs (2 / nibble 2 = unchanged)
                        For i As Integer = 0 To 7
                            If Nibbles Then
                                Dim Low As Integer = Buffer(4 + i) And 15, High As Integer = Buffer(4 + i) >> 4
                                If Low <> 2 Then Outputs(2 * i) = If(Low = 1, 1, 0)
                                If High <> 2 Then Outputs(2 * i + 1) = If(High = 1, 1, 0)
                            ElseIf Buffer(4 + i) <> 2 Then
                                Outputs(i) = If(Buffer(4 + i) = 1, 1, 0)
                            End If
                        Next
                    Case &H70 ' p: pulse channel for hi*256+lo ms
                        Dim Ch As Integer = Buffer(4)
                        Dim Ms As Integer = Buffer(6) * 256 + Buffer(7)
                        If Ch >= 1 AndAlso Ch <= Channels Then
                            Outputs(Ch - 1) = 1
                            ThreadPool.QueueUserWorkItem(Sub()
                                                             Thread.Sleep(Math.Max(Ms, 1))
                                                             Outputs(Ch - 1) = 0
                                                         End Sub)
                        End If
                    Case Else
                        Continue Do
                End Select
                Dim T_Frame As Byte() = Frame(&H54, Pack(Outputs, Nibbles))
                Stream.Write(T_Frame, 0, T_Frame.Length)
                Log("-> " & Hex(T_Frame, T_Frame.Length))
                Thread.Sleep(50)
                Dim Inputs(15) As Integer
                Inputs(Moving_Input(Channels)) = 1
                Dim A_Frame As Byte() = Frame(&H41, Pack(Inputs, Nibbles))
                Stream.Write(A_Frame, 0, A_Frame.Length)
                Log("-> " & Hex(A_Frame, A_Frame.Length))
            Loop
        End Sub
#End Region

#Region "Barcode scanner"
        Private Barcode_Counter As Integer = 0

        Private Function Next_Code() As String
            Return "CODE" & Interlocked.Increment(Barcode_Counter).ToString("0000")
        End Function

        Private Sub Serve_Barcode_Tcp(ByVal Client As TcpClient)
            Dim Stream As NetworkStream = Client.GetStream()
            Dim Buffer(63) As Byte
            Do
                Dim n As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                If n <= 0 Then Exit Do
                For i As Integer = 0 To n - 1
                    If Buffer(i) = &H54 Then ' 'T' trigger
                        Thread.Sleep(1000)
                        Dim Reply As Byte() = Encoding.ASCII.GetBytes(Next_Code() & vbCrLf)
                        Stream.Write(Reply, 0, Reply.Length)
                        Log("T -> " & Encoding.ASCII.GetString(Reply).Trim)
                    End If
                Next
            Loop
        End Sub

        Private Sub Run_Barcode_Udp(ByVal Port As Integer)
            Dim Udp As New UdpClient()
            Do
                Dim Data As Byte() = Encoding.ASCII.GetBytes(Next_Code() & vbCr)
                Udp.Send(Data, Data.Length, New IPEndPoint(IPAddress.Loopback, Port))
                Log("-> " & Encoding.ASCII.GetString(Data).Trim)
                Thread.Sleep(2000)
            Loop
        End Sub

        Private Sub Run_Barcode_Client(ByVal Port As Integer)
            Do
                Try
                    Using Client As New TcpClient()
                        Client.Connect(IPAddress.Loopback, Port)
                        Dim Stream As NetworkStream = Client.GetStream()
                        Do
                            Dim Data As Byte() = Encoding.ASCII.GetBytes(Next_Code())
                            Stream.Write(Data, 0, Data.Length)
                            Log("-> " & Encoding.ASCII.GetString(Data))
                            Thread.Sleep(2000)
                        Loop
                    End Using
                Catch ex As Exception
                    Log("connect: " & ex.Message)
                    Thread.Sleep(2000)
                End Try
            Loop
        End Sub

        Private Sub Run_Barcode_Http(ByVal Port As Integer)
            Do
                Try
                    Dim Request As HttpWebRequest = CType(WebRequest.Create("http://127.0.0.1:" & Port & "/api/read"), HttpWebRequest)
                    Request.Method = "POST"
                    Request.ContentType = "application/json"
                    Dim Body As Byte() = Encoding.UTF8.GetBytes("{""Action"":""" & Next_Code() & """}")
                    Using s = Request.GetRequestStream()
                        s.Write(Body, 0, Body.Length)
                    End Using
                    Using Response = Request.GetResponse(), Reader As New IO.StreamReader(Response.GetResponseStream())
                        Log(Encoding.UTF8.GetString(Body) & " -> " & Reader.ReadToEnd().Replace(vbLf, " "))
                    End Using
                Catch ex As Exception
                    Log("post: " & ex.Message)
                End Try
                Thread.Sleep(2000)
            Loop
        End Sub
#End Region

#Region "HF reader, position sensors, torque sensor, vision"
        Private Sub Serve_HF(ByVal Client As TcpClient)
            Dim Stream As NetworkStream = Client.GetStream()
            Do
                ' 18 bytes from address 6: the tag text, byte pairs swapped as the reader stores them
                Dim Tag_Text As String = Next_Code().PadRight(18, "0"c).Substring(0, 18)
                Dim Tag As Byte() = Encoding.ASCII.GetBytes(Tag_Text)
                For i As Integer = 0 To Tag.Length - 2 Step 2
                    Dim b As Byte = Tag(i) : Tag(i) = Tag(i + 1) : Tag(i + 1) = b
                Next
                Dim Line As String = "TAG 1 6 " & BitConverter.ToString(Tag).Replace("-", "") & vbLf
                Dim Data As Byte() = Encoding.ASCII.GetBytes(Line)
                Stream.Write(Data, 0, Data.Length)
                Log("-> " & Line.Trim & " (" & Tag_Text & ")")
                Thread.Sleep(2000)
            Loop
        End Sub

        Private Sub Serve_Position(ByVal Client As TcpClient, ByVal Sensor_No As Integer)
            Dim Stream As NetworkStream = Client.GetStream()
            Dim Value As Integer = 1000 * (Sensor_No + 1)
            Do
                Value = 1000 * (Sensor_No + 1) + CInt((Environment.TickCount And Integer.MaxValue) \ 200) Mod 100
                Dim f As Byte() = {&HAB, &HCD, 0, CByte(Value >> 8), CByte(Value And &HFF), 0, &HFF, 0, 0}
                Stream.Write(f, 0, f.Length)
                Thread.Sleep(200)
            Loop
        End Sub

        Private Sub Serve_Torque(ByVal Client As TcpClient)
            Dim Stream As NetworkStream = Client.GetStream()
            Dim Rnd As New Random()
            Do
                Dim Line As String = "T 1 Nm " & (2 + Rnd.NextDouble()).ToString("0.000", Globalization.CultureInfo.InvariantCulture) & vbCrLf
                Dim Data As Byte() = Encoding.ASCII.GetBytes(Line)
                Stream.Write(Data, 0, Data.Length)
                Log("-> " & Line.Trim)
                Thread.Sleep(1000)
            Loop
        End Sub

        Private Sub Serve_Vision(ByVal Client As TcpClient)
            Dim Stream As NetworkStream = Client.GetStream()
            Dim Reader As New IO.StreamReader(Stream, Encoding.ASCII)
            Dim Writer As New IO.StreamWriter(Stream, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
            Do
                Dim Line As String = Reader.ReadLine()
                If Line Is Nothing Then Exit Do
                Log("<- " & Line)
                Dim Command As String = Line.Trim.ToUpper
                If Command.StartsWith("CJP") Then
                    Writer.WriteLine("CJP,OK")
                ElseIf Command = "TRG" Then
                    Writer.WriteLine("TRG,OK")
                    Thread.Sleep(500)
                    Writer.WriteLine("RES,OK,OK")
                End If
            Loop
        End Sub
#End Region

    End Module

