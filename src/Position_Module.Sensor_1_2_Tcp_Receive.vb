' Finishes the connection step started by a background worker and then keeps reading
' position-sensor frames over TCP. For serial modules, completion only sends a keep-alive frame.
' For network modules, it checks every sensor socket, sets `code`, and starts one receive thread
' per sensor. Each thread makes a single `BeginReceive` into a 51-byte buffer. After that, the
' matching `receiveEnd` callback decodes the frame into a per-sensor value and re-arms itself.
' This loop stops when the socket reports disconnected or closed, and the sensor's `receiveDone`
' event is then set.
Imports System.Threading
Imports System.IO.Ports
Imports HslCommunication
Imports HslCommunication.Profinet.Siemens
Imports System.Net.Sockets
Imports System.ComponentModel
Imports DevExpress.XtraSplashScreen

Partial Public Class Position_Module
#Region "私有属性定义"

#End Region

    ''' <summary>
    ''' Runs when the connect worker ends and branches on `Position_Module_Type`. Each branch
    ''' swallows its own exceptions and exits.
    ''' </summary>
    Private Sub Position_Module_Connect_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Position_Module_Connect_BackgroundWorker.RunWorkerCompleted
        Select Case Position_Module_Type
            Case Module_Type.Serial_Port
                Try
                    ' The serial path acts only when cancellation was requested. It then disposes
                    ' the worker and sends `Keep_Alive_Bytes` with argument 8.
                    If Position_Module_Connect_BackgroundWorker.CancellationPending Then
                        Position_Module_Connect_BackgroundWorker.Dispose()
                        Send_Data(Keep_Alive_Bytes, 8)
                    End If
                Catch ex As Exception
                End Try
                Exit Sub
            Case Module_Type.Net_Work
                Try
                    Dim Connect_State As Boolean = True
                    ' `Connect_State` stays True only if every socket from 0 to `Sensor_Count - 1`
                    ' is connected. With `Sensor_Count` = 0 the loop never runs, so the state
                    ' stays True.
                    For Sensor_Seq = 0 To Sensor_Count - 1
                        If Position_Module_Sensor_Socket(Sensor_Seq).Connected = False Then
                            Connect_State = False
                        End If
                    Next
                    If Connect_State = True Then
                        ' A value of 2 marks all sockets connected, and receive threads are
                        ' started only in this branch.
                        code = 2
                        ' Thread index is the sensor number minus one. A count outside 1 to 4
                        ' matches no case, so no threads start even though `code` is 2.
                        Select Case Sensor_Count
                            Case 1
                                Position_Module_Receive_Thread(0) = New System.Threading.Thread(AddressOf Position_Module_Sensor1_receiveData)
                                Position_Module_Receive_Thread(0).Start()
                            Case 2
                                Position_Module_Receive_Thread(0) = New System.Threading.Thread(AddressOf Position_Module_Sensor1_receiveData)
                                Position_Module_Receive_Thread(0).Start()
                                Position_Module_Receive_Thread(1) = New System.Threading.Thread(AddressOf Position_Module_Sensor2_receiveData)
                                Position_Module_Receive_Thread(1).Start()
                            Case 3
                                Position_Module_Receive_Thread(0) = New System.Threading.Thread(AddressOf Position_Module_Sensor1_receiveData)
                                Position_Module_Receive_Thread(0).Start()
                                Position_Module_Receive_Thread(1) = New System.Threading.Thread(AddressOf Position_Module_Sensor2_receiveData)
                                Position_Module_Receive_Thread(1).Start()
                                Position_Module_Receive_Thread(2) = New System.Threading.Thread(AddressOf Position_Module_Sensor3_receiveData)
                                Position_Module_Receive_Thread(2).Start()
                            Case 4
                                Position_Module_Receive_Thread(0) = New System.Threading.Thread(AddressOf Position_Module_Sensor1_receiveData)
                                Position_Module_Receive_Thread(0).Start()
                                Position_Module_Receive_Thread(1) = New System.Threading.Thread(AddressOf Position_Module_Sensor2_receiveData)
                                Position_Module_Receive_Thread(1).Start()
                                Position_Module_Receive_Thread(2) = New System.Threading.Thread(AddressOf Position_Module_Sensor3_receiveData)
                                Position_Module_Receive_Thread(2).Start()
                                Position_Module_Receive_Thread(3) = New System.Threading.Thread(AddressOf Position_Module_Sensor4_receiveData)
                                Position_Module_Receive_Thread(3).Start()
                        End Select
                    Else
                        ' A value of 1 marks at least one unconnected socket, and no receive
                        ' threads are started.
                        code = 1
                    End If
                Catch ex As Exception
                End Try
                Exit Sub
            ' The V3, V4 and V5 serial types do nothing when the worker completes.
            Case Module_Type.Serial_Port_V3

                Exit Sub
            Case Module_Type.Serial_Port_V4

                Exit Sub
            Case Module_Type.Serial_Port_V5

                Exit Sub
        End Select
    End Sub
    Private Sub Position_Module_Sensor1_receiveData()
        ' `Byte(50)` declares upper bound 50, giving a 51-byte buffer.
        Position_Module_Sensor1_BteAccept = New Byte(50) {}
        Try
            ' The thread only arms the first asynchronous receive and then ends. Every later
            ' receive is re-armed from `Position_Module_Sensor1_receiveEnd` on the callback
            ' thread.
            Position_Module_Sensor_Socket(0).BeginReceive(Position_Module_Sensor1_BteAccept, 0, Position_Module_Sensor1_BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf Position_Module_Sensor1_receiveEnd), Position_Module_Sensor_Socket(0)) '接收报警信息
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Position_Module_Sensor1_receiveEnd(ByVal ar As IAsyncResult)
        Try
            ' Once disconnected, the callback signals `receiveDone` and returns without re-arming,
            ' which ends the receive loop for sensor 1.
            If Position_Module_Sensor_Socket(0).Connected = False Then
                Position_Module_Sensor1_receiveDone.Set() '用来重新传输异步socket
                Exit Sub
            End If
            Dim Last_Length As Integer '返回接收数据长度
            Try
                ' A return of 0 means the peer closed the connection. If `EndReceive` throws,
                ' `Last_Length` keeps its default of 0; parsing is skipped but the receive is
                ' still re-armed below.
                Last_Length = Position_Module_Sensor_Socket(0).EndReceive(ar)
                If Last_Length = 0 Then
                    Position_Module_Sensor1_receiveDone.Set()
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
            ' Reads shorter than 9 bytes are not decoded, but the receive is still re-armed.
            If Last_Length >= 9 Then
                ' The timer is turned off each time a reading of at least 9 bytes arrives.
                Position_Module_Sensor1_Timer.Enabled = False
                Dim i, j As Integer
                j = 0
                ' Scans for the AB CD header. The upper bound of Length - 7 = 44 keeps `j + 6`
                ' within index 50. If no header is found, `j` stays 0 and decoding starts at byte
                ' 0.
                For i = 0 To Position_Module_Sensor1_BteAccept.Length - 7
                    If Position_Module_Sensor1_BteAccept(i) = &HAB And Position_Module_Sensor1_BteAccept(i + 1) = &HCD Then
                        j = i
                        Exit For
                    End If
                Next
                ' When bytes `j+5`/`j+6` are 00 FF, the value is the big-endian word at
                ' `j+3`/`j+4`. For example, 01 2C gives 300.
                If Position_Module_Sensor1_BteAccept(j + 5) = 0 And Position_Module_Sensor1_BteAccept(j + 6) = 255 Then
                    Sensor1_Current_Value = CInt(Position_Module_Sensor1_BteAccept(j + 3)) << 8 Or Position_Module_Sensor1_BteAccept(j + 4)
                Else
                    Dim valueZ As Integer
                    ' Otherwise the word at `j+3`/`j+4` counts units of 4000, and the word at
                    ' `j+5`/`j+6` is added. For example, 00 02 and 01 F4 give 2 * 4000 + 500 =
                    ' 8500.
                    valueZ = (CInt(Position_Module_Sensor1_BteAccept(j + 3)) << 8 Or Position_Module_Sensor1_BteAccept(j + 4)) * 4000
                    Sensor1_Current_Value = CInt(Position_Module_Sensor1_BteAccept(j + 5)) << 8 Or Position_Module_Sensor1_BteAccept(j + 6)
                    Sensor1_Current_Value += valueZ
                End If
                ' Runs after every decoded sensor 1 value, so it sees the newly stored
                ' `Sensor1_Current_Value`.
                Position_Module_Sensor_Data_Manage()
            End If
            Try
                ' A fresh zeroed buffer is allocated because decoding scans the whole buffer, not
                ' just `Last_Length` bytes. Without it, stale bytes from an earlier frame could
                ' match the header.
                Position_Module_Sensor1_BteAccept = New Byte(50) {}
                Position_Module_Sensor_Socket(0).BeginReceive(Position_Module_Sensor1_BteAccept, 0, Position_Module_Sensor1_BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf Position_Module_Sensor1_receiveEnd), Position_Module_Sensor_Socket(0))
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as the sensor 1 starter, but uses socket index 1, its own buffer and its own callback.
    ''' </summary>
    Private Sub Position_Module_Sensor2_receiveData()
        Position_Module_Sensor2_BteAccept = New Byte(50) {}
        Try
            Position_Module_Sensor_Socket(1).BeginReceive(Position_Module_Sensor2_BteAccept, 0, Position_Module_Sensor2_BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf Position_Module_Sensor2_receiveEnd), Position_Module_Sensor_Socket(1)) '接收报警信息
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the sensor 1 callback using socket 1, `Position_Module_Sensor2_BteAccept`,
    ''' `Position_Module_Sensor2_Timer` and `Position_Module_Sensor2_receiveDone`. It stores into
    ''' `Sensor2_Current_Value` and makes no call after decoding.
    ''' </summary>
    Private Sub Position_Module_Sensor2_receiveEnd(ByVal ar As IAsyncResult)
        Try
            If Position_Module_Sensor_Socket(1).Connected = False Then
                Position_Module_Sensor2_receiveDone.Set() '用来重新传输异步socket
                Exit Sub
            End If
            Dim Last_Length As Integer '返回接收数据长度
            Try
                Last_Length = Position_Module_Sensor_Socket(1).EndReceive(ar)
                If Last_Length = 0 Then
                    Position_Module_Sensor2_receiveDone.Set()
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
            If Last_Length >= 9 Then
                Position_Module_Sensor2_Timer.Enabled = False
                Dim i, j As Integer
                j = 0
                For i = 0 To Position_Module_Sensor2_BteAccept.Length - 7
                    If Position_Module_Sensor2_BteAccept(i) = &HAB And Position_Module_Sensor2_BteAccept(i + 1) = &HCD Then
                        j = i
                        Exit For
                    End If
                Next
                ' Uses the same two frame layouts as sensor 1: a plain word when the trailing
                ' bytes are 00 FF, otherwise a multiple of 4000 plus the second word.
                If Position_Module_Sensor2_BteAccept(j + 5) = 0 And Position_Module_Sensor2_BteAccept(j + 6) = 255 Then
                    Sensor2_Current_Value = CInt(Position_Module_Sensor2_BteAccept(j + 3)) << 8 Or Position_Module_Sensor2_BteAccept(j + 4)
                Else
                    Dim valueZ As Integer
                    valueZ = (CInt(Position_Module_Sensor2_BteAccept(j + 3)) << 8 Or Position_Module_Sensor2_BteAccept(j + 4)) * 4000
                    Sensor2_Current_Value = CInt(Position_Module_Sensor2_BteAccept(j + 5)) << 8 Or Position_Module_Sensor2_BteAccept(j + 6)
                    Sensor2_Current_Value += valueZ
                End If
            End If
            Try
                ' The buffer is replaced before re-arming for the same reason as sensor 1: the
                ' header scan reads all 51 bytes.
                Position_Module_Sensor2_BteAccept = New Byte(50) {}
                Position_Module_Sensor_Socket(1).BeginReceive(Position_Module_Sensor2_BteAccept, 0, Position_Module_Sensor2_BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf Position_Module_Sensor2_receiveEnd), Position_Module_Sensor_Socket(1))
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
End Class
