' Drives a 16-channel digital I/O unit over one TCP socket. Start_Work connects on a background
' worker, and disposing that worker after a good connect starts a read request and an asynchronous
' receive loop that posts its own next receive after each chunk. Received frames are decoded
' nibble by nibble into the public Input and Output arrays, and each state change is reported by
' assigning the code property, which raises CodeChanged with those arrays. Output, ASCII and delay
' commands are each sent from a fresh thread that holds the instance mutex while calling
' BeginSend. A lost link goes through the reconnect worker and a 3-second ReconnectTimer, while
' Stop_Work and Dispose set Close_Signal and close the socket.
Imports System.Data.SQLite
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.ComponentModel

Public Class IO_Box_16
    Implements IDisposable

    ''' <summary>
    ''' Handlers receive the live Input and Output arrays rather than copies, so a later frame
    ''' overwrites the values a handler still holds.
    ''' </summary>
    Public Delegate Sub CodeChangedHandler(code As Integer, Input_Value() As Integer, Output_Value() As Integer, Device_ID As Integer)

    Dim Process_Data_Conn As SQLiteConnection
    Dim IO_Box_IP_Address As String
    Dim IO_Box_Port As Integer
    Private Shared IO_Box_connectDone As New ManualResetEvent(False)
    Private Shared IO_Box_sendDone As New ManualResetEvent(False)
    ''' <summary>
    ''' Shared across all instances and never reset in this class, so once a receive callback sets
    ''' it on a dropped link, every later wait in IO_Box_start_sendEnd, in any instance, returns at
    ''' once.
    ''' </summary>
    Private Shared IO_Box_receiveDone As New ManualResetEvent(False)
    Dim IO_Box_Int As Integer
    Friend WithEvents IO_Box_Connect_BackgroundWorker As Device_BackgroundWorker
    Friend WithEvents IO_Box_Stop_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Box_Result_Receive_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Box_Read_Data_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Box_Reconnect_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ReconnectTimer As Timers.Timer
    Friend WithEvents Keep_Alive_Timer As Timers.Timer
    Friend WithEvents OverTimer As Timers.Timer
    Friend WithEvents Input_Delay_Timer As Timers.Timer

    Dim IO_Box_Communication_Start As Thread
    Dim IO_Box_Communication_Read As Thread
    Dim IO_Box_Communication_Read_Input As Thread
    Dim IO_Box_Communication_Set_Output As Thread
    Dim IO_Box_Communication_Set_Output_Delay As Thread
    Dim IO_Box_Communication_Set_Ascii_Output As Thread
    Dim IO_Box_Communication_Stop As Thread
    Dim IO_Box_Receive_Thread As Thread
    ''' <summary>
    ''' Serializes the send threads. Each holds it only while building a frame and calling
    ''' BeginSend, so two BeginSend calls never overlap, but no thread waits for its send to
    ''' complete.
    ''' </summary>
    Dim mut As Mutex
    Dim IO_Box_IP_Connect As IPAddress
    Dim IO_Box_Port_Connect As Integer
    Dim IO_Box_Connect As IPEndPoint
    Dim IO_Box_Socket As Socket
    Dim IO_Box_BteAccept() As Byte
    Dim IO_Box_Bytes() As Byte
    ''' <summary>
    ''' Counts zero-byte receives since the last reconnect attempt. Only the first one starts a
    ''' reconnect, and ReconnectTimer_Elapsed sets it back to 0.
    ''' </summary>
    Dim IO_Box_QQ As Integer
    Dim IO_Box_Device_ID As Integer
    Dim IO_Box_LinkStatus As Integer
    Dim Output_Value() As String
    Dim Module_Type As Integer
    Dim String_Temp() As String
    ''' <summary>
    ''' Public 16-slot state arrays, indexed 0 to 15, filled from input and output status frames in
    ''' IO_Box_receiveEnd and passed to CodeChanged.
    ''' </summary>
    Public Input() As Integer
    Public Output() As Integer
    Dim Send_Signal As Boolean
    Dim Input_Type As Integer
    Dim Output_Type As Integer
    Dim First_Run_Signal As Boolean
    ''' <summary>
    ''' Set by Stop_Work and Dispose and cleared by Start_Work. While it is set, the connect worker
    ''' skips its connect and the receive loop leaves the keep-alive timer off.
    ''' </summary>
    Dim Close_Signal As Boolean
    Dim OK_Signal As Boolean
    Dim NG_Signal As Boolean
    Dim Ready_Signal As Boolean
    Dim First_Run As Boolean
    Dim Input_Delay As String
    Dim Reversal As Integer
    Dim Output_Delay As Integer
    Dim Output_No As Integer
    Public Event CodeChanged As CodeChangedHandler

    ''' <summary>
    ''' Every assignment, even of the same value, stores the value and raises CodeChanged
    ''' synchronously on the assigning thread, which may be a worker, a socket callback or a timer
    ''' thread. Values set here are 1 when the link fails or drops, 2 after a connect, 61 when the
    ''' input delay runs out, and 62 after an output status frame.
    ''' </summary>
    Public Property code() As Integer
        Get
            Return m_code
        End Get
        Set(ByVal Value As Integer)
            m_code = Value

            RaiseEvent CodeChanged(Value, Input, Output, IO_Box_Device_ID)
        End Set
    End Property
    Private m_code As Integer

    ''' <summary>
    ''' Shuts down without the all-off frame that Stop_Work sends. The connect worker is left out of
    ''' the worker list, because disposing it would raise its Disposed handler, which starts the
    ''' send and receive threads.
    ''' </summary>
    Public Overloads Sub Dispose() _
    Implements IDisposable.Dispose
        Close_Signal = True
        For Each Timer_Item As Timers.Timer In New Timers.Timer() {ReconnectTimer, Keep_Alive_Timer, OverTimer, Input_Delay_Timer}
            If Timer_Item IsNot Nothing Then Timer_Item.Enabled = False
        Next
        For Each Worker_Item As BackgroundWorker In New BackgroundWorker() {IO_Box_Stop_Connect_BackgroundWorker, IO_Box_Result_Receive_BackgroundWorker, IO_Box_Read_Data_BackgroundWorker, IO_Box_Reconnect_BackgroundWorker}
            If Worker_Item IsNot Nothing Then Worker_Item.Dispose()
        Next
        If IO_Box_Socket IsNot Nothing Then IO_Box_Socket.Close()
        GC.SuppressFinalize(Me)
    End Sub


    Shared Sub New()

        ' One-time static members

    End Sub
    ''' <summary>
    ''' Builds the workers, timers and 16-slot arrays; no socket exists until Start_Work.
    ''' Input_Delay must be an integer string, since CInt throws otherwise, and a value of 0 or less
    ''' gives a 1 ms input delay.
    ''' </summary>
    Public Sub New(ByVal Input_Delay As String, ByVal Reversal As Integer)
        ' One-time object initialization
        IO_Box_Int = 0
        IO_Box_Connect_BackgroundWorker = New Device_BackgroundWorker
        IO_Box_Stop_Connect_BackgroundWorker = New BackgroundWorker
        IO_Box_Result_Receive_BackgroundWorker = New BackgroundWorker
        IO_Box_Read_Data_BackgroundWorker = New BackgroundWorker
        IO_Box_Reconnect_BackgroundWorker = New BackgroundWorker
        ReconnectTimer = New Timers.Timer
        Keep_Alive_Timer = New Timers.Timer
        OverTimer = New Timers.Timer
        Input_Delay_Timer = New Timers.Timer
        mut = New Mutex
        IO_Box_LinkStatus = 0
        Input = New Integer(15) {}

        Output = New Integer(15) {}

        Send_Signal = False

        First_Run_Signal = False

        Close_Signal = False

        OK_Signal = False
        NG_Signal = False
        Ready_Signal = False
        First_Run = False
        Me.Reversal = 0
        Me.Output_Delay = 0
        ' Reconnect attempts and keep-alive reads both run on a 3000 ms cycle.
        ReconnectTimer.Interval = 3000
        ReconnectTimer.Enabled = False
        Keep_Alive_Timer.Interval = 3000
        Keep_Alive_Timer.Enabled = False
        OverTimer.Interval = 10000
        OverTimer.Enabled = False
        Me.Input_Delay = Input_Delay
        If CInt(Input_Delay) > 0 Then
            Input_Delay_Timer.Interval = CInt(Input_Delay)
            Input_Delay_Timer.Enabled = False
        Else
            Input_Delay_Timer.Interval = 1
            Input_Delay_Timer.Enabled = False
        End If
        First_Run_Signal = False
        Me.Reversal = Reversal
    End Sub
    Public Sub Start_Work(ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        Try
            Dim ip As String() = IP_Address.Split("."c)
            IO_Box_IP_Address = CInt(ip(0)).ToString & "." & CInt(ip(1)).ToString & "." & CInt(ip(2)).ToString & "." & CInt(ip(3)).ToString
        Catch ex As Exception
            IO_Box_IP_Address = "127.0.0.1"
        End Try
        IO_Box_Port = Port
        IO_Box_Device_ID = Device_ID
        Try
            IO_Box_IP_Connect = IPAddress.Parse(IO_Box_IP_Address)
            IO_Box_Port_Connect = IO_Box_Port
            IO_Box_Connect = New IPEndPoint(IO_Box_IP_Connect, IO_Box_Port_Connect)
            IO_Box_Socket = New Socket(IO_Box_Connect.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
        Catch ex As FormatException
        End Try
        Close_Signal = False
        Try
            ' RunWorkerAsync throws if the worker is still busy with an earlier connect, so a
            ' second call during that time is ignored.
            IO_Box_Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the worker thread. Success reports code 2. Any failure reports code 1 and arms
    ''' ReconnectTimer, which makes connection attempts repeat every 3 s until one succeeds.
    ''' </summary>
    Private Sub IO_Box_Connect_BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles IO_Box_Connect_BackgroundWorker.DoWork
        Dim flag As Boolean = Not Close_Signal

        If flag Then

            Try
                IO_Box_Socket.Connect(IO_Box_Connect)
                code = 2
            Catch ex As Exception
                First_Run_Signal = False
                code = 1
                Me.ReconnectTimer.Enabled = True
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Disposing the worker after a good connect triggers IO_Box_Connect_BackgroundWorker_Disposed,
    ''' which starts the first read request and the receive loop. After a failed connect the worker
    ''' is kept for the next attempt.
    ''' </summary>
    Private Sub IO_Box_Connect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IO_Box_Connect_BackgroundWorker.RunWorkerCompleted
        Try
            Dim flag As Boolean = IO_Box_Socket.Connected

            If flag Then
                Me.IO_Box_Connect_BackgroundWorker.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Order matters here. Timers go off first, so no keep-alive read or reconnect starts during
    ''' shutdown. Close_Signal stops the receive loop from re-arming keep-alive, and the all-off
    ''' frame is queued before the socket is shut.
    ''' </summary>
    Public Sub Stop_Work()
        Me.Input_Delay_Timer.Enabled = False
        Me.Keep_Alive_Timer.Enabled = False
        Me.ReconnectTimer.Enabled = False
        Close_Signal = True
        IO_Box_Set_All_Output(0)

        ' The 50 ms here and the 100 ms in IO_Box_communication_Stop_Work give the all-off send
        ' thread time to reach BeginSend. If the socket closed first, that frame would be lost in
        ' its swallowed exception.
        System.Threading.Thread.Sleep(50)
        IO_Box_Communication_Stop = New Thread(AddressOf IO_Box_communication_Stop_Work)
        IO_Box_Communication_Stop.Start()
    End Sub
    ''' <summary>
    ''' Runs on its own thread, so Stop_Work returns without waiting for the shutdown; errors from a
    ''' socket that is already closed are ignored.
    ''' </summary>
    Private Sub IO_Box_communication_Stop_Work()
        System.Threading.Thread.Sleep(100)
        Try
            IO_Box_Socket.Shutdown(SocketShutdown.Both)
        Catch ex As Exception
        End Try
        Try
            Me.IO_Box_Socket.Close()
            IO_Box_Socket.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A value of 0 fills all eight bytes with 0x00, and 1 fills them with 0x11, both nibbles of
    ''' every byte, so all 16 channels get the same value. Any other value sends eight zero bytes,
    ''' the same as 0.
    ''' </summary>
    Public Sub IO_Box_Set_All_Output(ByVal On_Signal As Integer)
        Dim Output(7) As Byte
        Dim i As Integer
        Select Case On_Signal
            Case 0
                For i = 0 To 7
                    Output(i) = &H0
                Next
            Case 1
                For i = 0 To 7
                    Output(i) = &H11
                Next
        End Select
        Try
            IO_Box_Set_Output(Output)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Channel No, from 1 to 16, lives in byte (No-1)\2: odd channels use the low nibble and even
    ''' channels the high nibble, and every other nibble keeps the 2 from the 0x22 fill. For
    ''' example, No 3 with On_Signal 1 gives Output(1) = 0x21, and No 4 gives 0x12. A No outside 1
    ''' to 16 still sends the all-0x22 frame. On_Signal above 15 on an even channel, or above 255 on
    ''' an odd one, makes CByte throw before the Try, so the exception reaches the caller.
    ''' </summary>
    Public Sub IO_Box_Set_Single_Output(ByVal No As Integer, ByVal On_Signal As Integer)
        Dim Output(7) As Byte
        Dim i As Integer
        For i = 0 To 7
            Output(i) = &H22
        Next
        Select Case No
            Case 1
                Output(0) = CByte(On_Signal) Or &H20
            Case 2
                Output(0) = CByte(On_Signal << 4) Or &H2
            Case 3
                Output(1) = CByte(On_Signal) Or &H20
            Case 4
                Output(1) = CByte(On_Signal << 4) Or &H2
            Case 5
                Output(2) = CByte(On_Signal) Or &H20
            Case 6
                Output(2) = CByte(On_Signal << 4) Or &H2
            Case 7
                Output(3) = CByte(On_Signal) Or &H20
            Case 8
                Output(3) = CByte(On_Signal << 4) Or &H2
            Case 9
                Output(4) = CByte(On_Signal) Or &H20
            Case 10
                Output(4) = CByte(On_Signal << 4) Or &H2
            Case 11
                Output(5) = CByte(On_Signal) Or &H20
            Case 12
                Output(5) = CByte(On_Signal << 4) Or &H2
            Case 13
                Output(6) = CByte(On_Signal) Or &H20
            Case 14
                Output(6) = CByte(On_Signal << 4) Or &H2
            Case 15
                Output(7) = CByte(On_Signal) Or &H20
            Case 16
                Output(7) = CByte(On_Signal << 4) Or &H2
        End Select
        Try
            IO_Box_Set_Output(Output)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only starts the sending thread, so True means the thread started, not that the text was
    ''' sent.
    ''' </summary>
    Public Function IO_Box_Set_ASCII_Output(ByVal OutPut() As Byte, ByVal Flash_Signal As Integer) As Boolean

        IO_Box_Set_ASCII_Output = False
        Try

            IO_Box_Communication_Set_Ascii_Output = New Thread(AddressOf IO_Box_set_ascii_output_sendData)
            IO_Box_Communication_Set_Ascii_Output.Start(OutPut)
            IO_Box_Set_ASCII_Output = True
        Catch ex As Exception
            IO_Box_Set_ASCII_Output = False
        End Try

    End Function
    ''' <summary>
    ''' Returns True once the send thread has started; the caller never learns whether BeginSend
    ''' succeeded. OutPut needs at least eight bytes, or the indexing throws inside that thread and
    ''' nothing is sent.
    ''' </summary>
    Public Function IO_Box_Set_Output(ByVal OutPut() As Byte) As Boolean

        IO_Box_Set_Output = False
        Try

            IO_Box_Communication_Set_Output = New Thread(AddressOf IO_Box_set_output_sendData)
            IO_Box_Communication_Set_Output.Start(OutPut)
            IO_Box_Set_Output = True
        Catch ex As Exception
            IO_Box_Set_Output = False
        End Try

        Return IO_Box_Set_Output

    End Function
    ''' <summary>
    ''' Builds a 15-byte write frame: three fixed header bytes, opcode 87, the eight output bytes, a
    ''' checksum, then two fixed trailer bytes. The checksum is the low byte of the sum of bytes 0
    ''' to 11; for all-zero outputs it is 72+58+1+87 = 218.
    ''' </summary>
    Private Sub IO_Box_set_output_sendData(ByVal Output_Value() As Byte)

        mut.WaitOne()
        Try
            Dim bytes(14) As Byte
            Dim sum As Integer
            Dim j As Integer

            bytes(0) = 72
            bytes(1) = 58
            bytes(2) = 1
            bytes(3) = 87
            bytes(4) = Output_Value(0)
            bytes(5) = Output_Value(1)
            bytes(6) = Output_Value(2)
            bytes(7) = Output_Value(3)
            bytes(8) = Output_Value(4)
            bytes(9) = Output_Value(5)
            bytes(10) = Output_Value(6)
            bytes(11) = Output_Value(7)
            sum = bytes(0)
            For j = 1 To 11
                sum = sum + bytes(j)
            Next
            bytes(12) = CByte(sum And 255)
            bytes(13) = 69
            bytes(14) = 68

            IO_Box_Socket.BeginSend(bytes, 0, bytes.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf IO_Box_set_output_sendEnd), IO_Box_Socket)

        Catch ex As Exception

        End Try
        ' Released outside the Try, so an exception from a short array or a closed socket cannot
        ' leave the mutex held.
        mut.ReleaseMutex()
    End Sub
    ''' <summary>
    ''' Completes the asynchronous send. The byte count is discarded, and failures such as a socket
    ''' closed in the meantime are ignored.
    ''' </summary>
    Private Sub IO_Box_set_output_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Try
            Dim Send As Integer = IO_Box_Socket.EndSend(pIAsyncResult)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the text form of the output command: "D", then each byte in decimal followed by a
    ''' comma, encoded as UTF-8. For example, {1,0,1} goes out as "D1,0,1,", and an empty array
    ''' sends only "D".
    ''' </summary>
    Private Sub IO_Box_set_ascii_output_sendData(ByVal Output_Value() As Byte)

        Dim i As Integer
        Dim Cmd_Byte() As Byte
        mut.WaitOne()
        Try
            Dim cmdStr As String
            cmdStr = "D"
            Dim temp As String
            temp = ""
            For i = 0 To Output_Value.Length - 1
                temp = temp & Output_Value(i).ToString & ","
            Next
            cmdStr = cmdStr & temp & ""
            Cmd_Byte = Encoding.UTF8.GetBytes(cmdStr)
            IO_Box_Socket.BeginSend(Cmd_Byte, 0, Cmd_Byte.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf IO_Box_set_ascii_output_sendEnd), IO_Box_Socket)

        Catch ex As Exception

        End Try
        mut.ReleaseMutex()
    End Sub

    Private Sub IO_Box_set_ascii_output_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Try
            Dim Send As Integer = IO_Box_Socket.EndSend(pIAsyncResult)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Parses value in fromBase as a 32-bit integer and prints it in toBase, so ("FF", 16, 2) gives
    ''' "11111111". Both Convert calls accept only bases 2, 8, 10 and 16 and throw for any other
    ''' base.
    ''' </summary>
    Private Function ConvertString(ByVal value As String, _
            ByVal fromBase As Integer, ByVal toBase As Integer) As String
        Dim num As Integer = Convert.ToInt32(value, fromBase)
        Return Convert.ToString(num, toBase)
    End Function
    ''' <summary>
    ''' The caller's values go straight into the shared Output_Delay and Output_No fields, while
    ''' Delay_Value keeps this call's own copy. The thread writes that copy back under the mutex
    ''' just before building the frame, so a second call made before the first thread runs cannot
    ''' make the first frame carry the second delay. The thread takes the mutex and the send method
    ''' takes it again; a Mutex is re-entrant for its owning thread, and the two releases balance.
    ''' </summary>
    Public Overloads Function IO_Box_Set_Output_Delay(ByVal Output_No As Integer, ByVal Output_Delay As Integer) As Boolean
        IO_Box_Set_Output_Delay = False
        Me.Output_Delay = CInt(Output_Delay.ToString)
        Me.Output_No = Output_No
        Dim Delay_Value As Integer = Me.Output_Delay

        Try
            IO_Box_Communication_Set_Output_Delay = New Thread(Sub()
                                                                   mut.WaitOne()
                                                                   Me.Output_Delay = Delay_Value
                                                                   IO_Box_set_output_delay_sendData(Output_No)
                                                                   mut.ReleaseMutex()
                                                               End Sub)
            IO_Box_Communication_Set_Output_Delay.Start()
            IO_Box_Set_Output_Delay = True
        Catch ex As Exception
            IO_Box_Set_Output_Delay = False
        End Try

        Return IO_Box_Set_Output_Delay
    End Function
    ''' <summary>
    ''' Builds a 10-byte frame with no checksum: header, opcode 0x70, the output number, a fixed 1,
    ''' the delay as a big-endian 16-bit value, then the trailer. For example, a delay of 1000 gives
    ''' 0x03 then 0xE8. A delay above 65535 or below 0, or an Output_No outside 0 to 255, makes
    ''' CByte throw; the frame is then not sent and the exception is swallowed.
    ''' </summary>
    Private Sub IO_Box_set_output_delay_sendData(ByVal Output_No As Integer)

        mut.WaitOne()
        Try
            Dim cmd(9) As Byte
            Dim sum As Byte

            cmd(0) = 72
            cmd(1) = 58
            cmd(2) = 1
            cmd(3) = &H70
            cmd(4) = CByte(Output_No)
            Dim temp As Byte
            temp = CByte(Output_Delay >> 8)
            sum = CByte(Output_Delay And 255)
            cmd(5) = 1
            cmd(6) = temp
            cmd(7) = sum
            cmd(8) = 69
            cmd(9) = 68
            IO_Box_Socket.BeginSend(cmd, 0, cmd.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf IO_Box_set_output_delay_sendEnd), IO_Box_Socket)

        Catch ex As Exception

        End Try
        mut.ReleaseMutex()
    End Sub
    Private Sub IO_Box_set_output_delay_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim Send As Integer
        Try
            Send = IO_Box_Socket.EndSend(pIAsyncResult)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs when the connect worker is disposed after a good connect. One thread sends the first
    ''' read request, and another posts the first BeginReceive, which IO_Box_receiveEnd then keeps
    ''' going.
    ''' </summary>
    Private Sub IO_Box_Connect_BackgroundWorker_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles IO_Box_Connect_BackgroundWorker.Disposed
        IO_Box_Communication_Start = New Thread(AddressOf IO_Box_start_sendData)
        IO_Box_Communication_Start.Start()
        IO_Box_Receive_Thread = New Thread(AddressOf IO_Box_receiveData)

        IO_Box_Receive_Thread.Start()

    End Sub
    ''' <summary>
    ''' Sends the same read request as IO_Box_read_sendData, but without taking the mutex. Its
    ''' checksum 213 is 72+58+1+82, the low byte of the sum of bytes 0 to 11.
    ''' </summary>
    Private Sub IO_Box_start_sendData()

        Try
            Dim bytes(14) As Byte

            bytes(0) = 72
            bytes(1) = 58
            bytes(2) = 1
            bytes(3) = 82
            bytes(4) = 0
            bytes(5) = 0
            bytes(6) = 0
            bytes(7) = 0
            bytes(8) = 0
            bytes(9) = 0
            bytes(10) = 0
            bytes(11) = 0
            bytes(12) = 213
            bytes(13) = 69
            bytes(14) = 68
            IO_Box_Socket.BeginSend(bytes, 0, bytes.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf IO_Box_start_sendEnd), IO_Box_Socket)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub IO_Box_start_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Try
            Dim SendInt As Integer = IO_Box_Socket.EndSend(pIAsyncResult)
        Catch ex As Exception
        End Try
        ' The callback thread blocks here until IO_Box_receiveDone is set, which in this class
        ' happens only when IO_Box_receiveEnd finds the socket disconnected.
        IO_Box_receiveDone.WaitOne()

    End Sub
    ''' <summary>
    ''' Sends the periodic read request from Keep_Alive_Timer; the reply comes back through the
    ''' receive loop, not through this method.
    ''' </summary>
    Private Sub IO_Box_read_sendData()

        mut.WaitOne()
        Try
            Dim bytes(14) As Byte

            bytes(0) = 72
            bytes(1) = 58
            bytes(2) = 1
            bytes(3) = 82
            bytes(4) = 0
            bytes(5) = 0
            bytes(6) = 0
            bytes(7) = 0
            bytes(8) = 0
            bytes(9) = 0
            bytes(10) = 0
            bytes(11) = 0
            bytes(12) = 213
            bytes(13) = 69
            bytes(14) = 68

            IO_Box_Socket.BeginSend(bytes, 0, bytes.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf IO_Box_read_sendEnd), IO_Box_Socket)

        Catch ex As Exception
        End Try
        mut.ReleaseMutex()

    End Sub
    Private Sub IO_Box_read_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim SendInt As Integer

        Try

            SendInt = IO_Box_Socket.EndSend(pIAsyncResult)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub IO_Box_receiveData()

        ' A 501-byte buffer is made once per connection and reused by every BeginReceive in the
        ' loop without being cleared.
        IO_Box_BteAccept = New Byte(500) {}
        Try
            IO_Box_Socket.BeginReceive(IO_Box_BteAccept, 0, IO_Box_BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf IO_Box_receiveEnd), IO_Box_Socket)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Each completion handles one received chunk and, if it got data, posts the next BeginReceive.
    ''' A zero count or a disconnected socket ends the loop until a reconnect starts a new one.
    ''' </summary>
    Private Sub IO_Box_receiveEnd(ByVal ar As IAsyncResult)
        Dim sendok As Boolean
        Dim Receive_Byte_Num As Integer
        Dim strOutput As String
        Dim strArray() As String
        Dim bytes() As Byte
        Dim Input_Array() As Integer
        Dim i As Integer

        ' Keep-alive is paused while this chunk is processed and re-armed at the end, so a read
        ' request goes out only after 3 s with no received data.
        Keep_Alive_Timer.Enabled = False
        sendok = IO_Box_Socket.Connected
        ' If the socket has already dropped, only the shared receiveDone event is set; no code is
        ' raised and no reconnect starts from this path.
        If sendok = False Then
            IO_Box_receiveDone.Set()
            GoTo GO1
        End If

        Try
            ' On failure Receive_Byte_Num stays 0, so after code 1 is reported, the zero-byte
            ' branch below also starts a reconnect.
            Receive_Byte_Num = IO_Box_Socket.EndReceive(ar)
        Catch ex As Exception
            First_Run_Signal = False
            code = 1
        End Try

        ' Zero bytes means the peer closed the stream. Only the first such completion since the
        ' last reconnect attempt runs the reconnect worker, because IO_Box_QQ is reset only in
        ' ReconnectTimer_Elapsed.
        If Receive_Byte_Num = 0 Then
            IO_Box_QQ += 1
            If IO_Box_QQ = 1 Then
                First_Run_Signal = False
                IO_Box_Reconnect_BackgroundWorker.RunWorkerAsync()
                code = 1
            End If
        End If

        If Receive_Byte_Num > 0 Then
            Try
                strOutput = Encoding.UTF8.GetString(IO_Box_BteAccept).TrimEnd(New Char(0) {}).Replace("", "").Substring(1)
            Catch ex As ArgumentException
                ' The Replace pair above is blank, and an empty old value throws; the text is then
                ' taken without that replacement so the frame below is still read.
                strOutput = Encoding.UTF8.GetString(IO_Box_BteAccept).TrimEnd(New Char(0) {}).Substring(1)
            End Try
            strArray = strOutput.Trim.Split(","c)

            ' Frames are matched against the last 15 bytes of the chunk: header at n-15, opcode at
            ' n-12, and data from n-11 to n-4, so with n = 15 the header starts at byte 0. The
            ' checksum and trailer at n-3 to n-1 are not checked.
            If Receive_Byte_Num >= 15 Then
                bytes = New Byte(Receive_Byte_Num - 1) {}
                bytes = IO_Box_BteAccept
                ' Opcode 65 marks an input status frame, in which each data byte carries two
                ' channels, low nibble first. For example, a data byte 0x21 at n-11 sets channel 0
                ' to 1 and channel 1 to 2.
                If bytes(Receive_Byte_Num - 15) = 72 And bytes(Receive_Byte_Num - 14) = 58 And bytes(Receive_Byte_Num - 13) = 1 And bytes(Receive_Byte_Num - 12) = 65 Then
                    Input_Delay_Timer.Enabled = False
                    Input_Array = New Integer(15) {}
                    Input_Array(0) = bytes(Receive_Byte_Num - 11) And 15
                    Input_Array(1) = bytes(Receive_Byte_Num - 11) >> 4
                    Input_Array(2) = bytes(Receive_Byte_Num - 10) And 15
                    Input_Array(3) = bytes(Receive_Byte_Num - 10) >> 4
                    Input_Array(4) = bytes(Receive_Byte_Num - 9) And 15
                    Input_Array(5) = bytes(Receive_Byte_Num - 9) >> 4
                    Input_Array(6) = bytes(Receive_Byte_Num - 8) And 15
                    Input_Array(7) = bytes(Receive_Byte_Num - 8) >> 4
                    Input_Array(8) = bytes(Receive_Byte_Num - 7) And 15
                    Input_Array(9) = bytes(Receive_Byte_Num - 7) >> 4
                    Input_Array(10) = bytes(Receive_Byte_Num - 6) And 15
                    Input_Array(11) = bytes(Receive_Byte_Num - 6) >> 4
                    Input_Array(12) = bytes(Receive_Byte_Num - 5) And 15
                    Input_Array(13) = bytes(Receive_Byte_Num - 5) >> 4
                    Input_Array(14) = bytes(Receive_Byte_Num - 4) And 15
                    Input_Array(15) = bytes(Receive_Byte_Num - 4) >> 4
                    ' With Reversal set to 1, only nibble values 0 and 1 are swapped; any other
                    ' value leaves that slot of Input as it was.
                    If Reversal = 1 Then
                        For i = 0 To 15
                            If Input_Array(i) = 1 Then
                                Input(i) = 0
                            End If
                            If Input_Array(i) = 0 Then
                                Input(i) = 1
                            End If
                        Next
                    Else
                        For i = 0 To 15
                            Input(i) = Input_Array(i)
                        Next
                    End If
                    ' The timer was turned off above and is turned on again here, which restarts
                    ' its countdown. Code 61 is therefore raised only after Input_Delay ms pass
                    ' without another input frame.
                    Input_Delay_Timer.Enabled = True
                End If

                ' Opcode 84 marks an output status frame, decoded with the same nibble layout
                ' straight into Output, with no reversal, and reported at once as code 62.
                If bytes(Receive_Byte_Num - 15) = 72 And bytes(Receive_Byte_Num - 14) = 58 And bytes(Receive_Byte_Num - 13) = 1 And bytes(Receive_Byte_Num - 12) = 84 Then
                    Output(0) = bytes(Receive_Byte_Num - 11) And 15
                    Output(1) = bytes(Receive_Byte_Num - 11) >> 4
                    Output(2) = bytes(Receive_Byte_Num - 10) And 15
                    Output(3) = bytes(Receive_Byte_Num - 10) >> 4
                    Output(4) = bytes(Receive_Byte_Num - 9) And 15
                    Output(5) = bytes(Receive_Byte_Num - 9) >> 4
                    Output(6) = bytes(Receive_Byte_Num - 8) And 15
                    Output(7) = bytes(Receive_Byte_Num - 8) >> 4
                    Output(8) = bytes(Receive_Byte_Num - 7) And 15
                    Output(9) = bytes(Receive_Byte_Num - 7) >> 4
                    Output(10) = bytes(Receive_Byte_Num - 6) And 15
                    Output(11) = bytes(Receive_Byte_Num - 6) >> 4
                    Output(12) = bytes(Receive_Byte_Num - 5) And 15
                    Output(13) = bytes(Receive_Byte_Num - 5) >> 4
                    Output(14) = bytes(Receive_Byte_Num - 4) And 15
                    Output(15) = bytes(Receive_Byte_Num - 4) >> 4
                    code = 62
                End If
            End If

            If Close_Signal = True Then
                Keep_Alive_Timer.Enabled = False
            Else
                Keep_Alive_Timer.Enabled = True
            End If

            Try
                ' Bytes beyond the new count still hold data from earlier chunks, but frame
                ' decoding reads only within the count.
                IO_Box_Socket.BeginReceive(IO_Box_BteAccept, 0, IO_Box_BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf IO_Box_receiveEnd), IO_Box_Socket)
            Catch ex As Exception
            End Try
        End If

GO1:

    End Sub

    ''' <summary>
    ''' Treats the link as dead: the reconnect worker tears down the socket, and code 1 is reported.
    ''' </summary>
    Private Sub OverTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles OverTimer.Elapsed
        IO_Box_Reconnect_BackgroundWorker.RunWorkerAsync()
        First_Run_Signal = False
        code = 1
    End Sub
    ''' <summary>
    ''' Timers.Timer repeats by default, so while no data arrives, a read request goes out every 3
    ''' s, each on a new thread.
    ''' </summary>
    Private Sub Keep_Alive_Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Keep_Alive_Timer.Elapsed

        IO_Box_Communication_Read = New Thread(AddressOf IO_Box_read_sendData)
        IO_Box_Communication_Read.Start()
    End Sub
    Private Sub Input_Delay_Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Input_Delay_Timer.Elapsed
        ' Turned off at once, so code 61 is raised only once per quiet period after the last input
        ' frame.
        Input_Delay_Timer.Enabled = False
        code = 61

    End Sub

    ''' <summary>
    ''' Only tears down the current socket. The new socket and the connect attempt come from
    ''' ReconnectTimer_Elapsed once RunWorkerCompleted arms the timer.
    ''' </summary>
    Private Sub IO_Box_Reconnect_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles IO_Box_Reconnect_BackgroundWorker.DoWork
        Try
            ' Shutdown and end connection
            IO_Box_Socket.Shutdown(SocketShutdown.Both)
        Catch ex As Exception
        End Try
        Try
            Me.IO_Box_Socket.Close()
            IO_Box_Socket.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub IO_Box_Reconnect_BackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IO_Box_Reconnect_BackgroundWorker.RunWorkerCompleted
        Me.ReconnectTimer.Enabled = True
        Me.IO_Box_Reconnect_BackgroundWorker.Dispose()

    End Sub
    Private Sub ReconnectTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ReconnectTimer.Elapsed

        ' Makes one attempt per tick: the timer turns itself off, and only a failed connect in the
        ' connect worker turns it back on, so retries follow every 3 s until one succeeds.
        Me.ReconnectTimer.Enabled = False

        Try
            IO_Box_IP_Connect = IPAddress.Parse(IO_Box_IP_Address)
            IO_Box_Port_Connect = IO_Box_Port
            IO_Box_Connect = New IPEndPoint(IO_Box_IP_Connect, IO_Box_Port_Connect)
            ' A new socket is created for every attempt; the previous one is closed first.
            If IO_Box_Socket IsNot Nothing Then IO_Box_Socket.Close()
            IO_Box_Socket = New Socket(IO_Box_Connect.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
            Me.IO_Box_Connect_BackgroundWorker.RunWorkerAsync()

            ' Reset so that the next zero-byte receive can start a reconnect again. If the connect
            ' worker is still busy, RunWorkerAsync throws, the exception is swallowed and this
            ' reset is skipped.
            IO_Box_QQ = 0
        Catch ex As Exception
        End Try

    End Sub
End Class
