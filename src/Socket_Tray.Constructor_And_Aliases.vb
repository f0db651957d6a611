Imports System.IO.Ports
Imports TELVIRIX_Logger

Partial Public Class Socket_Tray

#Region "建構"
    ''' <summary>
    ''' 建立Socket_Tray(名稱, 類型, 屬性"PortName[,BaudRate,Parity,DataBits,StopBits]", 序號, 測試)
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal Type As Integer, ByVal Properties As String, ByVal Index As Integer, ByVal Test As Boolean)
        ' Each instance starts with Close_Signal and First_Start false, both socket numbers at 0
        ' and LastSendTime at DateTime.MinValue, so the last send always reads as far in the past.
        Device_Name = Name
        Device_Type = Type
        ' A Nothing argument becomes "", so the Split below always returns at least one element
        ' and Serial_Values(0) can always be read.
        Me.Properties = If(Properties, "")
        Device_Index = Index
        Test_Signal = Test
        Close_Signal = False
        First_Start = False
        Socket_Output_No = 0
        Socket_Output_Last_No = 0
        LastSendTime = DateTime.MinValue

        ' For example, "COM3,19200,Even" gives port COM3, 19200 baud and Even parity, while data
        ' bits 8 and stop bits One keep their defaults.
        Dim Serial_Values As String() = Me.Properties.Split(","c)
        Socket_Tray_Serial_Port_Name = Serial_Values(0).Trim
        Socket_Tray_Serial_Port_BaudRate = 9600
        Socket_Tray_Serial_Port_Parity = Parity.None
        Socket_Tray_Serial_Port_DataBits = 8
        Socket_Tray_Serial_Port_StopBits = StopBits.One
        ' Values are parsed in order in one Try, and Enum.Parse ignores case. The first bad value
        ' stops the rest, which keep their defaults, while earlier values stay set. For example,
        ' "COM3,abc,Even" leaves 9600 baud and Parity.None.
        Try
            If Serial_Values.Length > 1 Then Socket_Tray_Serial_Port_BaudRate = CInt(Serial_Values(1))
            If Serial_Values.Length > 2 Then Socket_Tray_Serial_Port_Parity = CType([Enum].Parse(GetType(Parity), Serial_Values(2).Trim, True), Parity)
            If Serial_Values.Length > 3 Then Socket_Tray_Serial_Port_DataBits = CInt(Serial_Values(3))
            If Serial_Values.Length > 4 Then Socket_Tray_Serial_Port_StopBits = CType([Enum].Parse(GetType(StopBits), Serial_Values(4).Trim, True), StopBits)
        Catch ex As Exception
        End Try

        Socket_Tray_Connect_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        ' All three timers are created disabled, with intervals of 3000, 1000 and 1000 ms.
        ReconnectTimer = New System.Timers.Timer(3000)
        ReconnectTimer.Enabled = False
        Exit_Timer = New System.Timers.Timer(1000)
        Exit_Timer.Enabled = False
        AskTimer = New System.Timers.Timer(1000)
        AskTimer.Enabled = False

        Log_Path = INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Application.StartupPath & "\Data.ini")
        ' A blank or whitespace-only configured path falls back to the relative path "Log", and
        ' Data_Path takes the same value.
        If Log_Path.Trim = "" Then
            Log_Path = "Log"
        End If
        Data_Path = Log_Path
        Change_Logger_Name()
    End Sub
#End Region

#Region "呼叫端使用的名稱"
    ''' <summary>
    ''' 開始工作(Start_Work)
    ''' </summary>
    Public Sub Initialize()
        ' Initialize only forwards to Start_Work.
        Start_Work()
    End Sub

    ''' <summary>
    ''' 目前確認的Socket號碼; 設定時送出選擇該Socket的命令
    ''' </summary>
    Public Property Input_No As Integer
        Get
            ' The getter returns Socket_Output_No, not the value last set, so what it reads
            ' depends on how Socket_Tray_Set_Output and other code update that field.
            Return Socket_Output_No
        End Get
        Set(ByVal value As Integer)
            Socket_Tray_Set_Output(value)
        End Set
    End Property
#End Region

End Class
