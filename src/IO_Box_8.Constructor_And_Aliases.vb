Imports System.ComponentModel
Imports System.Threading

Partial Public Class IO_Box_8

#Region "類型列表"
    ''' <summary>
    ''' IO_Box類型列表(用作預設的Input_Delay)
    ''' </summary>
    Public Enum IO_Box_8_Type_List_CONST
        ''' <summary>
        ''' Default_EtherCAT is the only member, with value 0.
        ''' </summary>
        Default_EtherCAT = 0
    End Enum
#End Region

#Region "建構"
    ''' <summary>
    ''' Every field gets a fresh value here, so the object starts with all signals False and all
    ''' timers stopped. Input_Delay must parse as an integer: CInt on a non-numeric string throws
    ''' InvalidCastException before Reversal is stored.
    ''' </summary>
    Public Sub New(ByVal Input_Delay As String, ByVal Reversal As Integer)
        IO_Box_Int = 0
        IO_Box_Connect_BackgroundWorker = New Device_BackgroundWorker
        IO_Box_Stop_Connect_BackgroundWorker = New BackgroundWorker
        IO_Box_Result_Receive_BackgroundWorker = New BackgroundWorker
        IO_Box_Read_Data_BackgroundWorker = New BackgroundWorker
        IO_Box_Reconnect_BackgroundWorker = New BackgroundWorker
        ReconnectTimer = New System.Timers.Timer
        Keep_Alive_Timer = New System.Timers.Timer
        OverTimer = New System.Timers.Timer
        Input_Delay_Timer = New System.Timers.Timer
        mut = New Mutex
        IO_Box_LinkStatus = 0
        ' New Integer(15) gives indices 0 to 15, which is sixteen channels for each array.
        Input = New Integer(15) {}
        Output = New Integer(15) {}
        Send_Signal = False
        First_Run_Signal = False
        Close_Signal = False
        OK_Signal = False
        NG_Signal = False
        Ready_Signal = False
        First_Run = False
        Me.Output_Delay = 0
        ' Only the intervals are set here. Each timer stays disabled until other code enables it.
        ReconnectTimer.Interval = 3000
        ReconnectTimer.Enabled = False
        Keep_Alive_Timer.Interval = 3000
        Keep_Alive_Timer.Enabled = False
        OverTimer.Interval = 10000
        OverTimer.Enabled = False
        ' The string is stored as passed, even when the timer falls back to 1 ms below.
        Me.Input_Delay = Input_Delay
        ' System.Timers.Timer rejects an interval of zero or less. So "250" gives 250 ms, while
        ' "0" or "-5" gives 1 ms.
        If CInt(Input_Delay) > 0 Then
            Input_Delay_Timer.Interval = CInt(Input_Delay)
        Else
            Input_Delay_Timer.Interval = 1
        End If
        Input_Delay_Timer.Enabled = False
        Me.Reversal = Reversal
    End Sub
#End Region

#Region "呼叫端使用的名稱"
    ''' <summary>
    ''' 設定單一輸出(IO_Box_Set_Single_Output)
    ''' </summary>
    Public Sub Set_IO_Box_Output(ByVal No As Integer, ByVal On_Signal As Integer)
        IO_Box_Set_Single_Output(No, On_Signal)
    End Sub

    ''' <summary>
    ''' 設定全部輸出(IO_Box_Set_All_Output)
    ''' </summary>
    Public Sub Set_IO_Box_All_Output(ByVal On_Signal As Integer)
        IO_Box_Set_All_Output(On_Signal)
    End Sub

    ''' <summary>
    ''' 依陣列設定全部輸出(IO_Box_Set_Output)
    ''' </summary>
    Public Function IO_Box_Set_All_Output_Value(ByVal Output() As Byte) As Boolean
        ' The Boolean from IO_Box_Set_Output is returned unchanged.
        Return IO_Box_Set_Output(Output)
    End Function

    ''' <summary>
    ''' 連線IO_Box(Start_Work)
    ''' </summary>
    Public Sub Connect_IO_Box(ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        Start_Work(IP_Address, Port, Device_ID)
    End Sub

    ''' <summary>
    ''' 加入狀態改變事件的處理常式
    ''' </summary>
    Public Sub AddNewCodeChangeCatchedEvent(ByVal Handler As CodeChangedHandler)
        ' Adding the same handler twice makes it run twice each time CodeChanged is raised.
        AddHandler CodeChanged, Handler
    End Sub
#End Region

End Class
