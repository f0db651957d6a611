' Handles the reconnect timer's tick for a position module. It stops the timer and tears down the
' current link for the module's type. Then it asks the shared connect background worker to connect
' again. For the network type it closes every sensor socket, then builds new endpoints and
' unconnected TCP sockets before the worker runs. The V3 and V4 serial types close and clear up to
' four per-sensor port objects, V5 closes one port, and plain serial only restarts the worker.
Imports System.Net
Imports System.Net.Sockets
Imports System.Timers
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.IO.Ports
Imports TELVIRIX.SerialHandle

Partial Public Class Position_Module : Implements IDisposable

    Private Sub ReconnectTimer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles ReconnectTimer.Elapsed
        ' Turned off first so the timer cannot fire again during this teardown and reconnect.
        ' Nothing in this method turns it back on.
        ReconnectTimer.Enabled = False
        Select Case Position_Module_Type
            Case Module_Type.Serial_Port
                Try
                    ' RunWorkerAsync throws if the worker is still busy, and the empty catch
                    ' swallows that. A tick that lands during a running attempt therefore starts
                    ' nothing new.
                    Position_Module_Connect_BackgroundWorker.RunWorkerAsync()
                Catch ex As Exception
                End Try
            Case Module_Type.Net_Work
                ' These four timers are stopped before their sockets go away, and they are not
                ' restarted here.
                Over1_Timer.Enabled = False
                Over2_Timer.Enabled = False
                Over3_Timer.Enabled = False
                Over4_Timer.Enabled = False

                '【断开连接】
                For i As Integer = 0 To Sensor_Count - 1
                    ' Each step has its own Try so that a failure does not skip the rest. Shutdown
                    ' throws on a socket that never connected or is already Nothing, yet Close and
                    ' clearing still run.
                    Try
                        Position_Module_Sensor_Socket(i).Shutdown(SocketShutdown.Both)
                    Catch ex As Exception
                    End Try
                    Try
                        Position_Module_Sensor_Socket(i).Close()
                    Catch ex As Exception
                    End Try
                    Try
                        Position_Module_Sensor_Socket(i) = Nothing
                    Catch ex As Exception
                    End Try
                Next

                '【重新连接】
                Try
                    ' If the address text cannot be parsed, the FormatException is caught and no
                    ' sockets are created. The entries stay Nothing, but the worker is still
                    ' started below.
                    Position_Module_IP_Connect = IPAddress.Parse(Position_Module_IP_Address)
                    For i As Integer = 0 To Sensor_Count - 1
                        ' Ports run from 1030 by sensor index. With Sensor_Count = 4, sensors 0 to
                        ' 3 get ports 1030 to 1033, and index 2 maps to 1032.
                        Position_Module_Sensor_Port_Connect(i) = 1030 + i
                        ' The socket takes its address family from this endpoint, so an IPv6
                        ' address yields an IPv6 socket. The socket is only created here, and it
                        ' is left unconnected.
                        Position_Module_Sensor_Connect(i) = New IPEndPoint(Position_Module_IP_Connect, Position_Module_Sensor_Port_Connect(i))
                        '【实例化连接状态】
                        Position_Module_Sensor_Socket(i) = New Socket(Position_Module_Sensor_Connect(i).AddressFamily, SocketType.Stream, ProtocolType.Tcp)
                    Next
                Catch ex As FormatException
                End Try

                Try
                    ' Any exception is swallowed here, including the one thrown when the worker is
                    ' already busy.
                    Position_Module_Connect_BackgroundWorker.RunWorkerAsync()
                Catch ex As Exception
                End Try
            Case Module_Type.Serial_Port_V3
                ' Only indices below Sensor_Count are visited. With Sensor_Count = 2, only ports
                ' V3_1 and V3_2 are closed, and index 4 or higher matches no case.
                For i As Integer = 0 To Sensor_Count - 1
                    Select Case i
                        Case 0
                            Try
                                ' On a port that is already Nothing, Close throws a
                                ' NullReferenceException, which is swallowed. A repeated tick
                                ' therefore passes through harmlessly.
                                Position_Module_Serial_Port_Communication_V3_1.Close()
                            Catch ex As Exception
                            End Try
                            Try
                                Position_Module_Serial_Port_Communication_V3_1 = Nothing
                            Catch ex As Exception
                            End Try
                        Case 1
                            Try
                                Position_Module_Serial_Port_Communication_V3_2.Close()
                            Catch ex As Exception
                            End Try
                            Try
                                Position_Module_Serial_Port_Communication_V3_2 = Nothing
                            Catch ex As Exception
                            End Try
                        Case 2
                            Try
                                Position_Module_Serial_Port_Communication_V3_3.Close()
                            Catch ex As Exception
                            End Try
                            Try
                                Position_Module_Serial_Port_Communication_V3_3 = Nothing
                            Catch ex As Exception
                            End Try
                        Case 3
                            Try
                                Position_Module_Serial_Port_Communication_V3_4.Close()
                            Catch ex As Exception
                            End Try
                            Try
                                Position_Module_Serial_Port_Communication_V3_4 = Nothing
                            Catch ex As Exception
                            End Try
                    End Select
                Next

                Try
                    Position_Module_Connect_BackgroundWorker.RunWorkerAsync()
                Catch ex As Exception
                End Try
            Case Module_Type.Serial_Port_V4
                ' The periodic read timers are stopped before their ports are closed, and they are
                ' not restarted here.
                Cycle_Read_1.Enabled = False
                Cycle_Read_2.Enabled = False
                Cycle_Read_3.Enabled = False
                Cycle_Read_4.Enabled = False

                ' Same index-to-port mapping as the V3 branch, again limited to indices below
                ' Sensor_Count.
                For i As Integer = 0 To Sensor_Count - 1
                    Select Case i
                        Case 0
                            Try
                                Position_Module_Serial_Port_Communication_V4_1.Close()
                            Catch ex As Exception
                            End Try
                            Try
                                Position_Module_Serial_Port_Communication_V4_1 = Nothing
                            Catch ex As Exception
                            End Try
                        Case 1
                            Try
                                Position_Module_Serial_Port_Communication_V4_2.Close()
                            Catch ex As Exception
                            End Try
                            Try
                                Position_Module_Serial_Port_Communication_V4_2 = Nothing
                            Catch ex As Exception
                            End Try
                        Case 2
                            Try
                                Position_Module_Serial_Port_Communication_V4_3.Close()
                            Catch ex As Exception
                            End Try
                            Try
                                Position_Module_Serial_Port_Communication_V4_3 = Nothing
                            Catch ex As Exception
                            End Try
                        Case 3
                            Try
                                Position_Module_Serial_Port_Communication_V4_4.Close()
                            Catch ex As Exception
                            End Try
                            Try
                                Position_Module_Serial_Port_Communication_V4_4 = Nothing
                            Catch ex As Exception
                            End Try
                    End Select
                Next

                Try
                    Position_Module_Connect_BackgroundWorker.RunWorkerAsync()
                Catch ex As Exception
                End Try
            Case Module_Type.Serial_Port_V5 '【V5通信模式】
                ' V5 uses one port whatever Sensor_Count is, so it has one read timer to stop and
                ' one port to close.
                Cycle_Read.Enabled = False
                Try
                    Position_Module_Serial_Port_Communication_V5.Close()
                Catch ex As Exception
                End Try
                Try
                    Position_Module_Serial_Port_Communication_V5 = Nothing
                Catch ex As Exception
                End Try
                Try
                    ' The worker is started as in the other branches, and a busy-worker exception
                    ' is swallowed.
                    Position_Module_Connect_BackgroundWorker.RunWorkerAsync()
                Catch ex As Exception
                End Try
        End Select
    End Sub
End Class
