' Stops the module's connections on a background thread: the cyclic-read objects Cycle_Read_1 to
' Cycle_Read_9 are disabled first, then each sensor's link is closed and its reference cleared
' according to Position_Module_Type. Network modules keep one socket per sensor index, V3 and V4
' serial modules keep one communication object per index 0 to 3, and V5 uses a single shared
' object. Every close and clear step sits in its own empty Try, so a failing step is skipped and
' teardown goes on. When the worker finishes, Connect_Check_Timer is enabled again.
Imports System.IO.Ports
Imports HslCommunication
Imports HslCommunication.ModBus
Imports System.Net.Sockets

Partial Public Class Position_Module
    Implements IDisposable

    Private Sub Position_Module_Stop_Connect_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Position_Module_Stop_Connect_BackgroundWorker.DoWork
        ' All read cycles are switched off before the loop below closes any connection, so
        ' teardown only starts once reads are disabled.
        Cycle_Read_1.Enabled = False
        Cycle_Read_2.Enabled = False
        Cycle_Read_3.Enabled = False
        Cycle_Read_5.Enabled = False
        Cycle_Read_6.Enabled = False
        Cycle_Read_7.Enabled = False
        Cycle_Read_8.Enabled = False
        Cycle_Read_9.Enabled = False
        Cycle_Read_4.Enabled = False

        ' With Sensor_Count at zero the loop body never runs and nothing is closed. The module
        ' type is checked again on every pass, so every index uses the same branch.
        For i As Integer = 0 To Sensor_Count - 1
            Select Case Position_Module_Type
                Case Module_Type.Net_Work
                    Try
                        ' Shutdown and Close have separate Trys, so an exception from Shutdown
                        ' does not skip Close. The reference is still cleared in the next Try.
                        Position_Module_Sensor_Socket(i).Shutdown(SocketShutdown.Both)
                    Catch ex As Exception
                    End Try
                    ' Close gets its own Try so a failed Shutdown does not stop the socket from
                    ' being closed.
                    Try
                        Position_Module_Sensor_Socket(i).Close()
                    Catch ex As Exception
                    End Try
                    Try
                        ' If Sensor_Count is larger than the socket array, the index fails here
                        ' and in the two steps above. The empty Catch swallows it and the loop
                        ' moves on.
                        Position_Module_Sensor_Socket(i) = Nothing
                    Catch ex As Exception
                    End Try
                Case Module_Type.Serial_Port_V3
                    ' Only indices 0 to 3 have a matching V3 object. Any index of 4 or more
                    ' matches no Case and does nothing.
                    Select Case i
                        Case 0
                            Try
                                ' If the field is already Nothing, for example after an earlier
                                ' stop, Close throws. The exception is swallowed and the field is
                                ' set to Nothing again.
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
                Case Module_Type.Serial_Port_V4
                    ' V4 follows the same index-to-object mapping as V3, with the same 0 to 3
                    ' limit.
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
                Case Module_Type.Serial_Port_V5
                    ' The single V5 object is handled on every pass, not once. For example, with
                    ' Sensor_Count 3, pass 0 closes and clears it. Passes 1 and 2 then call Close
                    ' on Nothing, and the Catch swallows that exception.
                    Try
                        Position_Module_Serial_Port_Communication_V5.Close()
                    Catch ex As Exception
                    End Try
                    Try
                        Position_Module_Serial_Port_Communication_V5 = Nothing
                    Catch ex As Exception
                    End Try
            End Select
        Next
    End Sub

    Private Sub Position_Module_Stop_Connect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Position_Module_Stop_Connect_BackgroundWorker.RunWorkerCompleted
        ' This runs only after DoWork has returned. Every exception inside DoWork is caught, so
        ' connection checking is re-enabled once all connections have been handled.
        Connect_Check_Timer.Enabled = True
    End Sub

End Class
