' Holds the connection settings, transport objects and runtime state for a module that works with
' four numbered sensors. Several transports sit side by side: a TCP path with one endpoint and
' socket per sensor port, four serial ports under V3, four Modbus RTU clients under V4, and one
' Modbus RTU client with four cycle timers under V5. Background workers and timers cover
' connecting, reconnecting, stopping, timeouts and exit, and per-sensor receive buffers and
' integer values hold runtime data.
Imports Sygole.HFReader
Partial Public Class Position_Module
    Implements IDisposable
#Region "変数・定数定義"
#Region "公共変数定義"
    '需要訂的變數
    '******************************************************************************************
    'Setup參數
    Private Position_Module_Type As Integer
    ''' <summary>
    ''' Address and port are kept here as strings, while the typed forms sit in
    ''' Position_Module_IP_Connect as an IPAddress and in Position_Module_Sensor_Port_Connect as
    ''' integers.
    ''' </summary>
    Private Position_Module_IP_Address As String
    Private Position_Module_Port As String
    Private Position_Module_Index As Integer
    '******************************************************************************************
    'V3變數
#Region "設定param"
    ''' <summary>
    ''' IP的格式化IP
    ''' </summary>
    Private Position_Module_IP_Connect As System.Net.IPAddress
    ''' <summary>
    ''' PositionModule連接的SENSOR_PORT
    ''' </summary>
    Private Position_Module_Sensor_Port_Connect() As Integer
    ''' <summary>
    ''' PositionModule的SENSOR_PORT的格式化終端點
    ''' </summary>
    Private Position_Module_Sensor_Connect() As System.Net.IPEndPoint
    ''' <summary>
    ''' 連接PositionModule的的Port的socket載體
    ''' </summary>
    Private Position_Module_Sensor_Socket() As System.Net.Sockets.Socket
#End Region
#Region "串口定義"
#Region "串口List"
    ''' <summary>
    ''' 序列連接埠的名稱。
    ''' </summary>
    Friend WithEvents Position_Module_Serial_Port_Communication_V3_1 As IO.Ports.SerialPort
    ''' <summary>
    ''' Declared WithEvents, so a method with a Handles clause on one of these ports follows
    ''' whichever SerialPort the field currently holds, and reassigning the field moves the handler
    ''' to the new object.
    ''' </summary>
    Friend WithEvents Position_Module_Serial_Port_Communication_V3_2 As IO.Ports.SerialPort
    Friend WithEvents Position_Module_Serial_Port_Communication_V3_3 As IO.Ports.SerialPort
    Friend WithEvents Position_Module_Serial_Port_Communication_V3_4 As IO.Ports.SerialPort
    ''' <summary>
    ''' These setting arrays have no bounds in their declaration, so each is Nothing until assigned,
    ''' and indexing one before then throws NullReferenceException.
    ''' </summary>
    Private Position_Module_Serial_Port_Name_V3() As String
    Private Position_Module_Serial_Port_BaudRate_V3() As Integer
    Private Position_Module_Serial_Port_Parity_V3() As IO.Ports.Parity
    Private Position_Module_Serial_Port_DataBits_V3() As Integer
    Private Position_Module_Serial_Port_StopBits_V3() As IO.Ports.StopBits
#End Region
#End Region
    'V4變數
    Private Position_Module_Serial_Port_Communication_V4_1 As HslCommunication.ModBus.ModbusRtu
    Private Position_Module_Serial_Port_Communication_V4_2 As HslCommunication.ModBus.ModbusRtu
    Private Position_Module_Serial_Port_Communication_V4_3 As HslCommunication.ModBus.ModbusRtu
    Private Position_Module_Serial_Port_Communication_V4_4 As HslCommunication.ModBus.ModbusRtu
    Private Position_Module_Serial_Port_Name_V4() As String
    Private Position_Module_Serial_Port_BaudRate_V4() As Integer
    Private Position_Module_Serial_Port_Parity_V4() As IO.Ports.Parity
    Private Position_Module_Serial_Port_DataBits_V4() As Integer
    Private Position_Module_Serial_Port_StopBits_V4() As IO.Ports.StopBits
    'V4變數
    'V5變數
    Friend WithEvents Cycle_Read_1 As System.Timers.Timer
    Friend WithEvents Cycle_Read_2 As System.Timers.Timer
    Friend WithEvents Cycle_Read_3 As System.Timers.Timer
    Friend WithEvents Cycle_Read_4 As System.Timers.Timer
    ''' <summary>
    ''' V5 keeps a single Modbus RTU client with scalar settings, whereas V3 and V4 keep one object
    ''' and one settings slot per port.
    ''' </summary>
    Private Position_Module_Serial_Port_Communication_V5 As HslCommunication.ModBus.ModbusRtu
    Private Position_Module_Serial_Port_Name_V5 As String
    Private Position_Module_Serial_Port_BaudRate_V5 As Integer
    Private Position_Module_Serial_Port_Parity_V5 As IO.Ports.Parity
    Private Position_Module_Serial_Port_DataBits_V5 As Integer
    Private Position_Module_Serial_Port_StopBits_V5 As IO.Ports.StopBits
    'V5變數
    Friend WithEvents Cycle_Read As System.Timers.Timer

    '******************************************************************************************
    Friend WithEvents Position_Module_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker '連接用背景執行
    Friend WithEvents Position_Module_Reconnect_BackgroundWorker As System.ComponentModel.BackgroundWorker '重新連接用背景執行
    Friend WithEvents Position_Module_Stop_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker '停止連接用背景執行
    Friend WithEvents ReconnectTimer As System.Timers.Timer '重新連接計時器
    Friend WithEvents Over1_Timer As System.Timers.Timer '逾時計時器
    Friend WithEvents Over2_Timer As System.Timers.Timer '逾時計時器
    Friend WithEvents Over3_Timer As System.Timers.Timer '逾時計時器
    Friend WithEvents Over4_Timer As System.Timers.Timer '逾時計時器
    Friend WithEvents Exit_Timer As System.Timers.Timer '退出計時器

    ''' <summary>
    ''' Unsized like the setting arrays, each receive buffer is Nothing until it is allocated.
    ''' </summary>
    Private Position_Module_Sensor1_BteAccept() As Byte '接收緩衝區間
    Private Position_Module_Sensor2_BteAccept() As Byte '接收緩衝區間
    Private Position_Module_Sensor3_BteAccept() As Byte '接收緩衝區間
    Private Position_Module_Sensor4_BteAccept() As Byte '接收緩衝區間
    Public Output_Value() As Integer
    Private First_Start As Boolean
    Private Select_Pset_ID As Integer
    Private Close_Signal As Boolean

    ''' <summary>
    ''' Public plain Integers, so any value can be written from outside the class.
    ''' </summary>
    Public Run_Mode As Integer
    Public Zero_Mode As Integer
    ''' <summary>
    ''' Each sensor from 1 to 4 has the same four integers (value, upper, lower, zero), and the
    ''' declaration itself enforces no range or ordering between them.
    ''' </summary>
    Private Sensor1_Value As Integer
    Private Sensor1_Upper_Value As Integer
    Private Sensor1_Lower_Value As Integer
    Private Sensor1_Zero_Value As Integer
    Private Sensor2_Value As Integer
    Private Sensor2_Upper_Value As Integer
    Private Sensor2_Lower_Value As Integer
    Private Sensor2_Zero_Value As Integer
    Private Sensor3_Value As Integer
    Private Sensor3_Upper_Value As Integer
    Private Sensor3_Lower_Value As Integer
    Private Sensor3_Zero_Value As Integer
    Private Sensor4_Value As Integer
    Private Sensor4_Upper_Value As Integer
    Private Sensor4_Lower_Value As Integer
    Private Sensor4_Zero_Value As Integer
    Public In_Position As Boolean
    Private First_Receive_Signal As Boolean
    Public Position_Used As Boolean
    Private Sensor_Count As Integer

    Private Position_Module_Receive_Thread() As Threading.Thread '監聽緩衝區程序
    ''' <summary>
    ''' Shared, so one set of these four events exists for the whole class, and every
    ''' Position_Module instance signals and waits on the same objects.
    ''' </summary>
    Private Shared Position_Module_Sensor1_receiveDone As Threading.ManualResetEvent
    Private Shared Position_Module_Sensor2_receiveDone As Threading.ManualResetEvent
    Private Shared Position_Module_Sensor3_receiveDone As Threading.ManualResetEvent
    Private Shared Position_Module_Sensor4_receiveDone As Threading.ManualResetEvent

    Private Sensor1_Current_Value As Integer
    Private Sensor2_Current_Value As Integer
    Private Sensor3_Current_Value As Integer
    Private Sensor4_Current_Value As Integer

    Friend WithEvents Position_Module_Serial_Port_Communication As IO.Ports.SerialPort
    Private Position_Module_Serial_Port_Name As String
    Private Position_Module_Serial_Port_BaudRate As Integer
    Private Position_Module_Serial_Port_Parity As IO.Ports.Parity
    Private Position_Module_Serial_Port_DataBits As Integer
    Private Position_Module_Serial_Port_StopBits As IO.Ports.StopBits

    Friend WithEvents Keep_Alive_Timer As System.Timers.Timer '連線保持計時器
    Friend WithEvents Over_Timer As System.Timers.Timer '逾時計時器
    Private Position_Module_BteAccept() As Byte '接收緩衝區間

    Private Keep_Alive_Bytes() As Byte
    Private m_code As Integer

    ''' <summary>
    ''' Subscribers attach with AddHandler or a Handles clause, and their handler must match the
    ''' signature of CodeChangedHandler.
    ''' </summary>
    Public Event CodeChanged As CodeChangedHandler
#End Region

#End Region
End Class
