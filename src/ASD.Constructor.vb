' Builds a device object that talks to one of three kinds of equipment: a Melsec FX serial PLC
' (Device_Type 0 or 1), a Modbus RTU serial link (3) or an IO_Box_8 over Ethernet (4). The
' constructor creates the background workers and timers and reads the data and log folders from an
' INI file, with fallbacks. It then fills the transport fields chosen by Device_Type from the
' first comma-separated item of Properties and opens a per-device logger. Outside test mode it
' also registers a dated bolt table in the database. The workers and timers are only created here,
' and both timers start disabled.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Security.Permissions
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json
Imports Vision_Inspection

Partial Public Class ASD
    Implements IDisposable
#Region "定义设备属性"
    ''' <summary>
    ''' Device_Type selects which transport block below gets filled: 0 or 1 for the Melsec fields, 3
    ''' for Modbus RTU, 4 for Ethernet.
    ''' </summary>
    Private Device_Name As String
    Private Device_Type As Integer
    Private Properties As String
    Private Device_Index As Integer
#End Region

#Region "定义三种设备通信参数变量"
    ''' <summary>
    ''' The constructor fills these serial settings as text; the _Connect fields below hold the same
    ''' settings as typed Integer, Parity and StopBits values.
    ''' </summary>
    Private ASD_PLC As HslCommunication.Profinet.Melsec.MelsecFxSerial
    Private ASD_PLC_PortName As String
    Private ASD_PLC_BaudRate As String
    Private ASD_PLC_Parity As String
    Private ASD_PLC_DataBits As String
    Private ASD_PLC_StopBits As String

    Private ASD_PLC_PortName_Connect As String
    Private ASD_PLC_BaudRate_Connect As Integer
    Private ASD_PLC_Parity_Connect As Parity
    Private ASD_PLC_DataBits_Connect As Integer
    Private ASD_PLC_StopBits_Connect As StopBits


    Private ASD_485 As HslCommunication.ModBus.ModbusRtu
    Private ASD_485_PortName As String
    Private ASD_485_BaudRate As String
    Private ASD_485_Parity As String
    Private ASD_485_DataBits As String
    Private ASD_485_StopBits As String

    Private ASD_485_PortName_Connect As String
    Private ASD_485_BaudRate_Connect As Integer
    Private ASD_485_Parity_Connect As Parity
    Private ASD_485_DataBits_Connect As Integer
    Private ASD_485_StopBits_Connect As StopBits


    Private ASD_Ethernet As IO_Box_8
    Private ASD_Ethernet_IPAddress As String
    Private ASD_Ethernet_Port As Integer
    Private ASD_Ethernet_Connect_Status As Boolean

    ''' <summary>
    ''' Declared WithEvents so that handlers bound with Handles clauses attach to the instances the
    ''' constructor assigns.
    ''' </summary>
    Friend WithEvents Start_Connect_BackgroundWorker As BackgroundWorker
    Friend WithEvents Stop_Connect_BackgroundWorker As BackgroundWorker
    Friend WithEvents Send_Bolt_BackgroundWorker As BackgroundWorker
    Friend WithEvents Read_NG_Bolt_BackgroundWorker As BackgroundWorker

#End Region
    ''' <summary>
    ''' Both timers are created disabled, with Timeout_Timer at 5000 ms and ReconnectTimer at 8000
    ''' ms. They raise Elapsed only after they are enabled.
    ''' </summary>
    Friend WithEvents ReconnectTimer As System.Timers.Timer
    Friend WithEvents Timeout_Timer As System.Timers.Timer

    Dim logger As IEasyLogger

    Private Close_Signal As Boolean
    Private First_Start As Boolean
    Private Test_Signal As Boolean
    Private Timeout_Value As Integer

    ''' <summary>
    ''' Starts at -1, which is outside every Device_Type value the constructor handles.
    ''' </summary>
    Private Real_Device_Type As Integer
    Private Data_Path As String
    Private Log_Path As String

    ''' <summary>
    ''' Resized in the constructor to four elements, indices 0 to 3.
    ''' </summary>
    Public Bolt_Data() As Integer
    Private Last_Channel_ID As Integer

#Region "定义通过内部状态机的外部状态通知事件"
    Public Event CodeChanged As CodeChangedHandler
    Private m_code As Integer
#End Region


    ''' <summary>
    ''' 实例化一个设备
    ''' </summary>
    Public Sub New(ByVal Device_Name As String, ByVal Device_Type As Integer, ByVal Properties As String, ByVal Device_Index As Integer, ByVal Test_Signal As Boolean)
        ' These fields are cleared first and then overwritten from the parameters below. The
        ' parameter names shadow the fields, so Me. is needed to reach the fields.
        Me.Device_Name = ""
        Me.Properties = ""
        Me.ASD_PLC_PortName_Connect = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(688900)
        Me.ASD_485_PortName_Connect = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(688900)

        Me.Start_Connect_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        Me.Stop_Connect_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        Me.Send_Bolt_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        Me.Read_NG_Bolt_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        Me.ReconnectTimer = New System.Timers.Timer
        Me.Timeout_Timer = New System.Timers.Timer

        Me.Close_Signal = False
        Me.First_Start = False
        Me.Test_Signal = False
        Real_Device_Type = -1
        Data_Path = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(121128)

        ReDim Bolt_Data(3)
        Last_Channel_ID = 0

        Me.Device_Name = Device_Name
        Me.Device_Type = Device_Type
        Me.Properties = Properties
        Me.Device_Index = Device_Index

        ' The third argument is the same value as the default set above, and the blank check below
        ' falls back to it too, so a missing or whitespace-only entry yields the same folder.
        Data_Path = INI.GetStrFromINI(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(18780), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(254748), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(121128), AppDir & dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(18882))
        If Data_Path.Trim() = "" Then
            Data_Path = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(121128)
        End If

        Log_Path = INI.GetStrFromINI(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(18780), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(18904), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(18924), AppDir & dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(18882))
        If Log_Path.Trim() = "" Then
            Log_Path = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(18924)
        End If

        ' Only the first comma-separated item is used. An empty Properties still splits into one
        ' empty element, so index 0 exists, while Nothing throws. Type 2 or any other value fills
        ' no transport fields.
        Dim Temp_List() As String = Properties.Split(","c)
        Select Case Device_Type
            Case 0, 1
                ASD_PLC_PortName = Temp_List(0)
                ' The Melsec link is set to 7 data bits and 1 stop bit, and it shares its
                ' baud-rate string with the Modbus case.
                ASD_PLC_BaudRate = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(660414)
                ASD_PLC_Parity = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(688912)
                ASD_PLC_DataBits = "7"
                ASD_PLC_StopBits = "1"

            Case 3
                ASD_485_PortName = Temp_List(0)
                ASD_485_BaudRate = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(660414)
                ASD_485_Parity = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(18974)
                ' Modbus RTU differs from the PLC case in parity and uses 8 data bits.
                ASD_485_DataBits = "8"
                ASD_485_StopBits = "1"

            Case 4
                ASD_Ethernet_IPAddress = Temp_List(0)
                ASD_Ethernet_Port = 1030

        End Select

        Me.Test_Signal = Test_Signal
        Me.Timeout_Timer.Interval = 5000
        Me.Timeout_Timer.Enabled = False
        Me.ReconnectTimer.Interval = 8000
        Me.ReconnectTimer.Enabled = False

        ' The log file name is the construction date followed by the extension, so it is fixed
        ' when the object is built.
        Dim StartTime As DateTime = Now()
        Dim Str As String = StartTime.ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(19092)) 'yyyy-MM-dd
        Dim File_Name As String = Str & dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(688924) '.csv
        logger = GetLogger(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(688936) & Device_Name, File_Name, Log_Path)

        ' Test_Signal here is the parameter rather than the field, though both now hold the same
        ' value. In test mode no bolt table is registered.
        If Test_Signal = False Then
            StartTime = Now()
            ' The table name is the current date in the same format plus a fixed suffix, so it
            ' gives one name per day.
            Dim Bolt_Table_Name As String = StartTime.ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(19092)) & dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(254770)
            Insert_Bolt_Data_To_Database(Bolt_Table_Name, Device_Name)
        End If
    End Sub


End Class
