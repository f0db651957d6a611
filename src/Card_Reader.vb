' Drives a card reader over a serial port when the device type is 2 (type 1 only reports a
' connection) and reports every state change through the code property, which raises CodeChanged
' with the latest card number. Start_Work runs the start worker, which opens the port on a
' background thread. Its completion handler then sends a fixed mode command and arms a 500 ms
' feedback timer. If no acknowledgement arrives, the timer resends once at 115200 baud; a second
' silence reports failure and arms a 3 s reconnect timer that reruns the start worker unless
' Close_Signal is set. Stop_Work sets Close_Signal and closes the port on the stop worker.
Imports System.Net.Sockets
Imports System.ComponentModel
Imports System.ComponentModel.Container
Imports System.IO.Ports
Imports System.Threading
Imports System.Timers
Imports TELVIRIX_Logger
Imports HslCommunication

''' <summary>
''' Shared state crosses threads: the workers, both timers and the serial DataReceived event all
''' read and write Close_Signal, First_Start, Card_No and the port object without locking.
''' </summary>
Public Class Card_Reader
    Implements IDisposable

    '------------------------------------- 读卡器设备基本变量 ------------------------------------
    Dim Device_Name As String '设备名称
    Dim Device_Type As Integer '设备类型
    ''' <summary>
    ''' Holds log labels indexed by Device_Type, so a Device_Type outside 0 to 5 makes every log
    ''' line that reads it throw.
    ''' </summary>
    Dim Device_Type_Name() As String '设备类型名称数组
    Dim Device_Communication_Parameter As String '设备通讯参数

    Friend WithEvents Card_Reader_Serial As SerialPort '串口
    Dim Card_Reader_PortName As String '串口号
    Dim Card_Reader_BaudRate As Integer '比特率
    Dim Card_Reader_Parity As Parity '奇偶校验值
    Dim Card_Reader_DataBits As Integer '数据位
    Dim Card_Reader_StopBits As StopBits '停止位
    Dim Card_Reader_NewLine As String '字符串结束标志
    Dim Card_Reader_IP_Address As String 'IP地址
    Dim Card_Reader_Port As Integer '网口号
    Dim Card_Reader_IP_Connect As Net.IPAddress '网络连接时用IP地址
    Dim Card_Reader_Port_Connect As Integer '网络连接时用的端口号
    Dim Card_Reader_Connect As Net.IPEndPoint '网络连接地址
    ''' <summary>
    ''' Resized on each receive to exactly the number of bytes waiting, so its length is the size of
    ''' the last read.
    ''' </summary>
    Dim Card_Reader_BteAccept() As Byte  '串口接收缓存
    Dim Card_Reader_QQ As Integer 'QQ等待接收队列

    Dim Card_Reader_Properties As String '其余属性
    Dim Card_Reader_Properties_Array() As String

    '------------------------------------- 读卡器设备工作变量 ------------------------------------
    Friend WithEvents ReconnectTimer As Timers.Timer '重连定时器
    ''' <summary>
    ''' Opens a 500 ms window for the acknowledgement after Set_Work_Mode. DataReceived disables it
    ''' when the acknowledgement header arrives.
    ''' </summary>
    Friend WithEvents Feedback_Timeout As Timers.Timer '接收应答超时判断定时器

    '------------------------------------- 读卡器设备功能变量 ------------------------------------
    Friend WithEvents Card_Reader_Start_BackgroundWorker As BackgroundWorker
    Friend WithEvents Card_Reader_Stop_BackgroundWorker As BackgroundWorker '设备打开和关闭线程（在开始和关闭时检测设备联通情况）

    '------------------------------------- 读卡器设备状态变量 ------------------------------------
    Dim Close_Signal As Boolean '关闭标志
    ''' <summary>
    ''' Ensures that only the first failure after Start_Work or Stop_Work sets code to 2. Later
    ''' retries only log.
    ''' </summary>
    Dim First_Start As Boolean '第一次开始工作标志
    Dim logger As IEasyLogger '写日志

    Dim Test_Signal As Boolean
    Dim Card_No As String
    Dim Log_Path As String
    Private m_code As Integer

    Public Delegate Sub CodeChangedHandler(ByVal code As Integer, ByVal Card_No As String)
    ''' <summary>
    ''' Raised from whichever thread sets code: a worker completion, a timer thread or the serial
    ''' receive thread.
    ''' </summary>
    Public Event CodeChanged As CodeChangedHandler

    ''' <summary>
    ''' Parity "0", "1" and "2" map to None, Odd and Even; any other string leaves the enum default,
    ''' None. DataBits and StopBits strings are converted implicitly, so "8" gives 8 and "1" gives
    ''' StopBits.One, while a non-numeric string throws here.
    ''' </summary>
    Sub New(Name As String, Type As Integer, Port As String, BaudRate As Integer, Parity As String, DataBits As String, StopBits As String, NewLine As String, Ethernet_IP As String, Ethernet_Port As Integer, Properties As String, Test_Signal As Boolean)
        ReDim Device_Type_Name(5)
        ReDim Card_Reader_Properties_Array(5)
        ReconnectTimer = New System.Timers.Timer
        Feedback_Timeout = New System.Timers.Timer
        Card_Reader_Start_BackgroundWorker = New BackgroundWorker
        Card_Reader_Stop_BackgroundWorker = New BackgroundWorker
        Close_Signal = False
        First_Start = False
        Me.Test_Signal = False

        Device_Type_Name(0) = "Serial" '读卡器为串口通讯
        Device_Type_Name(1) = "Net" '读卡器为网口通讯
        Device_Type_Name(2) = "USB"
        Device_Type_Name(3) = "GPIB"
        Device_Type_Name(4) = ""
        Device_Type_Name(5) = ""

        Device_Name = Name
        Device_Type = Type
        Card_Reader_PortName = Port
        ' Serial speed always starts at 9600. Only Feedback_Timeout raises it to 115200, and only
        ' on the open port instance.
        Card_Reader_BaudRate = 9600
        Select Case Parity
            Case "0" : Card_Reader_Parity = System.IO.Ports.Parity.None
            Case "2" : Card_Reader_Parity = System.IO.Ports.Parity.Even
            Case "1" : Card_Reader_Parity = System.IO.Ports.Parity.Odd
        End Select
        Card_Reader_DataBits = DataBits
        Card_Reader_StopBits = StopBits
        Card_Reader_IP_Address = Ethernet_IP
        Card_Reader_Port = Ethernet_Port
        Card_Reader_Properties = Properties
        Me.Test_Signal = Test_Signal

        ' Both timers are re-armed by setting Enabled, and each handler disables its own timer
        ' first, so each arming fires once.
        ReconnectTimer.Interval = 3000
        ReconnectTimer.Enabled = False
        Feedback_Timeout.Interval = 500
        Feedback_Timeout.Enabled = False

        ' Reads the log folder from key Log in section Path of Data.ini beside the executable. A
        ' blank result falls back to the fixed folder below.
        Log_Path = INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Application.StartupPath & "\Data.ini")
        If Log_Path.Trim = "" Then
            Log_Path = "D:\Log\Card_Reader"
        End If
        ' The file prefix carries today's date, fixed until Change_Logger_Name rebuilds the
        ' logger.
        logger = EasyLoggerManager.GetLogger("Card_Reader-" + Device_Name, Date.Now.ToString("yyyy-MM-dd") + "-", Log_Path)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

    Public Sub Start_Work() '设备开始工作
        ' Clearing both flags lets a restart after Stop_Work reconnect and report code 2 again on
        ' its first failure.
        Close_Signal = False
        First_Start = False
        Try
            ' RunWorkerAsync throws InvalidOperationException while the worker is still busy, for
            ' example if a reconnect is already running. That case is only logged.
            Card_Reader_Start_BackgroundWorker.RunWorkerAsync() '配置串口写入参数时可能出现横流等情况
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try
    End Sub

    Public Sub Stop_Work() '设备停止工作
        ' Set before the stop worker runs, so a feedback or reconnect timer already in flight sees
        ' it and does not restart the start worker.
        Close_Signal = True
        First_Start = False
        ReconnectTimer.Enabled = False
        Try
            Card_Reader_Stop_BackgroundWorker.RunWorkerAsync() '配置串口写入参数时可能出现横流等情况
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the logger under the same name and folder with the current date as the file prefix.
    ''' </summary>
    Public Sub Change_Logger_Name()
        Dim Device_New_Date As System.DateTime = Date.Now
        Dim File_Prefix As String = Device_New_Date.ToString("yyyy-MM-dd") + "-"
        logger = EasyLoggerManager.GetLogger("Card_Reader-" + Device_Name, File_Prefix, Log_Path)
    End Sub

    ''' <summary>
    ''' Only type 2 sends anything. Other types return the Boolean default False. The frame is
    ''' written at whatever baud rate the port has, which is 9600 on the first send and 115200 on
    ''' the resend.
    ''' </summary>
    Private Function Set_Work_Mode() As Boolean
        Dim result As Boolean
        Select Case Device_Type
            Case 2
                Try
                    Dim Card_Reader_BteSend(7) As Byte
                    With Card_Reader_BteSend
                        .SetValue(CByte(3), 0)
                        .SetValue(CByte(8), 1)
                        .SetValue(CByte(193), 2)
                        .SetValue(CByte(32), 3)
                        .SetValue(CByte(2), 4)
                        .SetValue(CByte(0), 5)
                        .SetValue(CByte(0), 6)
                        .SetValue(CByte(23), 7)
                        Card_Reader_Serial.Write(Card_Reader_BteSend, 0, Card_Reader_BteSend.Length)
                        logger.Info("串口发送写入数据" & Card_Reader_BteSend.Length.ToString & "字节：" & BitConverter.ToString(Card_Reader_BteSend).Replace("-", " "))
                    End With
                    result = True
                Catch ex As Exception
                    ' A write failure returns False, so callers do not arm Feedback_Timeout and no
                    ' reconnect follows from this path.
                    logger.Info("串口异常-" + ex.ToString)
                    result = False
                End Try
        End Select
        Return result
    End Function


    ''' <summary>
    ''' Runs on a thread-pool thread. Result 1 means ready and 2 means the port failed to open. Type
    ''' 0 sets no Result, so the completion handler sees 0 and does nothing.
    ''' </summary>
    Private Sub Card_Reader_Start_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Card_Reader_Start_BackgroundWorker.DoWork
        Dim Condition As Integer
        Dim O_C_Condition As Boolean
        Condition = Device_Type
        Select Case Condition
            Case 0

            Case 1
                Device_Communication_Parameter = "Net"
                e.Result = 1
            Case 2
                Device_Communication_Parameter = "COM:" + Card_Reader_PortName.ToString + ",baudrate:" + Card_Reader_BaudRate.ToString + ",parity:" + Card_Reader_Parity.ToString + ",databits:" + Card_Reader_DataBits.ToString + ",stopbits:" + Card_Reader_StopBits.ToString
                O_C_Condition = Open_Serial_Port() '开始时打开串口
                If O_C_Condition = True Then
                    e.Result = 1
                    ' Subscribes the receive handler to the port instance that Open_Serial_Port
                    ' has just created.
                    AddHandler Card_Reader_Serial.DataReceived, AddressOf Card_Reader_Serial_DataReceived '开始时增加串口接收响应
                Else
                    e.Result = 2
                End If
        End Select
    End Sub

    Private Sub Card_Reader_Start_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Card_Reader_Start_BackgroundWorker.RunWorkerCompleted
        ' CInt turns an unset Result of Nothing into 0, the no-op case.
        Dim Result As Integer = CInt(e.Result)
        Dim Condition As Integer
        Dim O_C_Condition As Boolean
        Dim O_C_first_start As Boolean
        Dim O_C_Close_Signal As Boolean
        Dim Test_Signal As Boolean
        Select Case Result
            Case 0

            Case 1
                Condition = Device_Type
                Select Case Condition
                    Case 0

                    Case 1
                        ' A network device is reported as connected right away with code 1, with
                        ' no handshake.
                        code = 1
                        Test_Signal = Me.Test_Signal
                        If Test_Signal = True Then
                            logger.Info("初次开始[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯连接")
                        Else
                            logger.Info("初次开始[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯中断,启动重连机制")
                        End If
                    Case 2
                        ' For serial, success waits on the acknowledgement. DataReceived sets code
                        ' 1 and stops the timer; otherwise Feedback_Timeout handles the silence.
                        O_C_Condition = Set_Work_Mode()
                        If O_C_Condition = True Then
                            Feedback_Timeout.Enabled = True
                        End If
                End Select
            Case 2
                ' Open failure: code 2 fires once per start, then the reconnect timer retries
                ' every 3 s until Stop_Work.
                O_C_first_start = Not First_Start
                If O_C_first_start = True Then
                    code = 2
                    First_Start = True
                End If
                Test_Signal = Me.Test_Signal
                If Test_Signal = True Then
                    logger.Info("[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯连接")
                Else
                    logger.Info("[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯中断,启动重连机制")
                End If
                O_C_Close_Signal = Not Close_Signal
                If O_C_Close_Signal = True Then
                    ReconnectTimer.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the start worker. It waits 100 ms, then closes the port. Result 1 means closed or
    ''' already closed, and 2 means Close threw or no port exists.
    ''' </summary>
    Private Sub Card_Reader_Stop_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Card_Reader_Stop_BackgroundWorker.DoWork
        Dim Condition As Integer
        Dim O_C_Condition As Boolean
        System.Threading.Thread.Sleep(100)
        Condition = Device_Type
        Select Case Condition
            Case 0

            Case 1
                Device_Communication_Parameter = "Net"
                e.Result = 1
            Case 2
                Device_Communication_Parameter = "COM:" + Card_Reader_PortName.ToString + ",baudrate:" + Card_Reader_BaudRate.ToString + ",parity:" + Card_Reader_Parity.ToString + ",databits:" + Card_Reader_DataBits.ToString + ",stopbits:" + Card_Reader_StopBits.ToString
                O_C_Condition = Close_Serial_Port() '停止时关闭串口
                If O_C_Condition = True Then
                    e.Result = 1
                Else
                    e.Result = 2
                End If
        End Select
    End Sub

    Private Sub Card_Reader_Stop_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Card_Reader_Stop_BackgroundWorker.RunWorkerCompleted
        Dim Result As Integer
        Dim Test_Signal As Boolean
        Result = e.Result
        Select Case Result
            Case 0

            Case 1
                ' Both outcomes report code 3; only the log wording differs.
                code = 3
                Test_Signal = Me.Test_Signal
                If Test_Signal = True Then
                    logger.Info("关闭[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯连接")
                Else
                    logger.Info("关闭[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯中断,启动重连机制")
                End If
            Case 2
                code = 3
                Test_Signal = Me.Test_Signal
                If Test_Signal = True Then
                    logger.Info("关闭通讯异常[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯连接")
                Else
                    logger.Info("关闭通讯异常[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯中断,启动重连机制")
                End If
        End Select
    End Sub

    Private Sub ReconnectTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ReconnectTimer.Elapsed
        Dim O_C_Close_Signal As Boolean
        ' Disabled first, so one elapse triggers one restart attempt. A failed attempt re-arms the
        ' timer from the completion handler.
        ReconnectTimer.Enabled = False
        O_C_Close_Signal = Not Close_Signal
        If O_C_Close_Signal = True Then
            Try '配置串口写入参数时可能出现横流等情况
                ' Reopening builds a new SerialPort at 9600, so each reconnect repeats the 9600,
                ' then 115200, handshake.
                Card_Reader_Start_BackgroundWorker.RunWorkerAsync()
            Catch ex As Exception
                logger.Error(ex.ToString)
            End Try
        End If
    End Sub


    Private Sub Feedback_Timeout_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Feedback_Timeout.Elapsed
        Dim O_C_Set_Work_Mode As Boolean
        Dim O_C_first_start As Boolean
        Dim O_C_Test_Signal As Boolean
        Dim O_C_Close_Signal As Boolean
        Dim O_C_BaudRate As Boolean
        ' The timeline with no reply: t=0 the command is sent at 9600; t≈500 ms the rate switches
        ' to 115200 and the command is resent; t≈1000 ms the code below reports failure and arms a
        ' reconnect.
        Feedback_Timeout.Enabled = False
        ' Setting BaudRate on an open port takes effect without reopening it.
        O_C_BaudRate = Card_Reader_Serial.BaudRate = 9600
        If O_C_BaudRate = True Then
            Card_Reader_Serial.BaudRate = 115200
            O_C_Set_Work_Mode = Set_Work_Mode()
            If O_C_Set_Work_Mode = True Then
                Feedback_Timeout.Enabled = True
            End If
            Exit Sub
        End If
        ' The failure path matches the start completion's case 2: code 2 once, a log line, then a
        ' reconnect unless stopping.
        O_C_first_start = Not First_Start
        If O_C_first_start = True Then
            code = 2 '需要报警提示和处理
            First_Start = True
        End If
        O_C_Test_Signal = Test_Signal
        If O_C_Test_Signal = True Then
            logger.Info("[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯连接")
        Else
            logger.Info("[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯中断,启动重连机制")
        End If
        O_C_Close_Signal = Not Close_Signal
        If O_C_Close_Signal = True Then
            ReconnectTimer.Enabled = True
        End If
    End Sub

    Private Function Open_Serial_Port() As Boolean
        Dim result As Boolean
        ' The old instance is closed before being replaced, so two open handles never hold the
        ' same COM name.
        If Card_Reader_Serial IsNot Nothing Then
            Close_Serial_Port()
        End If
        Card_Reader_Serial = New SerialPort
        Card_Reader_Serial.PortName = Card_Reader_PortName
        Card_Reader_Serial.BaudRate = Card_Reader_BaudRate
        Card_Reader_Serial.Parity = Card_Reader_Parity
        Card_Reader_Serial.DataBits = Card_Reader_DataBits
        Card_Reader_Serial.StopBits = Card_Reader_StopBits
        Try
            If Card_Reader_Serial.IsOpen = True Then
                Card_Reader_Serial.Close()
            End If
            ' Open throws if the port name does not exist or another process holds it; that comes
            ' back as False with nothing logged.
            Card_Reader_Serial.Open()
            result = True
        Catch ex As Exception
            result = False
        End Try

        Return result
    End Function

    Private Function Close_Serial_Port() As Boolean
        Dim result As Boolean
        Try
            ' With no port yet created, IsOpen throws NullReferenceException, which is caught and
            ' returned as False.
            If Card_Reader_Serial.IsOpen = True Then
                Card_Reader_Serial.Close()
            End If
            result = True
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Runs on the serial port's event thread. The 50 ms sleep lets the rest of a frame arrive
    ''' before BytesToRead is sampled.
    ''' </summary>
    Private Sub Card_Reader_Serial_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles Card_Reader_Serial.DataReceived
        Dim i As Integer
        ' Cleared on every receive, so the acknowledgement case raises CodeChanged with an empty
        ' card number.
        Card_No = ""
        System.Threading.Thread.Sleep(50)
        Try
            i = Card_Reader_Serial.BytesToRead
            Dim Has_Bytes As Boolean
            Has_Bytes = Card_Reader_Serial.BytesToRead > 0
            If Has_Bytes = True Then
                ' For example, 11 waiting bytes give indices 0 to 10, which is the smallest frame
                ' the card branch can read.
                ReDim Card_Reader_BteAccept(i - 1)
                Card_Reader_Serial.Read(Card_Reader_BteAccept, 0, i)
                ' VB And does not short-circuit, so all seven indexes are read. A frame shorter
                ' than seven bytes throws IndexOutOfRange, which is logged, and code is not set.
                Dim condition As Boolean = Card_Reader_BteAccept(0) = 3 And Card_Reader_BteAccept(1) = 8 And Card_Reader_BteAccept(2) = &HC1 And Card_Reader_BteAccept(3) = 32 And Card_Reader_BteAccept(4) = 0 And Card_Reader_BteAccept(5) = 0 And Card_Reader_BteAccept(6) = 0
                Select Case condition
                    Case True
                        Feedback_Timeout.Enabled = False
                        code = 1
                        If Test_Signal = True Then
                            logger.Info("初次开始[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯连接")
                        Else
                            logger.Info("初次开始[" + Device_Type_Name(Device_Type) + "]设备通讯，通讯参数-" + Device_Communication_Parameter + "通讯中断,启动重连机制")
                        End If
                    Case False
                        ' Each of bytes 7 to 10 becomes decimal text, padded to at least two
                        ' digits. For example, 12, 5, 200 and 7 give "12"+"05"+"200"+"07" =
                        ' "120520007", so the length varies from 8 to 12 characters.
                        Card_No = Format(Card_Reader_BteAccept(7), "00") + Format(Card_Reader_BteAccept(8), "00") + Format(Card_Reader_BteAccept(9), "00") + Format(Card_Reader_BteAccept(10), "00")
                        ' Drops anything that arrived after the read, so stray bytes are not taken
                        ' as the start of the next frame.
                        Card_Reader_Serial.DiscardInBuffer()
                        ' The logged length counts characters of Card_No, not bytes received.
                        logger.Info("接收长度" + Card_No.Length.ToString + "字节：" + Card_No)
                        ' Set after Card_No, so the event carries this frame's number.
                        code = 10
                End Select
            End If
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Every set raises CodeChanged, even when the value is unchanged. The event passes whatever
    ''' Card_No last held, so codes set from timers or workers carry the most recent card number or
    ''' an empty string.
    ''' </summary>
    Public Property code() As Integer
        Get
            Return m_code
        End Get

        Set(ByVal value As Integer)
            m_code = value
            RaiseEvent CodeChanged(value, Card_No)
        End Set
    End Property

End Class
