Imports System.IO.Ports

Partial Public Class Position_Module
    Implements IDisposable

#Region "連線類型"
    ''' <summary>
    ''' 連線類型(兩組名稱同一編號): 0 單一串口, 1 網路, 2 V3串口, 3 V4 Modbus, 4 V5 Modbus
    ''' </summary>
    Public Enum Module_Type
        Serial_Port = 0
        Net_Work = 1
        Serial_Port_V3 = 2
        Serial_Port_V4 = 3
        Serial_Port_V5 = 4
        ''' <summary>
        ''' Each alias name has the same number as its primary name, so a Select Case on
        ''' Position_Module_Type matches a case whether the value was given under the primary name
        ''' or the alias.
        ''' </summary>
        Error_Code_95 = Serial_Port
        UpAndDown_ = Net_Work
        Sensor_Gain = Serial_Port_V3
        Piezoelectric_Console = Serial_Port_V4
        Automatic_Body = Serial_Port_V5
    End Enum
#End Region

#Region "計時器與執行緒"
    ''' <summary>
    ''' These five fields get no timers of their own: the constructor points them at ReconnectTimer,
    ''' Cycle_Read, Over1_Timer and Over2_Timer. Enabling or disabling one of them changes the
    ''' shared timer.
    ''' </summary>
    Private Position_Module_Modbus_Timer As System.Timers.Timer
    Private Position_Module_Sensor1_Timer As System.Timers.Timer
    Private Position_Module_Sensor2_Timer As System.Timers.Timer
    Private Reconnect_CMD_Timer As System.Timers.Timer
    Private Cycle_Read_5 As System.Timers.Timer
    Private Cycle_Read_6 As System.Timers.Timer
    Private Cycle_Read_7 As System.Timers.Timer
    Private Cycle_Read_8 As System.Timers.Timer
    Private Cycle_Read_9 As System.Timers.Timer
    Private Connect_Check_Timer As System.Timers.Timer
    Private Read_Timer As System.Timers.Timer
    Private Handle_Other_Data As System.Timers.Timer
    Private Send_AGV_To_Do As System.Timers.Timer
    Private Send_AGV_Data_To_Client As System.Timers.Timer
    Private CMD_Confirm As System.Timers.Timer
    Private Read_Thread As System.Threading.Thread
    ''' <summary>
    ''' Created disabled in the constructor like the others. It is public, so outside code can start
    ''' or stop it directly.
    ''' </summary>
    Public Work_Timer As System.Timers.Timer
#End Region

#Region "建構"
    ''' <summary>
    ''' 建立位置模組(類型, 通訊參數"IP,Port"或"PortName,BaudRate,Parity,DataBits,StopBits", 感測器數, 執行模式, 序號, 歸零資料)
    ''' </summary>
    Public Sub New(ByVal Type As Integer, ByVal Communication_Parameter As String, ByVal Sensor_Count As Integer, ByVal Run_Mode As Integer, ByVal Index As Integer, ByVal Zero_Data As String)
        Position_Module_Type = Type
        ' The sensor count is clamped to 1..4 so that indexes 0..3 of the four-slot arrays below
        ' are always valid. For example, 0 becomes 1 and 6 becomes 4.
        Me.Sensor_Count = Math.Max(1, Math.Min(4, Sensor_Count))
        Me.Run_Mode = Run_Mode
        Position_Module_Index = Index
        Close_Signal = False
        First_Start = True
        In_Position = False
        Position_Used = False
        ' There are four output slots, indexes 0 to 3, one per possible sensor.
        Output_Value = New Integer(3) {}

        ' A Nothing parameter becomes "", and splitting "" gives one empty element. That input
        ' takes the serial branch with an empty port name.
        Dim Parameter As String() = If(Communication_Parameter, "").Split(","c)
        ' Exactly two comma-separated parts select the network fields. Any other count is read as
        ' serial settings.
        If Parameter.Length = 2 Then
            Position_Module_IP_Address = Parameter(0).Trim
            Position_Module_Port = Parameter(1).Trim
        Else
            Position_Module_Serial_Port_Name = Parameter(0).Trim
            ' The defaults are set before the Try, so missing or bad fields keep them. The Try
            ' stops at the first failure, which leaves that field and every later one at its
            ' default. For example, "COM3,19200" sets the baud rate to 19200, then Parameter(2)
            ' throws and the rest stay default.
            Position_Module_Serial_Port_BaudRate = 9600
            Position_Module_Serial_Port_Parity = Parity.None
            Position_Module_Serial_Port_DataBits = 8
            Position_Module_Serial_Port_StopBits = StopBits.One
            Try
                Position_Module_Serial_Port_BaudRate = CInt(Parameter(1))
                Position_Module_Serial_Port_Parity = To_Parity(Parameter(2))
                Position_Module_Serial_Port_DataBits = CInt(Parameter(3))
                ' Only "2" or "two" (any case) gives StopBits.Two. Every other value, such as
                ' "1.5", gives StopBits.One.
                Position_Module_Serial_Port_StopBits = If(Parameter(4).Trim = "2" OrElse Parameter(4).Trim.ToLower = "two", StopBits.Two, StopBits.One)
            Catch ex As Exception
            End Try
        End If
        ' 每個感測器用同一組串口參數
        Position_Module_Serial_Port_Name_V3 = Enumerable.Repeat(Position_Module_Serial_Port_Name, 4).ToArray
        Position_Module_Serial_Port_BaudRate_V3 = Enumerable.Repeat(Position_Module_Serial_Port_BaudRate, 4).ToArray
        Position_Module_Serial_Port_Parity_V3 = Enumerable.Repeat(Position_Module_Serial_Port_Parity, 4).ToArray
        Position_Module_Serial_Port_DataBits_V3 = Enumerable.Repeat(Position_Module_Serial_Port_DataBits, 4).ToArray
        Position_Module_Serial_Port_StopBits_V3 = Enumerable.Repeat(Position_Module_Serial_Port_StopBits, 4).ToArray
        ' Arrays are reference types, so the V4 fields share the V3 array objects. Writing an
        ' element through one name changes it under the other.
        Position_Module_Serial_Port_Name_V4 = Position_Module_Serial_Port_Name_V3
        Position_Module_Serial_Port_BaudRate_V4 = Position_Module_Serial_Port_BaudRate_V3
        Position_Module_Serial_Port_Parity_V4 = Position_Module_Serial_Port_Parity_V3
        Position_Module_Serial_Port_DataBits_V4 = Position_Module_Serial_Port_DataBits_V3
        Position_Module_Serial_Port_StopBits_V4 = Position_Module_Serial_Port_StopBits_V3
        ' V5 keeps single values instead of per-sensor arrays because it uses one port.
        Position_Module_Serial_Port_Name_V5 = Position_Module_Serial_Port_Name
        Position_Module_Serial_Port_BaudRate_V5 = Position_Module_Serial_Port_BaudRate
        Position_Module_Serial_Port_Parity_V5 = Position_Module_Serial_Port_Parity
        Position_Module_Serial_Port_DataBits_V5 = Position_Module_Serial_Port_DataBits
        Position_Module_Serial_Port_StopBits_V5 = Position_Module_Serial_Port_StopBits

        ' These four-slot arrays match the upper limit of the clamped Sensor_Count.
        Position_Module_Sensor_Port_Connect = New Integer(3) {}
        Position_Module_Sensor_Connect = New System.Net.IPEndPoint(3) {}
        Position_Module_Sensor_Socket = New System.Net.Sockets.Socket(3) {}
        Position_Module_Receive_Thread = New System.Threading.Thread(3) {}
        ' The events start unsignalled. A receive callback sets its event when its socket
        ' disconnects or returns zero bytes.
        Position_Module_Sensor1_receiveDone = New System.Threading.ManualResetEvent(False)
        Position_Module_Sensor2_receiveDone = New System.Threading.ManualResetEvent(False)
        Position_Module_Sensor3_receiveDone = New System.Threading.ManualResetEvent(False)
        Position_Module_Sensor4_receiveDone = New System.Threading.ManualResetEvent(False)

        ' 單一串口: Modbus讀取4個暫存器(01 03 0000 0004 + CRC)
        Keep_Alive_Bytes = New Byte() {&H1, &H3, &H0, &H0, &H0, &H4, &H44, &H9}

        Position_Module_Connect_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        Position_Module_Reconnect_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        Position_Module_Stop_Connect_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        ' Intervals are in milliseconds. Every timer is created disabled, so nothing ticks until a
        ' start routine enables it.
        ReconnectTimer = New System.Timers.Timer(3000) With {.Enabled = False}
        Over1_Timer = New System.Timers.Timer(5000) With {.Enabled = False}
        Over2_Timer = New System.Timers.Timer(5000) With {.Enabled = False}
        Over3_Timer = New System.Timers.Timer(5000) With {.Enabled = False}
        Over4_Timer = New System.Timers.Timer(5000) With {.Enabled = False}
        Exit_Timer = New System.Timers.Timer(1000) With {.Enabled = False}
        Keep_Alive_Timer = New System.Timers.Timer(1000) With {.Enabled = False}
        Over_Timer = New System.Timers.Timer(1000) With {.Enabled = False}
        Cycle_Read = New System.Timers.Timer(200) With {.Enabled = False}
        Cycle_Read_1 = New System.Timers.Timer(200) With {.Enabled = False}
        Cycle_Read_2 = New System.Timers.Timer(200) With {.Enabled = False}
        Cycle_Read_3 = New System.Timers.Timer(200) With {.Enabled = False}
        Cycle_Read_4 = New System.Timers.Timer(200) With {.Enabled = False}
        ' Cycle_Read_5 is not created here. It is pointed at Cycle_Read further down.
        Cycle_Read_6 = New System.Timers.Timer(200) With {.Enabled = False}
        Cycle_Read_7 = New System.Timers.Timer(200) With {.Enabled = False}
        Cycle_Read_8 = New System.Timers.Timer(200) With {.Enabled = False}
        Cycle_Read_9 = New System.Timers.Timer(200) With {.Enabled = False}
        Connect_Check_Timer = New System.Timers.Timer(1000) With {.Enabled = False}
        Read_Timer = New System.Timers.Timer(200) With {.Enabled = False}
        Handle_Other_Data = New System.Timers.Timer(1000) With {.Enabled = False}
        Send_AGV_To_Do = New System.Timers.Timer(1000) With {.Enabled = False}
        Send_AGV_Data_To_Client = New System.Timers.Timer(1000) With {.Enabled = False}
        CMD_Confirm = New System.Timers.Timer(1000) With {.Enabled = False}
        Work_Timer = New System.Timers.Timer(1000) With {.Enabled = False}
        ' 以其他名稱啟動的計時器指向已宣告者
        Position_Module_Modbus_Timer = ReconnectTimer
        Reconnect_CMD_Timer = ReconnectTimer
        Cycle_Read_5 = Cycle_Read
        Position_Module_Sensor1_Timer = Over1_Timer
        Position_Module_Sensor2_Timer = Over2_Timer

        ' Zero data is applied last, after all arrays and timers exist. A Nothing argument is
        ' passed as "".
        Transfer_Zero_Data(If(Zero_Data, ""))
    End Sub

    ''' <summary>
    ''' Converts a parity setting from either its number or its name.
    ''' </summary>
    Private Shared Function To_Parity(ByVal Text As String) As Parity
        Dim Value As Integer
        ' Numeric text is cast straight to Parity, so "2" gives Parity.Even.
        If Integer.TryParse(Text.Trim, Value) Then Return CType(Value, Parity)
        Try
            ' Names are matched case-insensitively, so "even" gives Parity.Even. Text that is
            ' neither a number nor a name falls through to Parity.None.
            Return CType([Enum].Parse(GetType(Parity), Text.Trim, True), Parity)
        Catch ex As Exception
            Return Parity.None
        End Try
    End Function
#End Region

#Region "呼叫端使用的名稱"
    ''' <summary>Connects to the module and starts reading (Start_Work); Hotspot_Settings calls it.</summary>
    Public Sub Open()
        Start_Work()
    End Sub

    ''' <summary>Stops reading and disconnects (Stop_Work).</summary>
    Public Sub Close()
        Stop_Work()
    End Sub

    ''' <summary>
    ''' 狀態改變事件(CodeChanged的其他名稱)
    ''' </summary>
    Public Custom Event CodeChangeCatched As CodeChangedHandler
        AddHandler(ByVal value As CodeChangedHandler)
            ' Handlers are stored on CodeChanged itself. Subscribing through CodeChangeCatched,
            ' Code_Changed_Ev or CodeChanged adds to the same list, and raising through any of
            ' them reaches every handler.
            AddHandler CodeChanged, value
        End AddHandler
        RemoveHandler(ByVal value As CodeChangedHandler)
            RemoveHandler CodeChanged, value
        End RemoveHandler
        RaiseEvent(ByVal code As Integer, ByVal Output_Value() As Integer, ByVal Device_Index As Integer)
            RaiseEvent CodeChanged(code, Output_Value, Device_Index)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' A second alias of CodeChanged, with the same behaviour as CodeChangeCatched.
    ''' </summary>
    Public Custom Event Code_Changed_Ev As CodeChangedHandler
        AddHandler(ByVal value As CodeChangedHandler)
            AddHandler CodeChanged, value
        End AddHandler
        RemoveHandler(ByVal value As CodeChangedHandler)
            RemoveHandler CodeChanged, value
        End RemoveHandler
        RaiseEvent(ByVal code As Integer, ByVal Output_Value() As Integer, ByVal Device_Index As Integer)
            RaiseEvent CodeChanged(code, Output_Value, Device_Index)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Another entry point to Start_Work, equivalent to Open.
    ''' </summary>
    Public Sub ControlStart()
        Start_Work()
    End Sub

    ''' <summary>
    ''' Another entry point to Stop_Work, equivalent to Close.
    ''' </summary>
    Public Sub ControlStop()
        Stop_Work()
    End Sub
#End Region

#Region "內部"
    ''' <summary>
    ''' 設定計時器啟用狀態
    ''' </summary>
    Private Sub Thread_Method_Set(ByVal Method_Timer As System.Timers.Timer, ByVal Enabled As Boolean)
        ' Any exception is swallowed, including a Nothing timer, so a caller can toggle a timer
        ' without guarding it.
        Try
            Method_Timer.Enabled = Enabled
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 單一串口的傳送端
    ''' </summary>
    Private ReadOnly Property Socket1 As SerialPort
        Get
            ' Exposes the single-mode serial port under another name. No new port is created.
            Return Position_Module_Serial_Port_Communication
        End Get
    End Property

    ''' <summary>
    ''' Handles data from the fourth V3 port and decodes one frame into Sensor4_Current_Value. It
    ''' uses the same framing as the TCP sensor callbacks.
    ''' </summary>
    Private Sub Position_Module_Serial_Port_Communication_V3_4_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        Dim Position_Module_Serial_Port_Communication_V3_Bytestoread As Integer
        Dim first_index As Integer
        Dim second_index As Integer
        Dim result_2 As Boolean
        Dim checked_result_Done As Boolean
        Dim Read_Error As Exception

        ' While Close_Signal is set, incoming data is ignored and only the keep-alive timer is
        ' stopped.
        checked_result_Done = (Close_Signal = False)
        If checked_result_Done = True Then
            Position_Module_Serial_Port_Communication_V3_Bytestoread = 0
            Try
                ' If BytesToRead throws, the count stays 0 and the frame is skipped.
                Position_Module_Serial_Port_Communication_V3_Bytestoread = Position_Module_Serial_Port_Communication_V3_4.BytesToRead
            Catch Read_Error
            End Try
            ' Fewer than 9 bytes are left in the driver buffer until a later event brings the
            ' rest.
            If Position_Module_Serial_Port_Communication_V3_Bytestoread >= 9 Then
                Keep_Alive_Timer.Enabled = False
                ' The buffer is resized to exactly the number of bytes available.
                ReDim Position_Module_Sensor4_BteAccept(Position_Module_Serial_Port_Communication_V3_Bytestoread - 1)

                Position_Module_Serial_Port_Communication_V3_4.Read(Position_Module_Sensor4_BteAccept, 0, Position_Module_Serial_Port_Communication_V3_Bytestoread)
                first_index = 0

                Try
                    second_index = Position_Module_Serial_Port_Communication_V3_Bytestoread - 1
                    Dim tempdata2_2 As Integer = 0
                    ' Scans for the AB CD header. If none is found, first_index stays 0. Reading
                    ' index + 1 past the end throws, which lands in the Catch that discards the
                    ' input.
                    Do While tempdata2_2 <= second_index
                        If Position_Module_Sensor4_BteAccept(tempdata2_2) = &HAB And Position_Module_Sensor4_BteAccept(tempdata2_2 + 1) = &HCD Then
                            first_index = tempdata2_2
                            Exit Do
                        End If
                        tempdata2_2 = tempdata2_2 + 1
                    Loop
                    ' Bytes 5 and 6 equal to 00 FF mark a plain 16-bit position.
                    result_2 = (Position_Module_Sensor4_BteAccept(first_index + 5) = &H0) And (Position_Module_Sensor4_BteAccept(first_index + 6) = &HFF)

                    If result_2 Then
                        ' The position is big-endian from bytes 3 and 4. For example, 03 E8 gives
                        ' 768 + 232 = 1000.
                        Sensor4_Current_Value = (CInt(Position_Module_Sensor4_BteAccept(first_index + 3)) << 8) Or (Position_Module_Sensor4_BteAccept(first_index + 4))
                    Else
                        ' Otherwise bytes 3 and 4 count multiples of 4000, and bytes 5 and 6 are
                        ' added. For example, 00 02 and 00 64 give 2 × 4000 + 100 = 8100.
                        Dim checked_result_count_value_2 As Integer = ((CInt(Position_Module_Sensor4_BteAccept(first_index + 3)) << 8) Or (Position_Module_Sensor4_BteAccept(first_index + 4))) * 4000
                        Sensor4_Current_Value = (CInt(Position_Module_Sensor4_BteAccept(first_index + 5)) << 8) Or (Position_Module_Sensor4_BteAccept(first_index + 6))
                        Sensor4_Current_Value = Sensor4_Current_Value + checked_result_count_value_2
                    End If
                    ' Leftover bytes are dropped so the next event starts from fresh data. The
                    ' Catch also discards, so both paths leave the buffer empty.
                    Position_Module_Serial_Port_Communication_V3_4.DiscardInBuffer()

                Catch ex As Exception
                    Position_Module_Serial_Port_Communication_V3_4.DiscardInBuffer()
                End Try

            End If
        Else
            ' Stops the keep-alive timer even though no data is read, so no keep-alive runs after
            ' a close.
            Keep_Alive_Timer.Enabled = False
        End If
    End Sub
#End Region

End Class
