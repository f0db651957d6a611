' Starts and stops the device link on background workers, and opens the link chosen by
' Device_Type. Types 0 and 1 open a Melsec FX serial PLC, read the PLC's own type from D1008 and
' write Test_Signal to M120. Type 3 opens a Modbus RTU port, and type 4 starts an Ethernet IO box
' with a code-change callback. The start worker reports through e.Result: 1 means connected, 2 a
' setting or connection failure, 3 a type mismatch and 4 a failed type read. Start_Work and
' Stop_Work set Close_Signal and the timers before they launch their workers.
Imports HslCommunication
Imports TELVIRIX_Logger
Imports System.IO.Ports
Imports HslCommunication.ModBus
Imports HslCommunication.Profinet.Melsec

Partial Public Class ASD
    Implements IDisposable

#Region "Private Members"


#End Region

#Region "Public Function"

    Public Sub Start_Work()

        ' Clear the stop flag and pause ReconnectTimer before the connect worker runs.
        Close_Signal = False
        First_Start = False
        ReconnectTimer.Enabled = False
        Try
            ' RunWorkerAsync throws InvalidOperationException if the worker is still busy, so an
            ' overlapping start is only logged.
            Start_Connect_BackgroundWorker.RunWorkerAsync()

        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try

    End Sub

    Public Sub Stop_Work()

        ' Close_Signal is raised and both timers are disabled before the stop worker starts.
        Close_Signal = True
        First_Start = False
        ReconnectTimer.Enabled = False
        Timeout_Timer.Enabled = False
        Try
            Stop_Connect_BackgroundWorker.RunWorkerAsync()

        Catch ex As Exception
            logger.Error(ex.ToString)

        End Try
    End Sub

    Public Sub Change_Logger_Name()
        Dim new_date As Date
        Dim new_logger_name As String
        new_date = Date.Now
        ' The logger name carries the current year and month, so calling this in a new month
        ' switches output to a new monthly log.
        new_logger_name = (new_date.ToString("_yyyy_MM")) & "_Log"
        logger = LogManager.GetLogger("Device_" & Device_Name, new_logger_name, Log_Path)

        ' Outside test mode, the bolt data is saved with the current timestamp for this device
        ' before the count is reset.
        If Test_Signal = False Then
            new_date = Date.Now
            Dim new_gate_data_str As String = new_date.ToString("yyyy/MM/dd HH:mm:ss")
            Insert_Bolt_Data_To_Database(new_gate_data_str, Me.Device_Name)
            '開門計數後重新計數
            Reset_Count()
        End If
    End Sub

#End Region

#Region "Private Function"

#Region "BackgroundWorker_Function"

    Private Sub Start_Connect_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Start_Connect_BackgroundWorker.DoWork
        Dim re As OperateResult(Of Short)
        Dim read_data As Short
        Dim isOk As Boolean
        Dim Polling_Result As Boolean
        Dim write_result As OperateResult

        ' Result 0 remains for Device_Type values with no case here. It also remains for type 4
        ' when Start_Work returns without throwing.
        e.Result = 0

        Select Case Device_Type
            'Device_Type 0->不包含三角閥與電子閥
            'Device_Type 1->不包含三角閥,但包含電子閥
            Case 0, 1
                ' A port set to "COM1" is rejected as a setting error (result 2) without opening
                ' anything.
                If ASD_PLC_PortName <> "COM1" Then

                    Try
                        ASD_PLC_PortName_Connect = ASD_PLC_PortName

                        ASD_PLC_BaudRate_Connect = StringToInt32(ASD_PLC_BaudRate)

                        ' A parity text other than none, even or odd leaves the previous parity
                        ' value in place.
                        Select Case ASD_PLC_Parity.ToLower
                            Case "none"
                                ASD_PLC_Parity_Connect = Parity.None
                            Case "even"
                                ASD_PLC_Parity_Connect = Parity.Even
                            Case "odd"
                                ASD_PLC_Parity_Connect = Parity.Odd
                        End Select

                        ASD_PLC_DataBits_Connect = StringToInt32(ASD_PLC_DataBits)

                        ' CInt throws on non-numeric stop-bits text, and the outer catch turns
                        ' that into result 2.
                        ASD_PLC_StopBits_Connect = CInt(ASD_PLC_StopBits)

                        ASD_PLC = New MelsecFxSerial()
                        ASD_PLC.SerialPortInni(ASD_PLC_PortName_Connect, ASD_PLC_BaudRate_Connect, ASD_PLC_DataBits_Connect, ASD_PLC_StopBits_Connect, ASD_PLC_Parity_Connect)

                        Try
                            Try
                                ' Any port that is already open is closed first. Errors here are
                                ' swallowed so that Open is still attempted.
                                If ASD_PLC.IsOpen() Then
                                    ASD_PLC.Close()
                                End If
                            Catch ex As Exception
                            End Try

                            ASD_PLC.Open()

                            Polling_Result = ASD_PLC.IsOpen()

                            If Polling_Result = False Then
                                e.Result = 2
                                Exit Sub
                            End If

                            ' D1008 holds the type the PLC reports for itself.
                            re = ASD_PLC.ReadInt16("D1008")
                            isOk = re.IsSuccess

                            If isOk = False Then
                                e.Result = 4
                                logger.Error("ASD PLC read device type error!")
                                Exit Sub
                            End If

                            read_data = re.Content

                            ' Real_Device_Type is stored even on a mismatch. For example, a
                            ' configured type 1 with a PLC reporting 0 gives result 3.
                            Real_Device_Type = read_data

                            If read_data = Device_Type Then
                                e.Result = 1
                            Else
                                e.Result = 3
                            End If

                            ' write_result is not inspected, so the result chosen above stands
                            ' even if this write fails.
                            write_result = ASD_PLC.Write("M120", Test_Signal)

                        Catch ex As Exception
                            ' An exception from Open, the read or the write reports result 2 and
                            ' logs the full exception text.
                            e.Result = 2
                            logger.Error("ASD PLC write Error!  error text = " & ex.ToString)
                        End Try

                    Catch ex As Exception
                        e.Result = 2
                        logger.Error("ASD PLC write Error!  error text = " & ex.Message)
                    End Try

                Else
                    e.Result = 2
                    logger.Error("ASD PLC port name setting error!")
                End If

            'Connect 485 port
            Case 3
                Try
                    ASD_485_PortName_Connect = ASD_485_PortName

                    ASD_485_BaudRate_Connect = StringToInt32(ASD_485_BaudRate)

                    Select Case ASD_485_Parity.ToLower
                        Case "none"
                            ASD_485_Parity_Connect = Parity.None
                        Case "even"
                            ASD_485_Parity_Connect = Parity.Even
                        Case "odd"
                            ASD_485_Parity_Connect = Parity.Odd
                    End Select

                    ASD_485_DataBits_Connect = StringToInt32(ASD_485_DataBits)

                    ASD_485_StopBits_Connect = CInt(ASD_485_StopBits)

                    ASD_485 = New ModbusRtu()

                    ASD_485.SerialPortInni(ASD_485_PortName_Connect, ASD_485_BaudRate_Connect, ASD_485_DataBits_Connect, ASD_485_StopBits_Connect, ASD_485_Parity_Connect)

                    Try
                        If ASD_485.IsOpen() Then
                            ASD_485.Close()
                        End If
                        ASD_485.Open()
                        ' For Modbus RTU, success means only that the port opened; no device is
                        ' queried.
                        e.Result = 1
                    Catch ex As Exception
                        e.Result = 2
                        logger.Error(ex.ToString)
                    End Try

                Catch ex As Exception
                    e.Result = 2
                    logger.Error("ASD 485 setting Error!  error text = " & ex.Message)
                End Try

            Case 4
                Try
                    ASD_Ethernet = New IO_Box_8("0", 0)

                    ' The callback is registered before Start_Work, so codes seen once the box
                    ' starts reach IO_Box_CodeChangeCatched.
                    ASD_Ethernet.AddNewCodeChangeCatchedEvent(AddressOf IO_Box_CodeChangeCatched)
                    ASD_Ethernet.Start_Work(ASD_Ethernet_IPAddress, ASD_Ethernet_Port, 1)

                Catch ex As Exception
                    e.Result = 2
                End Try

        End Select

    End Sub

#End Region

#End Region

End Class
