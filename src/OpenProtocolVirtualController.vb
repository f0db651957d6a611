' Emulates a tightening controller that speaks a NUL-terminated, ASCII Open Protocol framing over
' TCP. Start launches a background listener thread that rebinds after a delay whenever binding
' fails. Each accepted TcpClient is tracked in a shared list and served on its own background
' thread, which reads frames, parses the 20-character header and writes back replies assembled by
' BuildHeader. MID 0060 and 0063 toggle a subscription flag and record station and spindle ids,
' which SendTighteningResultManual later uses to push a MID 0061 frame to every tracked client.
' _syncRoot guards _wantRun and the client list, and all events fire on these background threads.
Imports System.Net.Sockets
Imports System.Net
Imports System.Threading
Imports System.Text

Partial Public Class OpenProtocolVirtualController
    ''' <summary>
    ''' Port bound on every local interface (IPAddress.Any) each time the listener loop rebinds.
    ''' </summary>
    Private ReadOnly _port As Integer
    ''' <summary>
    ''' Compared against the count of consecutive one-second read timeouts; Integer.MaxValue is
    ''' logged as "none".
    ''' </summary>
    Private ReadOnly _idleTimeoutMs As Integer
    Private _listener As TcpListener
    Private _listenThread As Thread
    ''' <summary>
    ''' Becomes True once the listener is bound; AcceptLoop and every client loop run only while it
    ''' stays True, so clearing it winds them all down.
    ''' </summary>
    Public _isRunning As Boolean
    ''' <summary>
    ''' Written only under _syncRoot by Start and StopServer; it decides whether the outer listener
    ''' loop rebinds after AcceptLoop returns or fails.
    ''' </summary>
    Private _wantRun As Boolean
    Private ReadOnly _restartDelayMs As Integer = 3000   ' 3 giây khi lỗi
    ''' <summary>
    ''' Connected sockets: added in AcceptLoop, removed in HandleClient's cleanup, snapshotted for
    ''' broadcasts and closed by StopServer, always under _syncRoot.
    ''' </summary>
    Private ReadOnly _clients As New List(Of TcpClient)()
    Private ReadOnly _syncRoot As New Object()
    ''' <summary>
    ''' Set by client threads on MID 0060 or 0063 and read by SendTighteningResultManual; the ids
    ''' come from the most recent 0060 frame from any client.
    ''' </summary>
    Private _isTighteningSubscribed As Boolean
    Private _tighteningStationId As String
    Private _tighteningSpindleId As String

    ''' <summary>
    ''' Every event is raised on the listener or client threads, so handlers run off the caller's
    ''' thread.
    ''' </summary>
    Public Event Log(ByVal message As String)
    Public Event ClientConnected(ByVal remoteEndPoint As String)
    Public Event ClientDisconnected(ByVal remoteEndPoint As String)
    Public Event MessageReceived(ByVal mid As String, ByVal raw As String)
    Public Event MessageSent(ByVal mid As String, ByVal raw As String)
    Public Event ServerException(ByVal ex As Exception)
    Public Event Tool_Enable()
    Public Event Tool_Disable()

    Public Sub New(ByVal port As Integer)
        Me.New(port, 10)
    End Sub

    ''' <summary>
    ''' Idempotent: while _wantRun is set, a second call returns without starting another listener
    ''' thread.
    ''' </summary>
    Public Sub Start()
        SyncLock _syncRoot
            If _wantRun Then Return
            _wantRun = True
        End SyncLock
        ' Background thread, so it does not keep the process alive on exit.
        _listenThread = New Thread(AddressOf StartListenerLoop) With {.IsBackground = True}
        _listenThread.Start()
    End Sub

    ''' <summary>
    ''' Each pass creates and binds a new TcpListener. For example, if the port is busy, Start
    ''' throws SocketException, the error is logged, the thread sleeps 3000 ms, Finally stops the
    ''' listener and the loop tries again.
    ''' </summary>
    Private Sub StartListenerLoop()
        While _wantRun
            Try
                _listener = New TcpListener(System.Net.IPAddress.Any, _port)
                _listener.Start()
                _isRunning = True
                ' Integer division shows whole seconds, e.g. 10000 ms is logged as "10 seconds".
                RaiseLog(String.Format("Open Protocol Virtual Controller server started on port {0} (Idle timeout {1} sec)",
                                       _port,
                                       If(_idleTimeoutMs <> Integer.MaxValue,
                                          (_idleTimeoutMs \ 1000).ToString() & " seconds",
                                          "none")))

                ' Returns only after _isRunning turns False, because AcceptLoop handles its own
                ' exceptions.
                AcceptLoop()
            Catch ex As SocketException
                _isRunning = False
                ' The delay and the ServerException event apply only while a restart is still
                ' wanted; after StopServer the loop exits quietly.
                If _wantRun Then
                    RaiseLog($"[ERROR] Vendor server Port={_port}: {ex.Message}. Restarting in {_restartDelayMs \ 1000}s…")
                    RaiseEvent ServerException(ex)
                    Thread.Sleep(_restartDelayMs)
                End If
            Catch ex As Exception
                _isRunning = False
                If _wantRun Then
                    RaiseLog($"[ERROR] Vendor server: {ex.Message}. Restarting in {_restartDelayMs \ 1000}s…")
                    RaiseEvent ServerException(ex)
                    Thread.Sleep(_restartDelayMs)
                End If
            Finally
                Try
                    ' Runs on every pass, including a normal return, so that the next iteration
                    ' can bind the same port again.
                    If _listener IsNot Nothing Then _listener.Stop()
                Catch
                End Try
            End Try
        End While
    End Sub

    ''' <summary>
    ''' The order matters. _wantRun is cleared first so the outer loop won't rebind, _isRunning so
    ''' the accept and client loops exit, then the listener is stopped to unblock AcceptTcpClient,
    ''' and finally the tracked clients are closed.
    ''' </summary>
    Public Sub StopServer()
        SyncLock _syncRoot
            _wantRun = False
        End SyncLock

        _isRunning = False

        Try
            If _listener IsNot Nothing Then
                _listener.Stop()
            End If
        Catch
        End Try

        Try
            ' The wait is capped at 500 ms; StopServer goes on to close the clients even if the
            ' thread is still alive.
            If _listenThread IsNot Nothing AndAlso _listenThread.IsAlive Then
                ' Đợi thread tự thoát sau khi listener.Stop() được gọi
                _listenThread.Join(500) ' chờ tối đa 0.5 giây
            End If
        Catch
        End Try

        SyncLock _syncRoot
            ' Done under the lock, so a client thread reaching its own cleanup waits here, and its
            ' later Remove finds an already-cleared list.
            For Each client In _clients
                Try
                    client.Close()
                Catch
                End Try
            Next
            _clients.Clear()
        End SyncLock
        RaiseLog("Open Protocol Virtual Controller server stopped successfully.")
    End Sub

    Private Sub RaiseLog(ByVal msg As String)
        ' Every log line is prefixed with the current local time.
        RaiseEvent Log($"{Now}: {msg}")
    End Sub

    ''' <summary>
    ''' Blocks in AcceptTcpClient for each connection. A failed accept is logged, and the loop keeps
    ''' running while _isRunning holds, so one bad accept doesn't end the server.
    ''' </summary>
    Private Sub AcceptLoop()
        While _isRunning
            Try
                Dim client As TcpClient = _listener.AcceptTcpClient()
                Dim remote As IPEndPoint = TryCast(client.Client.RemoteEndPoint, IPEndPoint)
                ' Falls back to "unknown" when the endpoint is not an IPEndPoint.
                Dim remoteAddr As String = If(remote IsNot Nothing, remote.ToString(), "unknown")

                ' Registered before its thread starts, so a broadcast can reach the client right
                ' away.
                SyncLock _syncRoot
                    _clients.Add(client)
                End SyncLock
                RaiseEvent ClientConnected(remoteAddr)
                RaiseLog(String.Format("[INFO] Client connected: {0}", remoteAddr))

                Dim clientThread As New Thread(AddressOf HandleClient)
                clientThread.IsBackground = True
                clientThread.Start(client)
            Catch ex As SocketException
                ' Lỗi socket → có thể listener đã bị dispose hoặc mạng lỗi
                Dim wantRun As Boolean = _isRunning
                ' Errors are suppressed once _isRunning is False, which is the case after
                ' StopServer stops the listener.
                If wantRun Then
                    RaiseLog("[ERROR] Socket accept: " & ex.Message)
                    RaiseEvent ServerException(ex)
                End If
            Catch ex As Exception
                If _isRunning Then
                    RaiseLog("[ERROR] Vendor server accept: " & ex.Message)
                    RaiseEvent ServerException(ex)
                End If
            End Try
        End While
    End Sub

    ' Handle từng Client
    Private Sub HandleClient(ByVal state As Object)
        Dim client As TcpClient = CType(state, TcpClient)
        Dim remote As IPEndPoint = TryCast(client.Client.RemoteEndPoint, IPEndPoint)
        Dim remoteAddr As String = If(remote IsNot Nothing, remote.ToString(), "unknown")

        Try
            Dim stream As NetworkStream = client.GetStream()
            Dim isTimeout As Boolean, isDisconnected As Boolean

            ' The one-second read timeout turns the blocking read into a tick that drives the idle
            ' counter.
            Const READ_TIMEOUT_MS As Integer = 1000 ' Timeout cho mỗi lần đọc stream

            stream.ReadTimeout = READ_TIMEOUT_MS

            ' Counts silence as the number of timeouts times interval. With _idleTimeoutMs at
            ' 10000, ten silent reads push elapsedMs to 10000 and close the connection; interval
            ' has to match READ_TIMEOUT_MS for this to hold.
            Dim elapsedMs As Integer = 0
            Const interval As Integer = 1000
            Dim sendBuf As Byte()
            ' Ends on server stop, disconnect, idle limit, end of stream or an exception.
            While _isRunning AndAlso client.Connected
                isTimeout = False
                isDisconnected = False
                Dim message As String = ReadFrameByNul(stream, isTimeout, isDisconnected)

                If isDisconnected Then
                    RaiseLog($"[INFO] Client {remoteAddr} disconnected.")
                    Exit While
                ElseIf isTimeout Then
                    ' --- TĂNG ELAPSED ---
                    elapsedMs += interval
                    ' --- Kiểm tra idle timeout ---
                    If elapsedMs >= _idleTimeoutMs Then
                        RaiseLog($"[INFO] Kết nối từ {remoteAddr} Time out (idle {elapsedMs \ 1000}s).")
                        Exit While
                    End If
                Else
                    ' Any completed frame resets the idle counter, including an empty one made of
                    ' a lone NUL.
                    elapsedMs = 0  ' Reset timeout timer only when traffic occurs
                    ' Nothing with neither flag set means the peer closed the stream before
                    ' sending any byte of a new frame.
                    If message Is Nothing Then Exit While

                    If message.Length <> 0 Then
                        ' Có dữ liệu thực sự 
                        Dim mid As String = ""
                        ' The MID sits after the four-digit length, e.g. "00200001…" gives "0001".
                        If message.Length >= 8 Then mid = message.Substring(4, 4)
                        RaiseEvent MessageReceived(mid, message)

                        ' An empty or Nothing result means no reply is written.
                        Dim response As String = ProcessMessage(message)
                        If Not String.IsNullOrEmpty(response) Then
                            ' Replies from ProcessMessage already end in NUL, so the bytes go out
                            ' as-is.
                            sendBuf = System.Text.Encoding.ASCII.GetBytes(response)
                            stream.Write(sendBuf, 0, sendBuf.Length)

                            Dim mid2 As String = ""
                            If response.Length >= 8 Then mid2 = response.Substring(4, 4)
                            RaiseEvent MessageSent(mid2, response)
                        End If
                    End If
                End If
            End While
        Catch ex As Exception
            ' Đẩy lỗi runtime lên UI
            RaiseLog($"[ERROR] Client {remoteAddr}: {ex.Message}")
            ' Any exception ends this client's loop; the Finally block still cleans up.
            RaiseEvent ServerException(ex)
        Finally
            ' Nếu code đến đây, Client đã dừng khỏi vòng lặp (do idle hoặc exception)
            SyncLock _syncRoot
                ' Cleanup always removes, closes and reports the client, whatever ended the loop.
                _clients.Remove(client)
            End SyncLock
            Try
                client.Close()
            Catch
            End Try
            RaiseEvent ClientDisconnected(remoteAddr)
            RaiseLog($"[INFO] Client cleaned up: {remoteAddr}")
        End Try
    End Sub

    ''' <summary>
    ''' Hàm đọc 1 frame chuẩn OpenProtocol: Đọc từng byte cho đến khi gặp Nul (byte 0).
    ''' </summary>
    Private Function ReadFrameByNul(ByVal stream As NetworkStream,
                                    ByRef isTimeout As Boolean,
                                    ByRef isDisconnected As Boolean) As String
        ' Length field của header có 4 chữ số → frame tối đa 9999 ký tự
        Const MAX_FRAME_LENGTH As Integer = 9999
        ' Four outcomes: timeout flag, disconnect flag, Nothing with no flag for a clean close
        ' with no buffered bytes, or the frame text. Bytes read before a timeout are discarded.
        Dim ms As New List(Of Byte)
        isTimeout = False
        isDisconnected = False
        While True
            Dim byteValue As Integer
            Try
                ' A ReadTimeout expiry surfaces as an IOException wrapping a SocketException with
                ' code TimedOut, which is how a timeout is told apart from a broken connection.
                byteValue = stream.ReadByte()
            Catch ex As IO.IOException
                Dim sockEx As SocketException = TryCast(ex.InnerException, SocketException)
                If sockEx IsNot Nothing AndAlso sockEx.SocketErrorCode = SocketError.TimedOut Then
                    ' --- Nếu timeout, trả về Nothing ---
                    isTimeout = True
                    Return Nothing
                Else
                    ' ngoài timeout bất thường 
                    isDisconnected = True
                    Return Nothing
                End If
            Catch ex As SocketException
                isDisconnected = True
                Return Nothing
            Catch ex As Exception
                isDisconnected = True
                Return Nothing
            End Try

            ' ReadByte returns -1 at end of stream; bytes buffered before the close are still
            ' returned as a frame.
            If byteValue = -1 Then
                ' Client đóng kết nối
                If ms.Count = 0 Then Return Nothing
                Exit While
            End If

            If byteValue = 0 Then
                ' Đã gặp Nul, nghĩa là đã đọc xong 1 frame
                Exit While
            End If

            ' Checked before adding, so at most 9999 bytes are kept, and a 10000th non-NUL byte
            ' ends the connection.
            If ms.Count >= MAX_FRAME_LENGTH Then
                RaiseLog($"[WARN] Frame vượt quá {MAX_FRAME_LENGTH} ký tự, đóng kết nối.")
                isDisconnected = True
                Return Nothing
            End If

            ms.Add(CByte(byteValue))
        End While

        ' Reached only when the NUL came first, giving String.Empty, as opposed to Nothing for a
        ' closed stream.
        If ms.Count = 0 Then
            ' Nếu không nhận được byte nào, trả về chuỗi rỗng
            Return String.Empty
        End If

        ' Tạo chuỗi ASCII từ các byte đã đọc
        Return System.Text.Encoding.ASCII.GetString(ms.ToArray())

    End Function

    ''' <summary>
    ''' Validates a frame and dispatches it by MID. It returns reply text, String.Empty or Nothing
    ''' for no reply, and String.Empty if anything throws. A wrong length field is only logged; the
    ''' frame is still processed.
    ''' </summary>
    Private Function ProcessMessage(ByVal raw As String) As String
        Dim result As String = Nothing
        Try
            If raw Is Nothing OrElse raw.Length < 8 Then
                RaiseLog("[WARN] Thông báo rỗng hoặc quá ngắn.")
                Return String.Empty
            End If

            ' The declared length counts the four length digits plus the body but not the NUL that
            ' ReadFrameByNul stripped, so a header-only frame should carry "0020".
            Dim lengthField As String = raw.Substring(0, 4)
            Dim len As Integer
            If Integer.TryParse(lengthField, len) Then
                If len <> raw.Length Then
                    RaiseLog($"[WARN] MCU Reported sai kích thước ({len} <> {raw.Length}). Thông báo bị xem là hỏng. - Protocol Integrity Checking Rule.")
                End If
            Else
                RaiseLog("[WARN] Length field không hợp lệ: " & lengthField)
            End If

            ' Header layout: length 4, MID 4, revision 3, no-ack flag 1, station 2, spindle 2,
            ' spare 4; data starts at index 20.
            If raw.Length < 20 Then
                RaiseLog("[WARN] Thông báo thiếu header (< 20 ký tự): " & raw)
                Return String.Empty
            End If

            Dim mid As String = raw.Substring(4, 4)
            Dim revision As String = raw.Substring(8, 3)
            Dim noAckFlag As Char = raw(11)
            Dim stationId As String = raw.Substring(12, 2)
            Dim spindleId As String = raw.Substring(14, 2)
            Dim dataLength As Integer = raw.Length - 20
            Dim data As String = If(dataLength > 0, raw.Substring(20, dataLength), String.Empty)

            RaiseLog(String.Format("[RX] MID={0} Rev={1} Station={2} Spindle={3} Data={4}", mid, revision, stationId, spindleId, data))

            ' Most accepted MIDs get a 0005 reply echoing the MID, and any MID not listed gets
            ' 0004 with error code "99".
            Select Case mid
                Case "0001"
                    result = Build0002(stationId, spindleId)
                ' result stays Nothing, which HandleClient treats the same as empty: no reply.
                Case "0018"
                    ' Không phản hồi
                Case "0050"
                    result = Build0005("0050", stationId, spindleId)
                Case "0063"
                    ' Afterwards SendTighteningResultManual refuses to send until a new 0060
                    ' arrives.
                    _isTighteningSubscribed = False
                    RaiseLog("Đã dừng gửi MID 0061 (Unsubscribe).")
                    result = Build0005("0063", stationId, spindleId)
                Case "0042"
                    RaiseEvent Tool_Disable()
                    result = Build0005(mid, stationId, spindleId)
                Case "0043"
                    RaiseEvent Tool_Enable()
                    result = Build0005(mid, stationId, spindleId)
                Case "0060"
                    _isTighteningSubscribed = True
                    ' Replies and later 0061 frames reuse these ids, overwritten by each new 0060.
                    _tighteningStationId = stationId
                    _tighteningSpindleId = spindleId
                    RaiseLog("Đã bắt đầu gửi MID 0061 (Last Tightening Results Data).")
                    result = Build0005("0060", stationId, spindleId)
                Case "0062"
                    RaiseLog("Đã nhận MID 0062 (Last Tightening Result Acknowledge).")
                    result = String.Empty
                Case "9999"
                    ' Echoed back unchanged, with the NUL put back since the reader removed it.
                    result = raw & vbNullChar
                Case Else
                    result = Build0004(mid, stationId, spindleId, "99")
            End Select
        Catch ex As Exception
            RaiseLog("[ERROR] ProcessMessage: " & ex.Message)
            RaiseEvent ServerException(ex)
            result = String.Empty
        End Try
        Return result

    End Function

    ''' <summary>
    ''' The length counts its own four digits plus the body but not the trailing NUL. For Build0005
    ''' the body is 4+3+1+2+2+4 plus 4 data characters, i.e. 20, so the length is "0024". PadLeft
    ''' only widens, so longer ids pass through and lengthen the header.
    ''' </summary>
    Private Function BuildHeader(mid As String, revision As String, noAckFlag As Char, stationId As String, spindleId As String, dataField As String) As String
        Dim Length As String
        Dim Rev As String
        Dim Station As String
        Dim Spindle As String
        Dim Spares As String
        Dim Body As String
        If dataField Is Nothing Then
            dataField = String.Empty
        End If
        Rev = revision.PadLeft(3, "0"c)
        Station = stationId.PadLeft(2, "0"c)
        Spindle = spindleId.PadLeft(2, "0"c)
        Spares = New String(" "c, 4)
        Body = mid & Rev & noAckFlag & Station & Spindle & Spares & dataField
        Length = (Body.Length + 4).ToString().PadLeft(4, "0"c)
        Return Length & Body & vbNullChar
    End Function

    Private Function Build0002(stationId As String, spindleId As String) As String
        Dim cellId As String = "0001"
        Dim channelId As String = "01"
        Dim controllerName As String = "Virtual Controller"
        If controllerName.Length > 25 Then
            controllerName = controllerName.Substring(0, 25)
        End If
        ' Truncated or padded to exactly 25 characters. The data is 2+4+2+2+2+25 = 37 characters,
        ' so the body is 53 and the length field "0057".
        controllerName = controllerName.PadRight(25, " "c)
        Dim data As New StringBuilder()
        data.Append("01").Append(cellId)
        data.Append("02").Append(channelId)
        data.Append("03").Append(controllerName)
        Return BuildHeader("0002", "001", "0"c, stationId, spindleId, data.ToString())

    End Function

    Private Function Build0005(acceptedMid As String, stationId As String, spindleId As String) As String
        ' The data is the accepted MID padded to four digits.
        Return BuildHeader("0005", "000", "0"c, stationId, spindleId, acceptedMid.PadLeft(4, "0"c))
    End Function

    Private Function Build0004(failedMid As String, stationId As String, spindleId As String, errorCode As String) As String
        Dim midField As String = failedMid.PadLeft(4, "0"c)
        Dim errorField As String = errorCode.PadLeft(2, "0"c)
        ' Four-digit MID followed by a two-digit code, e.g. MID "0123" with "99" gives "012399".
        Dim data As String = midField & errorField
        Return BuildHeader("0004", "000", "0"c, stationId, spindleId, data)
    End Function

    ''' <summary>
    ''' Maps fixed indices of the caller's array onto 23 numbered parameter fields, so the array
    ''' needs at least 26 entries (index 25). A non-numeric entry makes CInt or CDec throw, and
    ''' since nothing here catches it, the exception reaches the caller.
    ''' </summary>
    Private Function BuildMid0061_LastTighteningResult(ByVal stationId As String, ByVal spindleId As String, ByVal Tightening_Data_Store() As String) As String
        Dim data As New System.Text.StringBuilder()
        Dim cellIdentifier As String = "0001"
        Dim channelID As String = "01"

        Dim controllerName As String = Tightening_Data_Store(4)
        If controllerName.Length > 25 Then
            controllerName = controllerName.Substring(0, 25)
        End If
        controllerName = controllerName.PadRight(25, " "c)

        Dim VIN As String = Tightening_Data_Store(13)
        If VIN.Length > 25 Then
            VIN = VIN.Substring(0, 25)
        End If
        VIN = VIN.PadRight(25, " "c)

        Dim intValue As Integer
        intValue = CInt(Tightening_Data_Store(10))
        ' The numeric format pads to the given width; larger values keep all their digits.
        Dim jobID As String = intValue.ToString("00")

        intValue = CInt(Tightening_Data_Store(12))
        Dim pSetID As String = intValue.ToString("000")

        intValue = CInt(Tightening_Data_Store(9))
        Dim batchSize As String = intValue.ToString("0000")

        intValue = CInt(Tightening_Data_Store(8))
        Dim batchCounter As String = intValue.ToString("0000")

        ' Any text not listed keeps the default "0".
        Dim tighteningStatus As String = "0"
        Select Case Tightening_Data_Store(24)
            Case "NG", "FAIL"
                tighteningStatus = "0"
            Case "YES", "OK"
                tighteningStatus = "1"
        End Select

        Dim torqueStatus As String = "0"
        Select Case Tightening_Data_Store(22)
            Case "ACC"
                torqueStatus = "1"
            Case "NG"
                torqueStatus = "0"
            Case "HIGH"
                torqueStatus = "2"
        End Select

        Dim batchStatus As String = "1"

        Dim angleStatus As String = "0"
        Select Case Tightening_Data_Store(23)
            Case "ACC"
                angleStatus = "1"
            Case "NG"
                angleStatus = "0"
            Case "HIGH"
                angleStatus = "2"
        End Select

        Dim decValue As Decimal
        ' Torque is scaled by 100 into six digits, e.g. "12.34" becomes 1234 and then "001234";
        ' CDec parses using the current culture.
        decValue = CDec(Tightening_Data_Store(17)) * 100
        Dim acuracyMiniTorque As String = decValue.ToString("000000")

        decValue = CDec(Tightening_Data_Store(16)) * 100
        Dim acuracyMaxiTorque As String = decValue.ToString("000000")

        decValue = CDec(Tightening_Data_Store(14)) * 100
        Dim torqueFinalTarget As String = decValue.ToString("000000")

        decValue = CDec(Tightening_Data_Store(15)) * 100
        Dim torque As String = decValue.ToString("000000")

        intValue = CInt(Tightening_Data_Store(21))
        Dim acuracyMiniAngle As String = intValue.ToString("00000")

        intValue = CInt(Tightening_Data_Store(20))
        Dim acuracyMaxiAngle As String = intValue.ToString("00000")

        intValue = CInt(Tightening_Data_Store(18))
        Dim finalAngleTarget As String = intValue.ToString("00000")

        intValue = CInt(Tightening_Data_Store(19))
        Dim angle As String = intValue.ToString("00000")

        Dim timeNow As DateTime = Now
        ' A single timestamp fills both fields 20 and 21.
        Dim timestamp As String = timeNow.ToString("yyyy-MM-dd:HH:mm:ss")

        Dim tighteningID As String = Tightening_Data_Store(25)
        ' The tightening ID is left-padded with zeros to 10 characters.
        tighteningID = tighteningID.PadLeft(10, "0"c)

        data.Append("01").Append(cellIdentifier)
        data.Append("02").Append(channelID)
        data.Append("03").Append(controllerName)
        data.Append("04").Append(VIN)
        data.Append("05").Append(jobID)
        data.Append("06").Append(pSetID)
        data.Append("07").Append(batchSize)
        data.Append("08").Append(batchCounter)
        data.Append("09").Append(tighteningStatus)
        data.Append("10").Append(torqueStatus)
        data.Append("11").Append(angleStatus)
        data.Append("12").Append(acuracyMiniTorque)
        data.Append("13").Append(acuracyMaxiTorque)
        data.Append("14").Append(torqueFinalTarget)
        data.Append("15").Append(torque)
        data.Append("16").Append(acuracyMiniAngle)
        data.Append("17").Append(acuracyMaxiAngle)
        data.Append("18").Append(finalAngleTarget)
        data.Append("19").Append(angle)
        data.Append("20").Append(timestamp)
        data.Append("21").Append(timestamp)
        data.Append("22").Append(batchStatus)
        data.Append("23").Append(tighteningID)

        Return BuildHeader("0061", "001", "0"c, stationId, spindleId, data.ToString())
    End Function

    ''' <summary>
    ''' Works only after a 0060 subscription. The frame is built once, then the same bytes are
    ''' written to a snapshot of the clients. It returns True if at least one write succeeded.
    ''' </summary>
    Public Function SendTighteningResultManual(ByVal Tightening_Data_Store() As String) As Boolean
        If Not _isTighteningSubscribed Then
            RaiseLog("Không thể gửi MID 0061, do chưa Subscribe MID 0060.")
            Return False
        End If

        Dim response As String
        response = BuildMid0061_LastTighteningResult(_tighteningStationId, _tighteningSpindleId, Tightening_Data_Store)

        Dim sendBuf As Byte()
        sendBuf = System.Text.Encoding.ASCII.GetBytes(response)

        Dim copy() As TcpClient

        SyncLock _syncRoot
            ' The snapshot lets writes happen outside the lock, so a slow client does not block
            ' accepting or cleanup.
            copy = _clients.ToArray()
        End SyncLock

        Dim sentCount As Integer = 0
        For Each clientObj As TcpClient In copy
            Try
                If clientObj IsNot Nothing AndAlso clientObj.Connected Then
                    Dim ns As NetworkStream = clientObj.GetStream()
                    ns.Write(sendBuf, 0, sendBuf.Length)
                    sentCount += 1
                End If
            Catch ex As Exception
                RaiseLog("Gửi MID 0061 thất bại: " & ex.Message)
            End Try
        Next

        If sentCount > 0 Then
            ' MessageSent is raised once per broadcast, not once per client.
            RaiseEvent MessageSent("0061", response)
            RaiseLog(String.Format("Đã gửi MID 0061 tới {0} client.", sentCount))
            Return True
        End If

        RaiseLog("Không có client nào đang kết nối để nhận MID 0061.")
        Return False
    End Function

End Class
