' Starts and tears down the link to a position module over the transport chosen by
' Position_Module_Type. Start_Work resets Close_Signal and First_Start, then takes one of three
' paths. It either opens a serial port directly, builds one TCP socket per sensor on consecutive
' ports, or leaves connecting to Position_Module_Connect_BackgroundWorker. A failed serial open or
' a bad address sets code to 1, and a failed serial open also enables ReconnectTimer. Dispose
' releases the timers, serial port and sockets.
Partial Public Class Position_Module

    Implements IDisposable


    ''' <summary>
    ''' Each resource is checked for Nothing because Start_Work creates only the objects its module
    ''' type needs. Empty slots in the socket array are skipped for the same reason.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Keep_Alive_Timer IsNot Nothing Then Keep_Alive_Timer.Dispose()
        If ReconnectTimer IsNot Nothing Then ReconnectTimer.Dispose()
        If Position_Module_Serial_Port_Communication IsNot Nothing Then
            Position_Module_Serial_Port_Communication.Close()
            Position_Module_Serial_Port_Communication.Dispose()
        End If
        If Position_Module_Sensor_Socket IsNot Nothing Then
            For Each s As Net.Sockets.Socket In Position_Module_Sensor_Socket
                If s IsNot Nothing Then s.Close()
            Next
        End If
        ' Finalization is suppressed because the timers, port and sockets were already released
        ' above.
        GC.SuppressFinalize(Me)
    End Sub

    Public Sub Start_Work()

        Close_Signal = False
        First_Start = True

        Select Case Position_Module_Type
            Case Module_Type.Serial_Port
                Close_Signal = False
                First_Start = True
                ' A new SerialPort is built on every start, so changes to the
                ' Position_Module_Serial_Port_* settings take effect on the next call.
                Position_Module_Serial_Port_Communication = New IO.Ports.SerialPort
                Position_Module_Serial_Port_Communication.PortName = Position_Module_Serial_Port_Name
                Position_Module_Serial_Port_Communication.BaudRate = Position_Module_Serial_Port_BaudRate
                Position_Module_Serial_Port_Communication.Parity = Position_Module_Serial_Port_Parity
                Position_Module_Serial_Port_Communication.DataBits = Position_Module_Serial_Port_DataBits
                Position_Module_Serial_Port_Communication.StopBits = Position_Module_Serial_Port_StopBits

                Try
                    ' Closing first keeps Open from failing on a port that is already open.
                    If Position_Module_Serial_Port_Communication.IsOpen Then
                        Position_Module_Serial_Port_Communication.Close()
                    End If
                    Position_Module_Serial_Port_Communication.Open()
                Catch ex As Exception
                    ' Instead of Start_Work failing, code 1 records the failed open and
                    ' ReconnectTimer is enabled.
                    code = 1
                    ReconnectTimer.Enabled = True
                End Try

                ' Runs only when the open succeeded; exceptions from disposing the timer or
                ' sending the keep-alive bytes are swallowed.
                Try
                    If Position_Module_Serial_Port_Communication.IsOpen Then
                        Keep_Alive_Timer.Dispose()
                        Send_Data(Keep_Alive_Bytes, 8)
                    End If
                Catch ex As Exception
                End Try

            Case Module_Type.Net_Work
                Try
                    ' An unparsable address raises FormatException, which sets code 1 and ends
                    ' the start, so no endpoints, sockets or keep-alive are started.
                    Position_Module_IP_Connect = Net.IPAddress.Parse(Position_Module_IP_Address)

                    ' For example, with Position_Module_Port "5000" and Sensor_Count 3, the
                    ' sensors get ports 5000, 5001 and 5002 on the same address, each with its own
                    ' stream socket.
                    For i = 0 To Sensor_Count - 1
                        Position_Module_Sensor_Port_Connect(i) = CInt(Position_Module_Port) + i
                        Position_Module_Sensor_Connect(i) = New Net.IPEndPoint(Position_Module_IP_Connect, Position_Module_Sensor_Port_Connect(i))
                        Position_Module_Sensor_Socket(i) = New Net.Sockets.Socket(Position_Module_Sensor_Connect(i).AddressFamily, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
                    Next
                Catch ex As FormatException
                    code = 1
                    Exit Sub
                End Try

                Try
                    ' Started only when the endpoints above were built.
                    Keep_Alive_Timer.Start()
                Catch ex As Exception
                End Try
                ' Connect the sensor sockets (as ReconnectTimer does for this type).
                Try
                    Position_Module_Connect_BackgroundWorker.RunWorkerAsync()
                Catch ex As Exception
                End Try

            ' These types neither open the port nor start the keep-alive timer here.
            Case Module_Type.Serial_Port_V3, Module_Type.Serial_Port_V4, Module_Type.Serial_Port_V5
                Close_Signal = False
                First_Start = True
                Try
                    ' RunWorkerAsync throws if the worker is already busy, and the empty Catch
                    ' ignores that, so a repeated start adds nothing.
                    Position_Module_Connect_BackgroundWorker.RunWorkerAsync()
                Catch ex As Exception
                End Try
        End Select

    End Sub


End Class
