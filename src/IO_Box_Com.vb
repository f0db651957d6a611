' Drives an IO box over Modbus RTU on a serial port through the HslCommunication ModbusRtu client,
' reporting status through the code property. Start_Work stores the port and device ID and opens
' the port on a background worker. A failed open sets code to 1 and arms ReconnectTimer, whose
' tick reruns that worker every 3 s until the port opens (code 2) or Close_Signal is set.
' Stop_Work sets Close_Signal, then a second worker switches all sixteen outputs off and closes
' the port. Every assignment to code raises CodeChanged with the Input and Output arrays and the
' device ID.
Imports HslCommunication
Imports HslCommunication.ModBus
Imports IO = System.IO
Imports System.IO.Ports

Public Class IO_Box_Com
    Implements IDisposable

    Private IO_Box_Serial_PortName As String

    Friend WithEvents IO_Box_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Box_Stop_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Box_Result_Receive_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Box_Read_Data_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ReconnectTimer As System.Timers.Timer
    Friend WithEvents Input_Delay_Timer As System.Timers.Timer

    Private IO_Box_ModbusRtu As ModbusRtu
    Private IO_Box_Device_ID As Integer

    Private IO_Box_LinkStatus As Integer 'IO_Box通讯状态
    Private Output_Value() As String
    Private Module_Type As Integer '模组类别
    Private String_Temp() As String

    ''' <summary>
    ''' Sized in New to indices 0 to 15. CodeChanged passes these same array objects, not copies, so
    ''' handlers see any later changes to them.
    ''' </summary>
    Public Input() As Integer
    Public Output() As Integer
    Private Send_Signal As Boolean
    Private Input_Type As Integer
    Private Output_Type As Integer
    Private First_Run_Signal As Boolean
    ''' <summary>
    ''' Set by Stop_Work and Dispose. The connect worker does nothing while it is True, so a
    ''' reconnect tick that arrives after stopping cannot reopen the port.
    ''' </summary>
    Private Close_Signal As Boolean
    Private OK_Signal As Boolean
    Private NG_Signal As Boolean
    Private Ready_Signal As Boolean

    Private First_Run As Boolean
    Private Input_Delay As String
    Private Reversal As Integer
    Private Output_Delay As Integer

    Private Output_No As Integer

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Raised before anything is torn down so that a connect worker already queued finds the
        ' stop request and skips reopening.
        Close_Signal = True
        ReconnectTimer.Dispose()
        Input_Delay_Timer.Dispose()
        Try
            If IO_Box_ModbusRtu IsNot Nothing Then IO_Box_ModbusRtu.Close()
        Catch ex As Exception

        End Try
        IO_Box_Connect_BackgroundWorker.Dispose()
        IO_Box_Stop_Connect_BackgroundWorker.Dispose()
        IO_Box_Result_Receive_BackgroundWorker.Dispose()
        IO_Box_Read_Data_BackgroundWorker.Dispose()
        GC.SuppressFinalize(Me)
    End Sub

    Public Sub New(Input_Delay As String, Reversal As Integer)
        Dim Input_Delay_status As Boolean

        IO_Box_Connect_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        IO_Box_Stop_Connect_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        IO_Box_Result_Receive_BackgroundWorker = New System.ComponentModel.BackgroundWorker
        IO_Box_Read_Data_BackgroundWorker = New System.ComponentModel.BackgroundWorker

        ReconnectTimer = New Timers.Timer
        Input_Delay_Timer = New Timers.Timer

        IO_Box_LinkStatus = 0

        ReDim Input(15)
        ReDim Output(15)

        Send_Signal = False

        First_Run_Signal = False
        Close_Signal = False
        OK_Signal = False
        NG_Signal = False
        Ready_Signal = False

        First_Run = False
        Me.Reversal = 0
        Output_Delay = 0

        ReconnectTimer.Interval = 3000
        ReconnectTimer.Enabled = False

        Me.Input_Delay = Input_Delay

        ' CInt throws on non-numeric text. "200" gives a 200 ms interval, while "0" or "-5" take
        ' the Else branch.
        Input_Delay_status = CInt(Input_Delay) > 0

        If Input_Delay_status Then
            Input_Delay_Timer.Interval = CInt(Input_Delay)
            Input_Delay_Timer.Enabled = False
        Else
            ' Timers.Timer rejects an interval of zero or less, so a non-positive delay falls back
            ' to 1 ms.
            Input_Delay_Timer.Interval = 1
            Input_Delay_Timer.Enabled = False
        End If

        First_Run_Signal = False

        Me.Reversal = Reversal
    End Sub

    Public Sub Start_Work(PortName As String, Port As Integer, Device_ID As Integer)

        IO_Box_Serial_PortName = PortName

        IO_Box_Device_ID = Device_ID

        Close_Signal = False

        Try
            ' RunWorkerAsync throws while the worker is still busy; the empty Catch turns a second
            ' start during a connect into a no-op.
            IO_Box_Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub IO_Box_Connect_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles IO_Box_Connect_BackgroundWorker.DoWork

        Dim Error_Status As Boolean

        If (Not Close_Signal) Then
            Try

                If IO_Box_ModbusRtu IsNot Nothing AndAlso IO_Box_ModbusRtu.IsOpen Then IO_Box_ModbusRtu.Close()
                IO_Box_ModbusRtu = New ModbusRtu
                ' Zero-based addressing is what lets the address "000000" in the write methods
                ' name the first output.
                IO_Box_ModbusRtu.AddressStartWithZero = True
                ' The link is fixed at 9600 baud, 8 data bits, one stop bit and no parity, so the
                ' device must be configured to match.
                IO_Box_ModbusRtu.SerialPortInni(IO_Box_Serial_PortName, 9600, 8, IO.Ports.StopBits.One, IO.Ports.Parity.None)
                ' Reads and writes wait up to 1500 ms for the device's reply.
                IO_Box_ModbusRtu.ReceiveTimeOut = 1500

                Try
                    Error_Status = IO_Box_ModbusRtu.IsOpen

                    If (Error_Status) Then
                        IO_Box_ModbusRtu.Close()
                    End If

                    IO_Box_ModbusRtu.Open()

                    Error_Status = IO_Box_ModbusRtu.IsOpen

                    ' Success reports 2, and failure reports 1 and starts the 3 s retry. Because
                    ' this runs on a worker thread, CodeChanged handlers run there too.
                    If (Error_Status) Then
                        code = 2
                    Else
                        code = 1
                        ReconnectTimer.Enabled = True
                    End If

                Catch ex As Exception

                    code = 1
                    ReconnectTimer.Enabled = True
                End Try

            Catch ex As Exception
                ' Reached when creating or configuring the client throws; it takes the same retry
                ' path as a failed open.
                First_Run_Signal = False
                code = 1
                ReconnectTimer.Enabled = True
            End Try
        End If

    End Sub

    Private Sub IO_Box_Connect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IO_Box_Connect_BackgroundWorker.RunWorkerCompleted
        Try
            IO_Box_Connect_BackgroundWorker.Dispose()

        Catch ex As Exception

        End Try

    End Sub

    Public Sub Stop_Work()

        Input_Delay_Timer.Enabled = False
        ReconnectTimer.Enabled = False

        Close_Signal = True
        IO_Box_Stop_Connect_BackgroundWorker.RunWorkerAsync()

    End Sub

    Private Sub IO_Box_Stop_Connect_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles IO_Box_Stop_Connect_BackgroundWorker.DoWork

        ' Outputs are driven off while the port is still open, so the device is not left with
        ' outputs on after stopping.
        IO_Box_Set_All_Output(0)

        Try
            IO_Box_ModbusRtu.Close()
        Catch ex As Exception

        End Try

        Try
            ' The next Start_Work builds a fresh client in the connect worker.
            IO_Box_ModbusRtu = Nothing
        Catch ex As Exception

        End Try

    End Sub

    Private Sub IO_Box_Stop_Connect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IO_Box_Stop_Connect_BackgroundWorker.RunWorkerCompleted
        Try
            IO_Box_Stop_Connect_BackgroundWorker.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Precondition: a connect attempt must already have created the client, because IsOpen is read
    ''' without a null check.
    ''' </summary>
    Public Sub IO_Box_Set_All_Output(On_Signal As Int16)
        Dim i As Integer
        Dim Error_Status As Boolean
        Dim Receive_Flag As Boolean

        Dim _Result(15) As Boolean

        For i = 0 To _Result.Length - 1 Step 1

            ' The Int16 converts to Boolean as nonzero equals True, so 0 turns all 16 coils off
            ' and 1 or any other nonzero value turns them on.
            _Result(i) = On_Signal

        Next

        Error_Status = IO_Box_ModbusRtu.IsOpen

        If (Error_Status) Then
            Dim Write_Result As OperateResult
            Write_Result = IO_Box_ModbusRtu.Write("000000", _Result)

            Receive_Flag = Not Write_Result.IsSuccess

            If (Receive_Flag) Then
                ' A failed write reports 1, the same code as a failed connect. A successful write
                ' leaves code unchanged.
                code = 1
            End If

        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Writes the caller's array as coils from address 0, so its length decides how many outputs
    ''' change. It returns False if the port is closed or the write fails, and it never sets code.
    ''' </summary>
    Public Function IO_Box_Set_Output(Output() As Boolean) As Boolean
        Dim Write_Result As OperateResult
        Dim Error_Status As Boolean

        '设置Input开关量输出
        Error_Status = IO_Box_ModbusRtu.IsOpen()

        If (Error_Status = False) Then
            Return False
        End If

        Write_Result = IO_Box_ModbusRtu.Write("000000", Output)

        Error_Status = Not Write_Result.IsSuccess

        If (Error_Status) Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' No is 1-based. No=1 gives the address "000000" and No=16 gives "0000015", both read as the
    ''' numbers 0 and 15.
    ''' </summary>
    Public Sub IO_Box_Set_Single_Output(No As Int16, On_Signal As Int16)

        Dim Error_Status As Boolean

        Error_Status = IO_Box_ModbusRtu.IsOpen

        If (Error_Status) Then
            ' The write result is not inspected, so a failed single write raises no code.
            IO_Box_ModbusRtu.Write("00000" & (No - 1).ToString(), New Boolean() {On_Signal <> 0})
        End If

    End Sub

    ''' <summary>
    ''' Parses value in fromBase and formats it in toBase. ("FF", 16, 2) gives "11111111". Convert
    ''' accepts only bases 2, 8, 10 and 16, and rejects text that does not fit in Int32.
    ''' </summary>
    Private Function ConvertString(value As String, fromBase As Integer, toBase As Integer) As String

        Dim result As String = Nothing

        Dim num As Integer = Convert.ToInt32(value, fromBase)

        result = Convert.ToString(num, toBase)

        Return result

    End Function

    Private Sub Input_Delay_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Input_Delay_Timer.Elapsed

        ' The timer is disabled before reporting, so each enable produces a single code 61.
        Input_Delay_Timer.Enabled = False

        code = 61

    End Sub

    Private Sub ReconnectTimer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles ReconnectTimer.Elapsed

        ' Stopping the timer first keeps its auto-repeat from queuing more connects; the connect
        ' worker re-enables it only if this attempt fails.
        ReconnectTimer.Enabled = False

        Try
            IO_Box_Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception

        End Try

    End Sub

    Public Delegate Sub CodeChangedHandler(code As Integer, Input_Value() As Integer, Output_Value() As Integer, Device_ID As Integer)

    ''' <summary>
    ''' This event is raised when the Code property is set.
    ''' </summary>
    Public Event CodeChanged As CodeChangedHandler

    Private m_code As Integer
    ''' <summary>
    ''' The setter raises CodeChanged on every assignment, even when the value repeats. Assignments
    ''' happen on worker and timer threads, so UI handlers must marshal back to their own thread.
    ''' </summary>
    Public Property code As Integer
        Get
            Return m_code
        End Get
        Set(ByVal value As Integer)
            m_code = value

            RaiseEvent CodeChanged(value, Input, Output, IO_Box_Device_ID)
        End Set
    End Property

End Class
