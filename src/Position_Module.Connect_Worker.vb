' Opens the position module's connections on a background worker's thread. It picks one of five
' paths from Position_Module_Type: a single pre-built serial port, up to four newly built
' SerialPort objects that each get a DataReceived handler, one socket per sensor, up to four
' HslCommunication ModbusRtu clients that each start their own Cycle_Read timer, or one ModbusRtu
' client with scalar settings. Each failed open or connect sets the shared code field to 1 and
' enables a timer, either Position_Module_Modbus_Timer or ReconnectTimer depending on the path,
' which is how the rest of the class learns of the failure.
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Threading
Imports System.Net.Sockets
Imports HslCommunication
Imports System.IO.Ports
Imports TELVIRIX.TELVIRIX_Module_Ctrl
Imports DevExpress.XtraEditors

Partial Public Class Position_Module
    Implements IDisposable


    ''' <summary>
    ''' Nothing is returned through e.Result; the outcome is only the opened ports or sockets, the
    ''' handlers and timers turned on, and the value left in code. Every path except plain
    ''' Serial_Port first checks Close_Signal.
    ''' </summary>
    Private Sub Position_Module_Connect_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Position_Module_Connect_BackgroundWorker.DoWork
        ' Each case reads its own family of settings (V3, V4, V5 arrays or scalars), so adding a
        ' module type means adding both a case here and its settings.
        Select Case Position_Module_Type
            Case Module_Type.Serial_Port
                Try
                    ' SerialPort.Open throws on a port that is already open, so an open port is
                    ' closed first to make a repeated run reopen it instead of failing.
                    If Position_Module_Serial_Port_Communication.IsOpen() = True Then Position_Module_Serial_Port_Communication.Close()
                    Position_Module_Serial_Port_Communication.Open()
                Catch ex As Exception
                    ' This path has no Close_Signal check and retries through
                    ' Position_Module_Modbus_Timer rather than ReconnectTimer.
                    code = 1
                    Position_Module_Modbus_Timer.Enabled = True
                End Try
            Case Module_Type.Serial_Port_V3
                ' When Close_Signal is True no V3 port is created or opened and no timer is
                ' touched.
                If Not Close_Signal Then
                    ' Only indices 0 to 3 have a case, so with Sensor_Count = 6 indices 4 and 5
                    ' match nothing and are passed over without error. With Sensor_Count = 0 the
                    ' loop body never runs.
                    For Sensor_Index = 0 To Sensor_Count - 1
                        Select Case Sensor_Index
                            Case 0
                                ' A new SerialPort replaces whatever instance this field held
                                ' before. Its five settings come from the V3 arrays at the same
                                ' index as the sensor.
                                Position_Module_Serial_Port_Communication_V3_1 = New SerialPort

                                Position_Module_Serial_Port_Communication_V3_1.PortName = Position_Module_Serial_Port_Name_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_1.BaudRate = Position_Module_Serial_Port_BaudRate_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_1.Parity = Position_Module_Serial_Port_Parity_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_1.DataBits = Position_Module_Serial_Port_DataBits_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_1.StopBits = Position_Module_Serial_Port_StopBits_V3(Sensor_Index)

                                Try
                                    If Position_Module_Serial_Port_Communication_V3_1.IsOpen() = True Then Position_Module_Serial_Port_Communication_V3_1.Close()
                                    Position_Module_Serial_Port_Communication_V3_1.Open()
                                    ' The handler is attached only after Open succeeds, so a port
                                    ' that failed to open never raises data into the class.
                                    AddHandler Position_Module_Serial_Port_Communication_V3_1.DataReceived, AddressOf Position_Module_Serial_Port_Communication_V3_1_DataReceived
                                Catch ex As Exception
                                    ' The Try covers one sensor only, so a failure here still lets
                                    ' sensors 1 to 3 be tried. A single failing sensor is enough
                                    ' to set code to 1 and enable ReconnectTimer.
                                    code = 1
                                    ReconnectTimer.Enabled = True
                                End Try
                            Case 1
                                ' Same steps as sensor 0, using the second field, the index-1
                                ' settings and its own DataReceived handler.
                                Position_Module_Serial_Port_Communication_V3_2 = New SerialPort

                                Position_Module_Serial_Port_Communication_V3_2.PortName = Position_Module_Serial_Port_Name_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_2.BaudRate = Position_Module_Serial_Port_BaudRate_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_2.Parity = Position_Module_Serial_Port_Parity_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_2.DataBits = Position_Module_Serial_Port_DataBits_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_2.StopBits = Position_Module_Serial_Port_StopBits_V3(Sensor_Index)

                                Try
                                    If Position_Module_Serial_Port_Communication_V3_2.IsOpen() = True Then Position_Module_Serial_Port_Communication_V3_2.Close()
                                    Position_Module_Serial_Port_Communication_V3_2.Open()
                                    AddHandler Position_Module_Serial_Port_Communication_V3_2.DataReceived, AddressOf Position_Module_Serial_Port_Communication_V3_2_DataReceived
                                Catch ex As Exception
                                    code = 1
                                    ReconnectTimer.Enabled = True
                                End Try
                            Case 2
                                ' Same steps for the third sensor at index 2, with its own
                                ' handler.
                                Position_Module_Serial_Port_Communication_V3_3 = New SerialPort

                                Position_Module_Serial_Port_Communication_V3_3.PortName = Position_Module_Serial_Port_Name_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_3.BaudRate = Position_Module_Serial_Port_BaudRate_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_3.Parity = Position_Module_Serial_Port_Parity_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_3.DataBits = Position_Module_Serial_Port_DataBits_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_3.StopBits = Position_Module_Serial_Port_StopBits_V3(Sensor_Index)

                                Try
                                    If Position_Module_Serial_Port_Communication_V3_3.IsOpen() = True Then Position_Module_Serial_Port_Communication_V3_3.Close()
                                    Position_Module_Serial_Port_Communication_V3_3.Open()
                                    AddHandler Position_Module_Serial_Port_Communication_V3_3.DataReceived, AddressOf Position_Module_Serial_Port_Communication_V3_3_DataReceived
                                Catch ex As Exception
                                    code = 1
                                    ReconnectTimer.Enabled = True
                                End Try
                            Case 3
                                ' Same steps for the fourth sensor at index 3. It is the last
                                ' index that gets a port.
                                Position_Module_Serial_Port_Communication_V3_4 = New SerialPort

                                Position_Module_Serial_Port_Communication_V3_4.PortName = Position_Module_Serial_Port_Name_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_4.BaudRate = Position_Module_Serial_Port_BaudRate_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_4.Parity = Position_Module_Serial_Port_Parity_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_4.DataBits = Position_Module_Serial_Port_DataBits_V3(Sensor_Index)
                                Position_Module_Serial_Port_Communication_V3_4.StopBits = Position_Module_Serial_Port_StopBits_V3(Sensor_Index)

                                Try
                                    If Position_Module_Serial_Port_Communication_V3_4.IsOpen() = True Then Position_Module_Serial_Port_Communication_V3_4.Close()
                                    Position_Module_Serial_Port_Communication_V3_4.Open()
                                    AddHandler Position_Module_Serial_Port_Communication_V3_4.DataReceived, AddressOf Position_Module_Serial_Port_Communication_V3_4_DataReceived
                                Catch ex As Exception
                                    code = 1
                                    ReconnectTimer.Enabled = True
                                End Try
                        End Select
                    Next
                End If
            ' One socket per sensor is connected to the endpoint stored at the same index in
            ' Position_Module_Sensor_Connect. Both arrays must hold at least Sensor_Count entries.
            Case Module_Type.Net_Work
                If Not Close_Signal Then
                    For Sensor_Index = 0 To Sensor_Count - 1
                        Try
                            ' Socket.Connect blocks until it connects or fails, which is one
                            ' reason this runs on the worker thread.
                            Position_Module_Sensor_Socket(Sensor_Index).Connect(Position_Module_Sensor_Connect(Sensor_Index))
                            ' The 50 ms pause runs only after a successful connect, because an
                            ' exception jumps past it. With four sensors that all connect, the
                            ' loop adds at least 200 ms.
                            Thread.Sleep(50)
                        Catch ex As Exception
                            ' A refused or unreachable sensor does not stop the loop. Later
                            ' sensors are still tried, and ReconnectTimer is enabled once for any
                            ' failure.
                            code = 1
                            ReconnectTimer.Enabled = True
                        End Try
                    Next
                End If

            ' Each sensor gets its own ModbusRtu client. SerialPortInni takes name, baud rate,
            ' data bits, stop bits and parity in that order, which differs from the property order
            ' used for V3.
            Case Module_Type.Serial_Port_V4
                If Not Close_Signal Then
                    For Sensor_Index = 0 To Sensor_Count - 1
                        Select Case Sensor_Index
                            Case 0
                                Position_Module_Serial_Port_Communication_V4_1 = New HslCommunication.ModBus.ModbusRtu
                                With Position_Module_Serial_Port_Communication_V4_1
                                    ' The port settings must be applied before Open, because Open
                                    ' uses whatever SerialPortInni configured.
                                    .SerialPortInni(Position_Module_Serial_Port_Name_V4(Sensor_Index), Position_Module_Serial_Port_BaudRate_V4(Sensor_Index), Position_Module_Serial_Port_DataBits_V4(Sensor_Index), Position_Module_Serial_Port_StopBits_V4(Sensor_Index), Position_Module_Serial_Port_Parity_V4(Sensor_Index))
                                    Try
                                        If .IsOpen() = True Then
                                            .Close()
                                        End If
                                        .Open()
                                        ' The per-sensor read timer starts only after a successful
                                        ' open, so a sensor whose port failed is never polled.
                                        Cycle_Read_1.Enabled = True
                                    Catch ex As Exception
                                        code = 1
                                        ' V4 failures enable Position_Module_Modbus_Timer, as the
                                        ' Serial_Port and V5 paths do, whereas V3 and Net_Work use
                                        ' ReconnectTimer.
                                        Position_Module_Modbus_Timer.Enabled = True
                                    End Try
                                End With
                            Case 1
                                Position_Module_Serial_Port_Communication_V4_2 = New HslCommunication.ModBus.ModbusRtu
                                With Position_Module_Serial_Port_Communication_V4_2
                                    .SerialPortInni(Position_Module_Serial_Port_Name_V4(Sensor_Index), Position_Module_Serial_Port_BaudRate_V4(Sensor_Index), Position_Module_Serial_Port_DataBits_V4(Sensor_Index), Position_Module_Serial_Port_StopBits_V4(Sensor_Index), Position_Module_Serial_Port_Parity_V4(Sensor_Index))
                                    Try
                                        If .IsOpen() = True Then
                                            .Close()
                                        End If
                                        .Open()
                                        ' Cycle_Read_2 pairs with the second client, in the same
                                        ' way that each Cycle_Read_n timer pairs with client n.
                                        Cycle_Read_2.Enabled = True
                                    Catch ex As Exception
                                        code = 1
                                        Position_Module_Modbus_Timer.Enabled = True
                                    End Try
                                End With
                            Case 2
                                Position_Module_Serial_Port_Communication_V4_3 = New HslCommunication.ModBus.ModbusRtu
                                With Position_Module_Serial_Port_Communication_V4_3
                                    .SerialPortInni(Position_Module_Serial_Port_Name_V4(Sensor_Index), Position_Module_Serial_Port_BaudRate_V4(Sensor_Index), Position_Module_Serial_Port_DataBits_V4(Sensor_Index), Position_Module_Serial_Port_StopBits_V4(Sensor_Index), Position_Module_Serial_Port_Parity_V4(Sensor_Index))
                                    Try
                                        If .IsOpen() = True Then
                                            .Close()
                                        End If
                                        .Open()
                                        ' Cycle_Read_3 is enabled only for a third client that
                                        ' opened.
                                        Cycle_Read_3.Enabled = True
                                    Catch ex As Exception
                                        code = 1
                                        Position_Module_Modbus_Timer.Enabled = True
                                    End Try
                                End With
                            Case 3
                                Position_Module_Serial_Port_Communication_V4_4 = New HslCommunication.ModBus.ModbusRtu
                                With Position_Module_Serial_Port_Communication_V4_4
                                    .SerialPortInni(Position_Module_Serial_Port_Name_V4(Sensor_Index), Position_Module_Serial_Port_BaudRate_V4(Sensor_Index), Position_Module_Serial_Port_DataBits_V4(Sensor_Index), Position_Module_Serial_Port_StopBits_V4(Sensor_Index), Position_Module_Serial_Port_Parity_V4(Sensor_Index))
                                    Try
                                        If .IsOpen() = True Then
                                            .Close()
                                        End If
                                        .Open()
                                        ' Cycle_Read_4 is the last per-sensor timer. A
                                        ' Sensor_Count above 4 starts no more.
                                        Cycle_Read_4.Enabled = True
                                    Catch ex As Exception
                                        code = 1
                                        Position_Module_Modbus_Timer.Enabled = True
                                    End Try
                                End With
                        End Select
                    Next
                End If
            ' V5 uses one client whatever the value of Sensor_Count, with single-valued settings
            ' instead of per-sensor arrays.
            Case Module_Type.Serial_Port_V5
                If Not Close_Signal Then
                    Position_Module_Serial_Port_Communication_V5 = New HslCommunication.ModBus.ModbusRtu
                    With Position_Module_Serial_Port_Communication_V5
                        ' With AddressStartWithZero = False, HslCommunication treats the addresses
                        ' passed to reads as starting at 1, so address 1 reaches register 0. It is
                        ' set before the port opens and before Cycle_Read_5 can issue a read. The
                        ' V4 clients keep the library default.
                        .AddressStartWithZero = False
                        .SerialPortInni(Position_Module_Serial_Port_Name_V5, Position_Module_Serial_Port_BaudRate_V5, Position_Module_Serial_Port_DataBits_V5, Position_Module_Serial_Port_StopBits_V5, Position_Module_Serial_Port_Parity_V5)
                        Try
                            If .IsOpen() = True Then
                                .Close()
                            End If
                            .Open()
                            ' Polling for this single client starts only once its port is open.
                            Cycle_Read_5.Enabled = True
                        Catch ex As Exception
                            code = 1
                            Position_Module_Modbus_Timer.Enabled = True
                        End Try
                    End With
                End If
        End Select
    End Sub


End Class
