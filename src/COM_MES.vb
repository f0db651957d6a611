' Wraps one serial port for a named device. The constructor stores the port settings and a logger
' named by date, and Open_Port builds and opens a fresh SerialPort from those settings. Send_Data
' writes UTF-8 text, and the DataReceived handler reads incoming data and publishes it by setting
' code. Setting code raises CodeChanged with the device name and the last received bytes, so
' callers subscribe to that event instead of polling. Open_Port must run before Send_Data or any
' receive, because the port object only exists after it.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms

Public Class COM_MES
    Implements IDisposable
    ''' <summary>
    ''' Declared WithEvents so that each time Open_Port assigns a new SerialPort here, the
    ''' DataReceived handler is detached from the old instance and attached to the new one.
    ''' </summary>
    Friend WithEvents COM_MES_SerialPort As SerialPort
    Public HexSendFlag As Boolean
    Public HexRecieveFlag As Boolean
    Public AutoClearFlag As Boolean
    Private OutputBytes As Byte()
    Private PortName As String '備存COMPort的參數，之後讀取時要使用
    Private BaudRate As Integer
    Private Parity As Parity '奇偶校驗
    Private DataBits As Integer
    Private StopBits As StopBits '停止位
    Private Device_Name As String
    Private NewLine As String
    ''' <summary>
    ''' 0 reads raw bytes, and any other value reads one line up to the port's NewLine terminator.
    ''' Open_Port sets it from the first field of the NewLine setting.
    ''' </summary>
    Private Read_Type As Integer
    Private PortStatus As String
    Private sw As StreamWriter
    Public Receive_String As String
    'logger--start
    Dim logger As TELVIRIX_Logger.IEasyLogger
    Dim First_Logger_Name As String
    Dim Log_Path As String
    'logger--end
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
    Public Sub New(ByVal PortName As String, ByVal BaudRate As Integer, ByVal Parity As String, ByVal DataBits As String, ByVal StopBits As String, ByVal NewLine As String, ByVal Device_Name As String)
        Dim l_strStations As String
        Dim time As DateTime
        HexSendFlag = False
        HexRecieveFlag = False
        AutoClearFlag = False
        ReDim OutputBytes(50)
        Read_Type = 0 '字串接收為預設值
        Receive_String = ""
        Me.Device_Name = Device_Name
        Me.PortName = PortName
        Me.BaudRate = BaudRate
        ' Only these three names are mapped. Any other string leaves Parity at its default,
        ' Parity.None, the same as "Leuze".
        Select Case Parity
            Case "Leuze"
                Me.Parity = System.IO.Ports.Parity.None
            Case "A2"
                Me.Parity = System.IO.Ports.Parity.Even 'Even:偶校驗
            Case "47L9"
                Me.Parity = System.IO.Ports.Parity.Odd '奇校驗
        End Select
        ' DataBits and StopBits arrive as strings and are converted implicitly. For StopBits the
        ' text is read as the enum's number, so "1" gives StopBits.One.
        Me.DataBits = DataBits
        Me.StopBits = StopBits
        Me.NewLine = NewLine
        Log_Path = INI.GetStrFromINI("PATH", "LogPath", "LOG", Application.StartupPath & "\Preferences.ini")
        If Trim(Log_Path) = "" Then Log_Path = "LOG" '某些重開機會讀不到檔?
        time = DateTime.Now
        ' The logger is keyed by this yyyyMMdd stamp. Each port method and the receive handler
        ' compare the current stamp with First_Logger_Name and fetch a new logger when the day has
        ' changed.
        l_strStations = time.ToString("yyyyMMdd") '"yyyy / MM / dd HH:mm:ss"
        First_Logger_Name = l_strStations
        logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("IO", First_Logger_Name, Log_Path)
    End Sub

    Public Function Open_Port() As Boolean
        Dim time As DateTime
        Dim l_strLogin_Date As String
        Dim Parameters As String() '參數設定陣列
        time = DateTime.Now
        l_strLogin_Date = time.ToString("yyyyMMdd") '"yyyy / MM / dd HH:mm:ss"
        'add for logger
        If l_strLogin_Date <> First_Logger_Name Then
            First_Logger_Name = l_strLogin_Date
            'logger--start
            logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("IO", First_Logger_Name, Log_Path)
            'logger--end
        End If
        If COM_MES_SerialPort IsNot Nothing AndAlso COM_MES_SerialPort.IsOpen Then
            COM_MES_SerialPort.Close()
        End If
        COM_MES_SerialPort = New SerialPort
        COM_MES_SerialPort.PortName = Me.PortName
        COM_MES_SerialPort.BaudRate = Me.BaudRate
        COM_MES_SerialPort.Parity = Me.Parity
        COM_MES_SerialPort.DataBits = Me.DataBits
        COM_MES_SerialPort.StopBits = Me.StopBits

        ' The setting has the form "type,terminator": for "1,#", Read_Type becomes 1 and the
        ' port's NewLine becomes "#". Because of the split, the terminator cannot contain a comma.
        ' A type outside 0 to 4 leaves the SerialPort's NewLine at its default line feed.
        Parameters = Me.NewLine.Split(","c) '參數設定陣列
        Read_Type = Parameters(0)
        Select Case Read_Type
            Case 0 'DATA
                COM_MES_SerialPort.NewLine = Parameters(1)
            Case 1 'RS
                COM_MES_SerialPort.NewLine = Parameters(1)
            Case 2 'BTN
                COM_MES_SerialPort.NewLine = Parameters(1)
            Case 3 'TELVIRIX+RS
                COM_MES_SerialPort.NewLine = Parameters(1)
            Case 4 'RUN+CHANGELOT
                COM_MES_SerialPort.NewLine = Parameters(1)
        End Select

        'Try open--start
        Try
            If COM_MES_SerialPort.IsOpen Then
                COM_MES_SerialPort.Close()
            End If
            ' Open failures, such as a missing or busy port, are caught and logged, and they are
            ' reported only through the False result.
            COM_MES_SerialPort.Open()
            logger.Info("PortName open:" + Me.PortName) 'add for logger
            Open_Port = True
        Catch exp As Exception
            logger.Info("PortName open:" + Me.PortName + "failure:" + exp.ToString())
            Open_Port = False
        End Try
        '--end
    End Function
    ''' <summary>
    ''' Returns True even when the port was already closed, since it only calls Close when IsOpen.
    ''' If Open_Port never ran, the field is Nothing and the caught exception gives False.
    ''' </summary>
    Public Function Close_Port() As Boolean
        Dim time As DateTime
        Dim l_strStations As String
        time = DateTime.Now
        l_strStations = time.ToString("yyyyMMdd") '"yyyy / MM / dd HH:mm:ss"
        'add for logger
        If First_Logger_Name <> l_strStations Then
            First_Logger_Name = l_strStations
            logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("IO", First_Logger_Name, Log_Path)
        End If
        Try
            If COM_MES_SerialPort.IsOpen = True Then
                COM_MES_SerialPort.Close()
            End If
            logger.Info("Close " + Me.PortName + " close port")
            Close_Port = True
        Catch ex As Exception
            logger.Info("Close " + Me.PortName + " close port error = " + ex.ToString)
            Close_Port = False
        End Try
    End Function
    Public Function Send_Data(ByVal Send_String As String) As Boolean

        Dim time As DateTime
        Dim l_strStations As String
        time = DateTime.Now
        l_strStations = time.ToString("yyyyMMdd") '"yyyy / MM / dd HH:mm:ss"
        'add for logger
        If First_Logger_Name <> l_strStations Then
            First_Logger_Name = l_strStations
            logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("IO", First_Logger_Name, Log_Path)
        End If
        Try
            ' The text is sent as UTF-8 bytes with no NewLine appended, so callers must include
            ' any terminator the device expects. If the port was never opened, the field is
            ' Nothing and the resulting exception is caught, giving False.
            Dim outBuff As Byte() = System.Text.Encoding.UTF8.GetBytes(Send_String)
            COM_MES_SerialPort.Write(outBuff, 0, outBuff.Length)
            logger.Info("Send_String=" + Send_String) '要優化的可以={x00}x02...等

            Send_Data = True
        Catch ex As Exception
            logger.Info("Send_String error" + ex.ToString) '要優化的可以={x00}x02...等
            Send_Data = False
        End Try
    End Function
    Private Sub COM_MES_SerialPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles COM_MES_SerialPort.DataReceived
        Dim Byte_Count As Integer
        Dim time As DateTime
        Dim l_bolLoaded As Boolean
        Dim l_strStations As String
        ' Waits 50 ms so the rest of a message can arrive before BytesToRead is sampled. This runs
        ' on the SerialPort's event thread, not the UI thread.
        Thread.Sleep(50)
        Try
            Byte_Count = COM_MES_SerialPort.BytesToRead
            l_bolLoaded = (COM_MES_SerialPort.BytesToRead > 0)
            If l_bolLoaded = True Then
                ' The array is sized to exactly Byte_Count bytes so the event carries only what this
                ' read took.
                ReDim OutputBytes(Byte_Count - 1)
                ' In raw mode exactly the bytes counted above are requested. In line mode ReadLine
                ' waits for the terminator and the array is rebuilt from the line, so its length
                ' may differ from Byte_Count.
                If Read_Type = 0 Then
                    COM_MES_SerialPort.Read(OutputBytes, 0, Byte_Count)
                Else
                    Receive_String = COM_MES_SerialPort.ReadLine()
                    OutputBytes = System.Text.Encoding.UTF8.GetBytes(Receive_String)
                End If
                ' Bytes left after the read, such as a second line or anything that came after
                ' Byte_Count was taken, are dropped, so each event reports one read.
                COM_MES_SerialPort.DiscardInBuffer()
                time = DateTime.Now
                l_strStations = time.ToString("yyyyMMdd")
                'add for logger
                If First_Logger_Name <> l_strStations Then
                    First_Logger_Name = l_strStations
                    logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("IO", First_Logger_Name, Log_Path)
                End If
                logger.Info("Send_String_Inbuffer=" + System.Text.Encoding.UTF8.GetString(OutputBytes)) '要優化的可以={x00}x02...等
                ' Success is signalled as 1 and any exception as 2. Assigning code raises
                ' CodeChanged every time, even when the value is unchanged, and does so from this
                ' background thread, so handlers that touch forms must marshal to the UI thread.
                code = 1
            End If
        Catch exp As Exception
            code = 2
        End Try
    End Sub
    Public Delegate Sub CodeChangedHandler(ByVal code As Integer, ByVal Device_Name As String, ByVal OutputBytes As Byte())
    Public Event CodeChanged As CodeChangedHandler
    Private m_code As Integer
    ''' <summary>
    ''' Because ReDim allocates a new array on each receive, an array already handed to a
    ''' CodeChanged handler is not overwritten by later reads. When code is set to 2, OutputBytes
    ''' holds whatever was last assigned, which may be an earlier message or a freshly sized,
    ''' unfilled array.
    ''' </summary>
    Public Property code As Integer
        Get
            Return m_code
        End Get
        Set(value As Integer)
            m_code = value
            RaiseEvent CodeChanged(value, Me.Device_Name, Me.OutputBytes)
        End Set
    End Property
End Class
