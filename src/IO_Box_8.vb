' Drives an eight-channel network I/O module over one TCP socket and reports everything through
' the code property, which raises CodeChanged with the current Input and Output arrays and the
' device id. Start_Work runs the connect worker. Once connected, that worker's Disposed handler
' sends a first read frame and starts a receive loop. Each frame parsed in IO_Box_receiveEnd
' re-arms Keep_Alive_Timer, whose tick sends the next read frame, so polling continues only while
' answers keep coming. Output, delay and read frames are each sent from a new thread and
' serialised by the shared mut mutex. A failed connect or a zero-length read sets code 1 and leads
' through ReconnectTimer to a fresh socket.
Imports System.ComponentModel
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class IO_Box_8
    Implements IDisposable

    Private Process_Data_Conn As SQLite.SQLiteConnection '資料庫連線
    '-----------------------------------------------------------------------------------
    Private IO_Box_IP_Address As String
    Private IO_Box_Port As Integer
    ''' <summary>
    ''' Shared, so every instance uses the same events; only IO_Box_receiveDone is used here, set
    ''' when a receive finds the socket disconnected and waited on after the first read frame is
    ''' sent.
    ''' </summary>
    Private Shared IO_Box_connectDone As New ManualResetEvent(False)
    Private Shared IO_Box_sendDone As New ManualResetEvent(False)
    Private Shared IO_Box_receiveDone As New ManualResetEvent(False)
    Private IO_Box_Int As Integer

    ''' <summary>
    ''' Used for the first connect and again by ReconnectTimer_Elapsed for every reconnect; its
    ''' Disposed event is what starts the send and receive threads.
    ''' </summary>
    Friend WithEvents IO_Box_Connect_BackgroundWorker As Device_BackgroundWorker 'IO_Box Connect
    Friend WithEvents IO_Box_Stop_Connect_BackgroundWorker As BackgroundWorker
    Friend WithEvents IO_Box_Result_Receive_BackgroundWorker As BackgroundWorker
    Friend WithEvents IO_Box_Read_Data_BackgroundWorker As BackgroundWorker
    Friend WithEvents IO_Box_Reconnect_BackgroundWorker As BackgroundWorker 'Reconnect IO_Box

    ''' <summary>
    ''' Armed after a failed connect and after the reconnect worker has closed the socket; its tick
    ''' builds a new socket and connects again.
    ''' </summary>
    Friend WithEvents ReconnectTimer As System.Timers.Timer 'Reconnect timer
    ''' <summary>
    ''' Re-armed after each parsed reply and disarmed while one is awaited, so its tick sends the
    ''' next read request and the module is polled one reply at a time.
    ''' </summary>
    Friend WithEvents Keep_Alive_Timer As System.Timers.Timer
    Friend WithEvents OverTimer As System.Timers.Timer
    ''' <summary>
    ''' Re-armed each time an input frame arrives and disarmed when the next one arrives; when it
    ''' elapses it sets code 61.
    ''' </summary>
    Friend WithEvents Input_Delay_Timer As System.Timers.Timer 'Input delay timer

    Private IO_Box_Communication_Start As Thread 'Start communication thread
    Private IO_Box_Communication_Read As Thread 'Read communication thread
    Private IO_Box_Communication_Read_Input As Thread 'Read input communication thread
    Private IO_Box_Communication_Set_Output As Thread 'Set_output communication thread
    Private IO_Box_Communication_Set_Output_Delay As Thread 'Set output delay communication thread
    Private IO_Box_Communication_Set_Ascii_Output As Thread 'Set ascii output communication thread
    Private IO_Box_Communication_Stop As Thread 'Stop communication thread
    Private IO_Box_Receive_Thread As Thread 'Receive communication thread
    ''' <summary>
    ''' Held around every socket send so that frames from concurrent sender threads are not
    ''' interleaved on the stream.
    ''' </summary>
    Private mut As System.Threading.Mutex '函數鎖
    Private IO_Box_IP_Connect As IPAddress
    Private IO_Box_Port_Connect As Integer
    Private IO_Box_Connect As IPEndPoint
    Private IO_Box_Socket As Socket
    Private IO_Box_BteAccept As Byte()
    Private IO_Box_Bytes As Byte()
    ''' <summary>
    ''' Counts zero-length receives since the last reconnect attempt, so that only the first one
    ''' starts the reconnect worker; ReconnectTimer_Elapsed resets it to 0.
    ''' </summary>
    Private IO_Box_QQ As Integer

    Private IO_Box_Device_ID As Integer
    Private IO_Box_LinkStatus As Integer '0:斷線 1:上線
    Private Output_Value As String()
    Private Module_Type As Integer
    Private String_Temp As String()

    ''' <summary>
    ''' Written by IO_Box_receiveEnd at indexes 0 to 15, so both arrays must hold at least 16
    ''' elements before frames arrive.
    ''' </summary>
    Public Input() As Integer
    Public Output() As Integer

    Private Send_Signal As Boolean
    Private Input_Type As Integer
    Private Output_Type As Integer

    Private First_Run_Signal As Boolean
    Private Close_Signal As Boolean

    Private OK_Signal, NG_Signal, Ready_Signal As Boolean
    Private First_Run As Boolean

    Private Input_Delay As String
    ''' <summary>
    ''' When 1, input bits are inverted while being copied into Input; any other value copies them
    ''' unchanged.
    ''' </summary>
    Private Reversal As Integer
    Private Output_Delay As Integer
    Private Output_No As Integer

    ''' <summary>
    ''' Last status code; values set here are 1 (connect failure or link lost), 2 (connected), 61
    ''' (input delay elapsed) and 62 (output status frame parsed).
    ''' </summary>
    Private m_code As Integer

    Public Delegate Sub CodeChangedHandler(ByVal code As Integer, ByVal Input_Value As Integer(), ByVal Output_Value As Integer(), ByVal Device_ID As Integer)
    Public Event CodeChanged As CodeChangedHandler

    ''' <summary>
    ''' The setter raises CodeChanged on every assignment, even with an unchanged value, and on
    ''' whichever thread assigns it, which may be a worker, timer or socket callback thread.
    ''' </summary>
    Public Property code As Integer
        Get
            Return m_code
        End Get
        Set(ByVal value As Integer)
            m_code = value
            RaiseEvent CodeChanged(value, Input, Output, IO_Box_Device_ID)  ' raise the event
        End Set
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timers are stopped and the socket and workers released here. Stop_Work is still the
        ' way to switch the outputs off before closing.
        Close_Signal = True
        ' Only the timers' Enabled flag is cleared here; the timer objects themselves are not
        ' disposed.
        For Each Timer_Item As System.Timers.Timer In New System.Timers.Timer() {ReconnectTimer, Keep_Alive_Timer, OverTimer, Input_Delay_Timer}
            If Timer_Item IsNot Nothing Then Timer_Item.Enabled = False
        Next
        For Each Worker_Item As BackgroundWorker In New BackgroundWorker() {IO_Box_Stop_Connect_BackgroundWorker, IO_Box_Result_Receive_BackgroundWorker, IO_Box_Read_Data_BackgroundWorker, IO_Box_Reconnect_BackgroundWorker}
            If Worker_Item IsNot Nothing Then Worker_Item.Dispose()
        Next
        If IO_Box_Socket IsNot Nothing Then IO_Box_Socket.Close()
        GC.SuppressFinalize(Me)                  ' prevent the finalize from being called
    End Sub

    ''' <summary>
    ''' Returns after only queuing the connect; the outcome arrives later as code 2 or code 1.
    ''' </summary>
    Public Sub Start_Work(ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer) '啟動讀取模組

        Try
            Dim IP_Str As String() = IP_Address.Split("."c) 'purpose: seperate the different paramaters

            IO_Box_IP_Address = (CInt(IP_Str(0))).ToString & "." & (CInt(IP_Str(1))).ToString & "." & (CInt(IP_Str(2))).ToString & "." & (CInt(IP_Str(3))).ToString
        Catch ex As Exception
            ' Reached when there are fewer than four parts or a part is not numeric; a fixed
            ' default address is used instead.
            IO_Box_IP_Address = "192.168.1.20"
        End Try

        IO_Box_Port = Port
        IO_Box_Device_ID = Device_ID

        ' Only a FormatException is caught here; the endpoint and socket stay as they were if
        ' parsing fails.
        Try
            IO_Box_IP_Connect = IPAddress.Parse(IO_Box_IP_Address)
            IO_Box_Port_Connect = IO_Box_Port
            IO_Box_Connect = New IPEndPoint(IO_Box_IP_Connect, IO_Box_Port_Connect)
            IO_Box_Socket = New Socket(IO_Box_Connect.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
        Catch ex As FormatException
        End Try

        ' Cleared before the worker starts because its DoWork does nothing while Close_Signal is
        ' True.
        Close_Signal = False
        Try
            IO_Box_Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Blocking connect on the worker thread. On failure it sets code 1 and arms ReconnectTimer,
    ''' whose tick builds a new socket and runs this worker again.
    ''' </summary>
    Private Sub IO_Box_Connect_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles IO_Box_Connect_BackgroundWorker.DoWork
        If Close_Signal = False Then
            Try
                IO_Box_Socket.Connect(IO_Box_Connect)
                code = 2

            Catch ex As Exception
                ' Set to False on every failure path in this class.
                First_Run_Signal = False
                code = 1
                ReconnectTimer.Enabled = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Disposing the worker raises its Disposed event, which starts the first read and the receive
    ''' loop. A failed connect exits before this point, so no loop starts until a later attempt
    ''' connects.
    ''' </summary>
    Private Sub IO_Box_Connect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles IO_Box_Connect_BackgroundWorker.RunWorkerCompleted
        Dim Connected As Boolean
        Try
            Connected = IO_Box_Socket.Connected

            If Connected = False Then Exit Sub

            IO_Box_Connect_BackgroundWorker.Dispose()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The order matters: timers are stopped first so no new read or reconnect starts, Close_Signal
    ''' stops the receive loop from re-arming keep-alive, then all outputs are switched to 0 before
    ''' the socket is closed.
    ''' </summary>
    Public Sub Stop_Work() '停止讀取模組
        Input_Delay_Timer.Enabled = False
        Keep_Alive_Timer.Enabled = False
        ReconnectTimer.Enabled = False

        Close_Signal = True

        IO_Box_Set_All_Output(0)

        ' This pause and the 100 ms one in IO_Box_communication_Stop_Work give the all-off frame,
        ' queued on its own thread, time to be sent before the socket is shut down.
        Thread.Sleep(50)
        IO_Box_Communication_Stop = New Thread(AddressOf IO_Box_communication_Stop_Work)
        IO_Box_Communication_Stop.Start()
    End Sub

    ''' <summary>
    ''' Shutdown and Close are wrapped separately, so a shutdown that throws on an already closed
    ''' socket does not stop the close.
    ''' </summary>
    Private Sub IO_Box_communication_Stop_Work()
        Thread.Sleep(100)

        Try
            IO_Box_Socket.Shutdown(SocketShutdown.Both)
        Catch ex As Exception
        End Try
        Try


            IO_Box_Socket.Close()
            IO_Box_Socket.Dispose()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Every one of the eight channel bytes gets On_Signal, so 0 gives an all-off frame; the result
    ''' of IO_Box_Set_Output is ignored.
    ''' </summary>
    Public Sub IO_Box_Set_All_Output(ByVal On_Signal As Integer) '設定全部輸出

        Dim Output As Byte() = New Byte(7) {}
        Dim Int_QQ As Integer

        For Int_QQ = 0 To 7
            Output(Int_QQ) = On_Signal
        Next Int_QQ

        Try
            IO_Box_Set_Output(Output)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The other seven channels are sent as 2, while 0 and 1 are the values used for off and on
    ''' elsewhere in this class. For No = 3 and On_Signal = 1 the frame data is 2,2,1,2,2,2,2,2.
    ''' </summary>
    Public Sub IO_Box_Set_Single_Output(ByVal No As Integer, ByVal On_Signal As Integer) '設定單一輸出
        Dim Output As Byte() = New Byte(7) {}
        Dim Int_QQ As Integer

        For Int_QQ = 0 To 7
            Output(Int_QQ) = 2
        Next Int_QQ

        ' No is 1-based; a value outside 1 to 8 throws here, before the try block, so the
        ' exception reaches the caller.
        Output(No - 1) = On_Signal

        Try
            IO_Box_Set_Output(Output)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' True only means the sender thread started; the send itself runs later and its failures are
    ''' swallowed.
    ''' </summary>
    Public Function IO_Box_Set_ASCII_Output(ByVal Output As Byte(), ByVal Flash_Signal As Integer) As Boolean '設定ASCII輸出
        Dim Result As Boolean

        Dim Send_Result As Boolean = False

        Try
            IO_Box_Communication_Set_Ascii_Output = New Thread(AddressOf IO_Box_set_ascii_output_sendData)
            IO_Box_Communication_Set_Ascii_Output.Start(Output)
            Send_Result = True
        Catch ex As Exception
            Send_Result = False
        End Try

        Result = Send_Result
        Return Result
    End Function

    ''' <summary>
    ''' Returns as soon as the thread starts. Output must hold at least 8 bytes, or the sender
    ''' thread fails silently and nothing is sent.
    ''' </summary>
    Public Function IO_Box_Set_Output(ByVal Output As Byte()) As Boolean '設定輸出

        Dim Return_Value As Boolean
        Dim Send_Result As Boolean = False

        Try
            IO_Box_Communication_Set_Output = New Thread(AddressOf IO_Box_set_output_sendData)
            IO_Box_Communication_Set_Output.Start(Output)
            Send_Result = True
        Catch ex As Exception
            Send_Result = False
        End Try

        Return_Value = Send_Result
        Return Return_Value
    End Function

    ''' <summary>
    ''' Builds a 15-byte frame: four fixed header bytes, the eight channel bytes, a one-byte
    ''' checksum and two fixed trailer bytes.
    ''' </summary>
    Private Sub IO_Box_set_output_sendData(ByVal Output_Value As Byte())
        Dim Output_Content() As Byte
        Dim Checksum As Byte
        Dim Int_QQ As Integer

        mut.WaitOne()

        Try
            Output_Content = New Byte(14) {}
            Output_Content(0) = 72
            Output_Content(1) = 58
            Output_Content(2) = 1
            Output_Content(3) = 87
            Output_Content(4) = Output_Value(0)
            Output_Content(5) = Output_Value(1)
            Output_Content(6) = Output_Value(2)
            Output_Content(7) = Output_Value(3)
            Output_Content(8) = Output_Value(4)
            Output_Content(9) = Output_Value(5)
            Output_Content(10) = Output_Value(6)
            Output_Content(11) = Output_Value(7)
            ' The checksum is the sum of bytes 0 to 11. For an all-off frame it is 72+58+1+87 =
            ' 218, and all eight channels at 1 give 226.
            Checksum = Output_Content(0)
            For Int_QQ = 1 To 11
                Checksum = Checksum + Output_Content(Int_QQ)
            Next Int_QQ
            Output_Content(12) = Checksum
            Output_Content(13) = 69
            Output_Content(14) = 68
            ' The send completes asynchronously, so the mutex is released once the send is queued,
            ' not once it has finished.
            IO_Box_Socket.BeginSend(Output_Content, 0, Output_Content.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf IO_Box_set_output_sendEnd), IO_Box_Socket)

        Catch ex As Exception
        End Try

        mut.ReleaseMutex()
    End Sub

    Private Sub IO_Box_set_output_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Try
            Dim rt_Int As Integer = IO_Box_Socket.EndSend(pIAsyncResult)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends text rather than a binary frame: the decimal form of each of the eight values, joined
    ''' together and followed by a carriage return.
    ''' </summary>
    Private Sub IO_Box_set_ascii_output_sendData(ByVal Output_Value As Byte())
        Dim Send_String As String
        Dim Output_String As String
        Dim Asic_Byte() As Byte
        Dim Int_QQ As Integer

        mut.WaitOne()

        Try
            Send_String = "" 'sending message
            Output_String = ""
            ' Values 1,0,1,0,0,0,0,0 give "10100000", which is then followed by Chr(13).
            For Int_QQ = 0 To 7
                Output_String = Output_String & Output_Value(Int_QQ).ToString & ""
            Next Int_QQ
            Send_String = Send_String & Output_String & Chr(13)
            Asic_Byte = System.Text.Encoding.UTF8.GetBytes(Send_String)
            IO_Box_Socket.BeginSend(Asic_Byte, 0, Asic_Byte.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf IO_Box_set_ascii_output_sendEnd), IO_Box_Socket)

        Catch ex As Exception
        End Try

        mut.ReleaseMutex()
    End Sub

    Private Sub IO_Box_set_ascii_output_sendEnd(ByVal pIAsyncResult As IAsyncResult) '發送結束
        Dim rt_Int As Integer
        Try
            rt_Int = IO_Box_Socket.EndSend(pIAsyncResult)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Parses value in fromBase and writes it in toBase through Int32, so "1111" from base 2 to
    ''' base 16 gives "f".
    ''' </summary>
    Private Function ConvertString(ByVal value As String, ByVal fromBase As Integer, ByVal toBase As Integer) As String '將2進位的String改為16進位的String
        Dim ConValue As Integer
        ConValue = Convert.ToInt32(value, fromBase)
        Return Convert.ToString(ConValue, toBase)
    End Function

    ''' <summary>
    ''' The delay goes into the shared Output_Delay field before the thread starts; the thread
    ''' writes its own captured copy back while holding the mutex, so a later call cannot change the
    ''' value this call sends.
    ''' </summary>
    Public Function IO_Box_Set_Output_Delay(ByVal Output_No As Integer, ByVal Output_Delay As Integer) As Boolean '設定輸出延遲
        Dim Result As Boolean
        Dim Send_Result As Boolean = False

        Me.Output_Delay = CInt(Output_Delay.ToString)
        Me.Output_No = Output_No
        Dim Delay_Value As Integer = Me.Output_Delay

        Try
            ' The lambda takes mut and IO_Box_set_output_delay_sendData takes it again. A Mutex
            ' may be acquired again by the thread that owns it, and each WaitOne is matched by its
            ' own ReleaseMutex.
            IO_Box_Communication_Set_Output_Delay = New Thread(Sub()
                                                                   mut.WaitOne()
                                                                   Me.Output_Delay = Delay_Value
                                                                   IO_Box_set_output_delay_sendData(Output_No)
                                                                   mut.ReleaseMutex()
                                                               End Sub)
            IO_Box_Communication_Set_Output_Delay.Start()
            Send_Result = True
        Catch ex As Exception
            Send_Result = False
        End Try

        Result = Send_Result

        Return Result
    End Function

    ''' <summary>
    ''' The channel arrives as the thread argument, but the delay is read from the Output_Delay
    ''' field. The starting thread stores its own call's delay there while holding the mutex, so each
    ''' call sends its own value.
    ''' </summary>
    Private Sub IO_Box_set_output_delay_sendData(ByVal Output_No As Integer)
        Dim Output_Content() As Byte
        Dim Output_Delay_High, Output_Delay_Low As Byte

        mut.WaitOne()

        Try
            Output_Content = New Byte(9) {}
            Output_Content(0) = 72
            Output_Content(1) = 58
            Output_Content(2) = 1
            Output_Content(3) = 112
            Output_Content(4) = Output_No
            ' The delay is sent as two bytes, high byte first: 300 gives high 1 and low 44
            ' (1*256+44). Values up to 65535 fit.
            Output_Delay_High = Output_Delay >> 8
            Output_Delay_Low = Output_Delay And &HFF
            ' This frame is 10 bytes long and carries no checksum, unlike the 15-byte output and
            ' read frames.
            Output_Content(5) = 1
            Output_Content(6) = Output_Delay_High
            Output_Content(7) = Output_Delay_Low
            Output_Content(8) = 69
            Output_Content(9) = 68

            IO_Box_Socket.BeginSend(Output_Content, 0, Output_Content.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf IO_Box_set_output_delay_sendEnd), IO_Box_Socket)

        Catch ex As Exception
        End Try

        mut.ReleaseMutex()
    End Sub

    Private Sub IO_Box_set_output_delay_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Try
            Dim Rt_Int As Integer = IO_Box_Socket.EndSend(pIAsyncResult)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the connect worker is disposed after a successful connect, which makes this
    ''' the start of each connected session.
    ''' </summary>
    Private Sub IO_Box_Connect_BackgroundWorker_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles IO_Box_Connect_BackgroundWorker.Disposed
        IO_Box_Communication_Start = New Thread(AddressOf IO_Box_start_sendData)
        IO_Box_Communication_Start.Start()
        IO_Box_Receive_Thread = New Thread(AddressOf IO_Box_receiveData)
        IO_Box_Receive_Thread.Start()
    End Sub

    ''' <summary>
    ''' Sends the first read request without taking mut, since no other sender is running yet at
    ''' session start.
    ''' </summary>
    Private Sub IO_Box_start_sendData()
        Dim Send_byteData As Byte()

        Try
            Send_byteData = New Byte(14) {}

            Send_byteData(0) = 72
            Send_byteData(1) = 58
            Send_byteData(2) = 1
            Send_byteData(3) = 82
            Send_byteData(4) = 0
            Send_byteData(5) = 0
            Send_byteData(6) = 0
            Send_byteData(7) = 0
            Send_byteData(8) = 0
            Send_byteData(9) = 0
            Send_byteData(10) = 0
            Send_byteData(11) = 0
            ' Same rule as the output frame: 72+58+1+82 = 213, the data bytes being all zero.
            Send_byteData(12) = 213 'checksum
            Send_byteData(13) = 69
            Send_byteData(14) = 68

            IO_Box_Socket.BeginSend(Send_byteData, 0, Send_byteData.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf IO_Box_start_sendEnd), IO_Box_Socket)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub IO_Box_start_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim Rt_Int As Integer

        Try
            Rt_Int = IO_Box_Socket.EndSend(pIAsyncResult)
        Catch ex As Exception
        End Try

        ' Blocks this callback thread until IO_Box_receiveDone is set. It is a ManualResetEvent
        ' that is never reset in this class, so once it has been set this wait returns
        ' immediately.
        IO_Box_receiveDone.WaitOne()
    End Sub

    ''' <summary>
    ''' Same frame as IO_Box_start_sendData but taken under mut; it is started by each
    ''' Keep_Alive_Timer tick.
    ''' </summary>
    Private Sub IO_Box_read_sendData()
        Dim Send_byteData As Byte()

        mut.WaitOne()

        Try
            Send_byteData = New Byte(14) {}

            Send_byteData(0) = 72
            Send_byteData(1) = 58
            Send_byteData(2) = 1
            Send_byteData(3) = 82
            Send_byteData(4) = 0
            Send_byteData(5) = 0
            Send_byteData(6) = 0
            Send_byteData(7) = 0
            Send_byteData(8) = 0
            Send_byteData(9) = 0
            Send_byteData(10) = 0
            Send_byteData(11) = 0
            Send_byteData(12) = 213 'checksum
            Send_byteData(13) = 69
            Send_byteData(14) = 68

            IO_Box_Socket.BeginSend(Send_byteData, 0, Send_byteData.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf IO_Box_read_sendEnd), IO_Box_Socket)

        Catch ex As Exception
        End Try

        mut.ReleaseMutex()
    End Sub

    Private Sub IO_Box_read_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Try
            Dim rt_Int As Integer = IO_Box_Socket.EndSend(pIAsyncResult)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The 501-byte buffer is a field and is reused by every BeginReceive in the loop, so its
    ''' contents stay valid only until the next receive is posted.
    ''' </summary>
    Private Sub IO_Box_receiveData()
        IO_Box_BteAccept = New Byte(500) {}
        Try
            IO_Box_Socket.BeginReceive(IO_Box_BteAccept, 0, IO_Box_BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf IO_Box_receiveEnd), IO_Box_Socket)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Completion of each receive. It parses the last 15 bytes received, updates Input or Output,
    ''' raises code changes and posts the next receive; a zero-length read ends the loop.
    ''' </summary>
    Private Sub IO_Box_receiveEnd(ByVal ar As IAsyncResult)
        Dim Connected As Boolean
        Dim Rt_Int As Integer
        Dim Slave_Correspond_State As Boolean
        Dim VSA_Slave_Result_State As Boolean
        Dim vChar() As Char
        Dim Input_String As String
        Dim Slave_Respond() As String
        Dim TempBuffer() As Byte
        Dim Output_1_8_Status As Boolean
        Dim Input_Buffer() As Integer
        Dim DI_Check_Status As Boolean
        Dim Int_KK As Integer
        Dim QQ As Integer

        ' Polling is paused while this reply is handled and resumes below only if the loop
        ' continues.
        Keep_Alive_Timer.Enabled = False

        ' When the socket is already disconnected, this signals IO_Box_receiveDone and returns
        ' without posting another receive, which ends the loop.
        Connected = IO_Box_Socket.Connected
        If Connected = False Then
            IO_Box_receiveDone.Set()
            Return
        End If

        Try
            ' If EndReceive throws, Rt_Int stays 0 and the code below treats the event as a
            ' zero-length read.
            Rt_Int = IO_Box_Socket.EndReceive(ar)
        Catch ex As Exception
            First_Run_Signal = False
            code = 1
        End Try
        ' A zero-byte read means the peer has closed the connection.
        Slave_Correspond_State = (Rt_Int = 0)

        If Slave_Correspond_State = True Then
            ' Later zero reads before the next reconnect attempt only increase the counter, so the
            ' reconnect worker is started at most once per session.
            IO_Box_QQ = IO_Box_QQ + 1
            If IO_Box_QQ = 1 Then
                First_Run_Signal = False
                IO_Box_Reconnect_BackgroundWorker.RunWorkerAsync()
                code = 1
            End If
        End If

        If Rt_Int > 0 Then
            vChar = New Char(0) {}
            Input_String = Encoding.UTF8.GetString(IO_Box_BteAccept).TrimEnd(vChar).Replace(vbCrLf & vbCrLf, vbCrLf).Substring(1)
            Slave_Respond = Input_String.Trim.Split(","c)

            ' Frames are located from the end of the received bytes: with Rt_Int = 20 the header
            ' is checked at bytes 5 to 8 and the data is read from bytes 9 to 16. Shorter reads
            ' are ignored but still post the next receive.
            VSA_Slave_Result_State = (Rt_Int >= 15)
            If VSA_Slave_Result_State = True Then
                TempBuffer = New Byte(Rt_Int - 1) {}
                TempBuffer = IO_Box_BteAccept

                ' Input frame: the fourth header byte is 65. Its eight data bytes become Input(0)
                ' to Input(7), and Input(8) to Input(15) are set to 0.
                Output_1_8_Status = ((TempBuffer(Rt_Int - 15) = 72) And (TempBuffer(Rt_Int - 14) = 58) And (TempBuffer(Rt_Int - 13) = 1) And (TempBuffer(Rt_Int - 12) = 65))
                If Output_1_8_Status = True Then
                    Input_Delay_Timer.Enabled = False

                    Input_Buffer = New Integer(15) {}
                    Input_Buffer(0) = TempBuffer(Rt_Int - 11)
                    Input_Buffer(1) = TempBuffer(Rt_Int - 10)
                    Input_Buffer(2) = TempBuffer(Rt_Int - 9)
                    Input_Buffer(3) = TempBuffer(Rt_Int - 8)
                    Input_Buffer(4) = TempBuffer(Rt_Int - 7)
                    Input_Buffer(5) = TempBuffer(Rt_Int - 6)
                    Input_Buffer(6) = TempBuffer(Rt_Int - 5)
                    Input_Buffer(7) = TempBuffer(Rt_Int - 4)
                    Input_Buffer(8) = 0
                    Input_Buffer(9) = 0
                    Input_Buffer(10) = 0
                    Input_Buffer(11) = 0
                    Input_Buffer(12) = 0
                    Input_Buffer(13) = 0
                    Input_Buffer(14) = 0
                    Input_Buffer(15) = 0

                    ' With Reversal = 1 a 1 becomes 0 and a 0 becomes 1, while a byte of any other
                    ' value leaves that Input entry unchanged. Since 8 to 15 are 0 in the buffer,
                    ' those entries become 1.
                    If Reversal = 1 Then
                        For Int_KK = 0 To 15
                            If Input_Buffer(Int_KK) = 1 Then
                                Input(Int_KK) = 0
                            End If
                            If Input_Buffer(Int_KK) = 0 Then
                                Input(Int_KK) = 1
                            End If
                        Next Int_KK
                    Else
                        For QQ = 0 To 15
                            Input(QQ) = Input_Buffer(QQ)
                        Next QQ
                    End If

                    ' Restarted on every input frame, so code 61 is raised once when this timer
                    ' elapses after an input frame and is not raised while frames keep resetting
                    ' it.
                    Input_Delay_Timer.Enabled = True
                End If

                ' Output status frame: the fourth header byte is 84. Output(0) to Output(7) take
                ' the data bytes, the rest are set to 0, and code 62 reports the change.
                DI_Check_Status = ((TempBuffer(Rt_Int - 15) = 72) And (TempBuffer(Rt_Int - 14) = 58) And (TempBuffer(Rt_Int - 13) = 1) And (TempBuffer(Rt_Int - 12) = 84))
                If DI_Check_Status = True Then
                    Output(0) = TempBuffer(Rt_Int - 11)
                    Output(1) = TempBuffer(Rt_Int - 10)
                    Output(2) = TempBuffer(Rt_Int - 9)
                    Output(3) = TempBuffer(Rt_Int - 8)
                    Output(4) = TempBuffer(Rt_Int - 7)
                    Output(5) = TempBuffer(Rt_Int - 6)
                    Output(6) = TempBuffer(Rt_Int - 5)
                    Output(7) = TempBuffer(Rt_Int - 4)
                    Output(8) = 0
                    Output(9) = 0
                    Output(10) = 0
                    Output(11) = 0
                    Output(12) = 0
                    Output(13) = 0
                    Output(14) = 0
                    Output(15) = 0

                    code = 62
                End If
            End If

            ' After Stop_Work or Dispose, keep-alive stays off, so replies still arriving do not
            ' trigger more polling.
            If Close_Signal = True Then
                Keep_Alive_Timer.Enabled = False
            Else
                Keep_Alive_Timer.Enabled = True
            End If

            Try
                ' The next receive reuses the same buffer, which still holds the older bytes
                ' beyond Rt_Int; the parsing above reads only the Rt_Int bytes received.
                IO_Box_Socket.BeginReceive(IO_Box_BteAccept, 0, IO_Box_BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf IO_Box_receiveEnd), IO_Box_Socket)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Elapsing starts the same close-then-reconnect path as a zero-length read.
    ''' </summary>
    Private Sub OverTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles OverTimer.Elapsed
        IO_Box_Reconnect_BackgroundWorker.RunWorkerAsync()
        First_Run_Signal = False
        code = 1
    End Sub

    ''' <summary>
    ''' A new thread for each tick; the mutex inside IO_Box_read_sendData keeps the read frame from
    ''' interleaving with output frames.
    ''' </summary>
    Private Sub Keep_Alive_Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Keep_Alive_Timer.Elapsed
        IO_Box_Communication_Read = New Thread(AddressOf IO_Box_read_sendData)
        IO_Box_Communication_Read.Start()

    End Sub

    ''' <summary>
    ''' Disabled first, so one input frame yields at most one code 61.
    ''' </summary>
    Private Sub Input_Delay_Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Input_Delay_Timer.Elapsed
        Input_Delay_Timer.Enabled = False
        code = 61
    End Sub

    ''' <summary>
    ''' Only closes the socket; the reconnect itself happens in ReconnectTimer_Elapsed, which this
    ''' worker's completion arms.
    ''' </summary>
    Private Sub IO_Box_Reconnect_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles IO_Box_Reconnect_BackgroundWorker.DoWork
        Try
            IO_Box_Socket.Shutdown(SocketShutdown.Both)
        Catch ex As Exception
        End Try
        Try
            IO_Box_Socket.Close()
            IO_Box_Socket.Dispose()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Arming the timer here means the new socket is built only after the old one has been closed.
    ''' </summary>
    Private Sub IO_Box_Reconnect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles IO_Box_Reconnect_BackgroundWorker.RunWorkerCompleted
        ReconnectTimer.Enabled = True
        IO_Box_Reconnect_BackgroundWorker.Dispose()
    End Sub

    Private Sub ReconnectTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ReconnectTimer.Elapsed

        ' The timer is disabled first so one failure yields one attempt. It is re-armed from the
        ' connect failure path or after the reconnect worker closes the socket. The old Socket is
        ' closed and a new one built each time.
        ReconnectTimer.Enabled = False

        Try
            IO_Box_IP_Connect = IPAddress.Parse(IO_Box_IP_Address)
            IO_Box_Port_Connect = IO_Box_Port
            IO_Box_Connect = New IPEndPoint(IO_Box_IP_Connect, IO_Box_Port_Connect)
            ' Closes whatever socket is still held before replacing it, since the connect failure
            ' path arms this timer without closing the socket.
            If IO_Box_Socket IsNot Nothing Then IO_Box_Socket.Close()
            IO_Box_Socket = New Socket(IO_Box_Connect.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
            IO_Box_Connect_BackgroundWorker.RunWorkerAsync()
            ' Reset after the connect is queued, so the next zero-length read in the new session
            ' again starts the reconnect worker.
            IO_Box_QQ = 0
        Catch ex As Exception
        End Try

    End Sub

End Class
