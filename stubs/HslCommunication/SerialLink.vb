' Stand-in for HslCommunication's serial transport (internal): one SerialPort, request/answer under a lock.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Namespace HslCommunication

    ''' <summary>
    ''' The serial port a device client talks over. Exchange sends one request and collects
    ''' the answer until the frame checker says it is complete or the receive timeout ends.
    ''' Mono cannot open a pseudo-terminal as a SerialPort (its modem-signal ioctl fails there), so
    ''' when Open fails that way and the port name is a file path (a socat pty), the path is opened
    ''' as a plain stream instead; line settings do not apply to a pseudo-terminal anyway.
    ''' </summary>
    Friend Class SerialLink
        Implements IDisposable

        Private ReadOnly Port_Lock As New Object
        Private Port As New SerialPort

        ' Pseudo-terminal fallback: the stream and what its reader thread has received.
        Private Pty As FileStream
        Private ReadOnly Pty_Received As New List(Of Byte)

        Friend Property ReceiveTimeOut As Integer = 5000

        Friend Sub Setup(ByVal portName As String, ByVal baudRate As Integer, ByVal dataBits As Integer, ByVal stopBits As StopBits, ByVal parity As Parity)
            SyncLock Port_Lock
                Close_Unlocked()
                Port.PortName = portName
                Port.BaudRate = baudRate
                Port.DataBits = dataBits
                Port.StopBits = stopBits
                Port.Parity = parity
            End SyncLock
        End Sub

        Friend Sub Open()
            SyncLock Port_Lock
                If IsOpen() Then Return
                Try
                    Port.Open()
                Catch ex As IOException When Port.PortName.StartsWith("/") AndAlso File.Exists(Port.PortName)
                    Open_Pty()
                End Try
            End SyncLock
        End Sub

        Private Sub Open_Pty()
            Pty = New FileStream(Port.PortName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            SyncLock Pty_Received
                Pty_Received.Clear()
            End SyncLock
            Dim stream As FileStream = Pty
            Dim reader As New Thread(Sub() Pty_Read_Loop(stream)) With {.IsBackground = True}
            reader.Start()
        End Sub

        Private Sub Pty_Read_Loop(ByVal stream As FileStream)
            Dim buffer(255) As Byte
            Try
                Do
                    Dim n As Integer = stream.Read(buffer, 0, buffer.Length)
                    If n <= 0 Then Exit Do
                    SyncLock Pty_Received
                        For i As Integer = 0 To n - 1
                            Pty_Received.Add(buffer(i))
                        Next
                    End SyncLock
                Loop
            Catch
            End Try
        End Sub

        Friend Sub Close()
            SyncLock Port_Lock
                Close_Unlocked()
            End SyncLock
        End Sub

        Private Sub Close_Unlocked()
            If Port.IsOpen Then Port.Close()
            If Pty IsNot Nothing Then
                Try
                    Pty.Dispose()
                Catch
                End Try
                Pty = Nothing
            End If
        End Sub

        Friend Function IsOpen() As Boolean
            Return Pty IsNot Nothing OrElse (Port IsNot Nothing AndAlso Port.IsOpen)
        End Function

        ''' <summary>
        ''' Sends request and reads the answer. complete(buffer, count) returns the frame length once
        ''' the bytes so far hold a whole frame, or -1 while more are needed.
        ''' </summary>
        Friend Function Exchange(ByVal request As Byte(), ByVal complete As Func(Of Byte(), Integer, Integer)) As OperateResult(Of Byte())
            SyncLock Port_Lock
                If Not IsOpen() Then Return New OperateResult(Of Byte())(10001, "Serial port " & Port.PortName & " is not open")
                Try
                    Discard_Input()
                    If Pty IsNot Nothing Then
                        Pty.Write(request, 0, request.Length)
                        Pty.Flush()
                    Else
                        Port.Write(request, 0, request.Length)
                    End If
                    Dim buffer(1023) As Byte
                    Dim count As Integer = 0
                    Dim deadline As DateTime = DateTime.Now.AddMilliseconds(Math.Max(ReceiveTimeOut, 1))
                    Do
                        Dim chunk As Byte() = Take_Input()
                        If chunk.Length > 0 Then
                            If count + chunk.Length > buffer.Length Then Array.Resize(buffer, count + chunk.Length + 1024)
                            Array.Copy(chunk, 0, buffer, count, chunk.Length)
                            count += chunk.Length
                            Dim frame_length As Integer = complete(buffer, count)
                            If frame_length > 0 Then
                                Dim frame(frame_length - 1) As Byte
                                Array.Copy(buffer, frame, frame_length)
                                Return OperateResult.Ok(frame)
                            End If
                        ElseIf DateTime.Now > deadline Then
                            Return New OperateResult(Of Byte())(10002, "Receive timeout after " & ReceiveTimeOut.ToString() & " ms, " & count.ToString() & " bytes received")
                        Else
                            Thread.Sleep(5)
                        End If
                    Loop
                Catch ex As Exception
                    Return New OperateResult(Of Byte())(10003, ex.Message)
                End Try
            End SyncLock
        End Function

        Private Sub Discard_Input()
            If Pty IsNot Nothing Then
                SyncLock Pty_Received
                    Pty_Received.Clear()
                End SyncLock
            Else
                Port.DiscardInBuffer()
            End If
        End Sub

        Private Function Take_Input() As Byte()
            If Pty IsNot Nothing Then
                SyncLock Pty_Received
                    Dim bytes As Byte() = Pty_Received.ToArray()
                    Pty_Received.Clear()
                    Return bytes
                End SyncLock
            End If
            Dim available As Integer = Port.BytesToRead
            If available <= 0 Then Return New Byte() {}
            Dim data(available - 1) As Byte
            Dim n As Integer = Port.Read(data, 0, available)
            If n < available Then Array.Resize(data, n)
            Return data
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            SyncLock Port_Lock
                Try
                    Close_Unlocked()
                Catch
                End Try
                Port.Dispose()
            End SyncLock
        End Sub

    End Class

End Namespace
