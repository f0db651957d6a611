' Drives a networked digital I/O module over UDP by binding a local UdpClient, connecting it to
' the module's address, and exchanging short byte-coded command and status packets. Start_Work
' parses the address and runs the connect worker. Once the socket reports connected, one thread
' sends a status query and another arms an asynchronous receive loop in IO_Box_receiveEnd, which
' re-arms itself after each non-empty packet. Each parsed status reply updates the public Input
' and Output arrays and then sets code, which raises CodeChanged. Three timers share the one
' socket: Keep_Alive_Timer re-queries after silence, Input_Delay_Timer queries once after a
' notification is acknowledged, and ReconnectTimer rebuilds the client after failures until
' Close_Signal is set.
Imports System.Threading

Public Class IO_Box
    Implements IDisposable

    Dim IO_Box_IP_Address As String
    Dim IO_Box_Port As Integer
    ''' <summary>
    ''' These events are Shared, so every instance of the class sees the same three objects;
    ''' IO_Box_receiveEnd sets IO_Box_receiveDone when a receive completes on a socket that is no
    ''' longer connected.
    ''' </summary>
    Private Shared IO_Box_connectDone As New ManualResetEvent(False)
    Private Shared IO_Box_sendDone As New ManualResetEvent(False)
    Private Shared IO_Box_receiveDone As New ManualResetEvent(False)
    Dim IO_Box_Int As Integer = 0

    Friend WithEvents IO_Box_Connect_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Box_Stop_Connect_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Box_Result_Receive_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Box_Read_Data_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Runs only to close the socket after an empty receive; its completion handler then starts
    ''' ReconnectTimer.
    ''' </summary>
    Friend WithEvents IO_Box_Reconnect_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' System.Timers timers raise Elapsed on thread-pool threads, so these handlers run
    ''' concurrently with the receive callbacks and the send threads that touch the same socket
    ''' field.
    ''' </summary>
    Friend WithEvents ReconnectTimer As New Timers.Timer
    Friend WithEvents Keep_Alive_Timer As New Timers.Timer
    Friend WithEvents Input_Delay_Timer As New Timers.Timer
    Private IO_Box_Communication_Start As System.Threading.Thread
    Private IO_Box_Communication_Read As System.Threading.Thread
    Private IO_Box_Communication_Read_Input As System.Threading.Thread
    Private IO_Box_Communication_Set_Output As System.Threading.Thread
    Private IO_Box_Communication_Set_Output_Delay As System.Threading.Thread
    Private IO_Box_Communication_Set_Output_Pluse As System.Threading.Thread
    Private IO_Box_Communication_Ack_Input As System.Threading.Thread
    Private IO_Box_Communication_Stop As System.Threading.Thread
    Dim IO_Box_Receive_Thread As System.Threading.Thread
    ''' <summary>
    ''' Held by each output-delay send thread while it rewrites Output_Delay and sends the command;
    ''' the other send paths do not take it.
    ''' </summary>
    Dim mut As New Threading.Mutex

    Dim IO_Box_IP_Connect As System.Net.IPAddress
    Dim IO_Box_Port_Connect As Integer
    Dim IO_Box_Connect As System.Net.IPEndPoint
    Dim IO_Box_Udp As System.Net.Sockets.UdpClient
    ''' <summary>
    ''' Holds the last received datagram; IO_Box_receiveEnd empties it before each EndReceive, so a
    ''' failed receive is seen as length zero.
    ''' </summary>
    Dim IO_Box_BteAccept() As Byte
    Dim IO_Box_Bytes() As Byte
    ''' <summary>
    ''' Counts empty receives since the last ReconnectTimer rebuild; only the first one starts the
    ''' reconnect worker, and ReconnectTimer_Elapsed resets it to zero.
    ''' </summary>
    Dim IO_Box_QQ As Integer

    Dim IO_Box_Device_ID As Integer
    Dim IO_Box_LinkStatus As Integer = 0

    Dim Output_Value() As String
    Dim Module_Type As Integer
    Dim String_Temp() As String
    ''' <summary>
    ''' Sixteen slots, 0 to 15. Status replies fill slots 0 to 7 from the module and set 8 to 15 to
    ''' zero, except that Reversal = 1 turns Input 8 to 15 into one. CodeChanged hands out these
    ''' same array objects, so handlers see later updates too.
    ''' </summary>
    Public Input(15) As Integer
    Public Output(15) As Integer
    Dim Send_Signal As Boolean = False
    Dim Input_Type As Integer
    Dim Output_Type As Integer
    Dim First_Run_Signal As Boolean = False
    Dim Close_Signal As Boolean = False
    Dim OK_Signal As Boolean = False
    Dim NG_Signal As Boolean = False
    Dim Ready_Signal As Boolean = False
    Dim First_Run As Boolean = False

    ''' <summary>
    ''' Four octets that IO_Box_receiveEnd compares against the tail of incoming notification
    ''' packets.
    ''' </summary>
    Private IP_Address_Array(3) As Byte    'IP Address Array

    Dim Input_Delay As String
    Dim Reversal As Integer = 0
    ''' <summary>
    ''' Delay text inserted into the next delay command; Output_Delay_Send keeps the whole last
    ''' delay command so its echo from the module can be recognised.
    ''' </summary>
    Dim Output_Delay As String = "00"
    Dim Output_Delay_Send As String = ""
    Dim Output_No As Integer

    Public Delegate Sub CodeChangedHandler(ByVal c As Integer,
                                           ByVal Input_Value() As Integer,
                                           ByVal Output_Value() As Integer,
                                           ByVal Device_ID As Integer)
    Public Event CodeChanged As CodeChangedHandler
    Private m_code As Integer

    ''' <summary>
    ''' Setting code always raises CodeChanged, even when the value is unchanged, and the event runs
    ''' on whichever thread did the setting, usually a socket callback or worker thread. The values
    ''' set in this file are 1 after connect or receive failures, 2 for every non-empty packet, and
    ''' 62 after a full status update.
    ''' </summary>
    Public Property code() As Integer
        Get
            Return Me.m_code
        End Get
        Set(ByVal value As Integer)
            Me.m_code = value
            RaiseEvent CodeChanged(value, Input, Output, IO_Box_Device_ID)
        End Set
    End Property
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The worker is copied into a local first because the field is set to Nothing below, and
        ' the copy is what still gets disposed.
        Dim Connect_Worker As System.ComponentModel.BackgroundWorker = IO_Box_Connect_BackgroundWorker
        ' Raising Close_Signal first stops ReconnectTimer_Elapsed from re-enabling itself if a
        ' rebuild fails while disposal is under way.
        Close_Signal = True
        ReconnectTimer.Dispose()
        Keep_Alive_Timer.Dispose()
        Input_Delay_Timer.Dispose()
        Try
            ' Any error from closing the socket is ignored so the rest of the teardown still runs.
            If IO_Box_Udp IsNot Nothing Then IO_Box_Udp.Close()
        Catch ex As Exception

        End Try
        ' Detach the connect worker first so its Disposed handler does not start new threads.
        IO_Box_Connect_BackgroundWorker = Nothing
        Connect_Worker.Dispose()
        IO_Box_Stop_Connect_BackgroundWorker.Dispose()
        IO_Box_Result_Receive_BackgroundWorker.Dispose()
        IO_Box_Read_Data_BackgroundWorker.Dispose()
        IO_Box_Reconnect_BackgroundWorker.Dispose()
        ' The mutex is closed last, after the workers, so that a delay send thread that has
        ' already been started is the only remaining user.
        mut.Close()
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Timers are created disabled, so nothing touches the socket until Start_Work connects.
    ''' Input_Delay is text; CInt throws out of the constructor if it is not numeric.
    ''' </summary>
    Public Sub New(ByVal Input_Delay As String, ByVal Reversal As Integer)
        ReconnectTimer.Interval = 3000
        ReconnectTimer.Enabled = False
        Keep_Alive_Timer.Interval = 3000
        Keep_Alive_Timer.Enabled = False
        Me.Input_Delay = Input_Delay
        ' System.Timers requires an interval above zero, so a delay of zero or less becomes 1 ms;
        ' for example "0" gives 1 and "250" gives 250.
        If CInt(Input_Delay) > 0 Then
            Input_Delay_Timer.Interval = CInt(Input_Delay)
        Else
            Input_Delay_Timer.Interval = 1
        End If
        Input_Delay_Timer.Enabled = False
        First_Run_Signal = False
        Me.Reversal = Reversal
    End Sub

    ''' <summary>
    ''' Must be called before any output method, since every send uses the IO_Box_Udp and
    ''' IO_Box_Connect fields set here.
    ''' </summary>
    Public Sub Start_Work(ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        Dim IP_Address_Temp() As String
        Dim IP_Address_Part() As String
        Dim i As Integer

        Try
            IP_Address_Temp = IP_Address.Split(".")
            IO_Box_IP_Address = CInt(IP_Address_Temp(0)).ToString & "." & CInt(IP_Address_Temp(1)).ToString & "." & CInt(IP_Address_Temp(2)).ToString & "." & CInt(IP_Address_Temp(3)).ToString
        Catch ex As Exception
            IO_Box_IP_Address = ""
        End Try

        ''Prepare IP address and Port
        IO_Box_Port = Port
        IO_Box_Device_ID = Device_ID
        IP_Address_Part = IO_Box_IP_Address.Split(".")
        ' Parts above 255 make the Byte assignment throw, and that is not caught here, so it
        ' leaves Start_Work.
        If IP_Address_Part.Length = 4 Then
            For i = 0 To 3 Step 1
                IP_Address_Array(i) = CInt(IP_Address_Part(i))
            Next
        Else
            IP_Address_Array(0) = 192
            IP_Address_Array(1) = 168
            IP_Address_Array(2) = 1
            IP_Address_Array(3) = 1
        End If

        ''Accept UDP Connection
        Try
            ' Only FormatException is caught; a bind failure of the fixed local port in the
            ' UdpClient constructor propagates to the caller. On a caught FormatException,
            ' IO_Box_Udp stays unset and the connect worker fails in its Try, which starts the
            ' reconnect cycle.
            IO_Box_IP_Connect = System.Net.IPAddress.Parse(IO_Box_IP_Address)
            IO_Box_Port_Connect = IO_Box_Port
            IO_Box_Connect = New System.Net.IPEndPoint(IO_Box_IP_Connect, IO_Box_Port_Connect)
            ' The local port is fixed at 9128, so it must be free, and ReconnectTimer_Elapsed
            ' closes the old client before binding it again.
            IO_Box_Udp = New System.Net.Sockets.UdpClient(9128)
        Catch ex As FormatException

        End Try

        Close_Signal = False
        Try
            ' RunWorkerAsync throws if the worker is still busy; that is ignored, and the running
            ' attempt carries on instead.
            IO_Box_Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Connect on a UDP socket only fixes the default remote endpoint; it does not contact the
    ''' module. Any exception, including a missing client after a failed parse, reports code 1 and
    ''' arms ReconnectTimer for a retry 3 seconds later.
    ''' </summary>
    Private Sub IO_Box_Connect_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles IO_Box_Connect_BackgroundWorker.DoWork
        If Not Close_Signal Then
            Try
                IO_Box_Udp.Client.Connect(IO_Box_Connect)
            Catch ex As Exception
                First_Run_Signal = False
                code = 1
                ReconnectTimer.Enabled = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs after DoWork. It starts the query sender and the receive loop only when Connected is
    ''' true, so a failed attempt leaves all traffic to ReconnectTimer.
    ''' </summary>
    Private Sub IO_Box_Connect_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IO_Box_Connect_BackgroundWorker.RunWorkerCompleted
        Dim test As Boolean
        Try
            test = IO_Box_Udp.Client.Connected
            If test = True Then
            Else
                Exit Sub
            End If

            ' The status query is started before the receive is armed. The reply may arrive before
            ' BeginReceive, in which case Keep_Alive_Timer is not yet running and no later poll is
            ' started by this path.
            IO_Box_Communication_Start = New System.Threading.Thread(AddressOf IO_Box_start_sendData)
            IO_Box_Communication_Start.Start()
            IO_Box_Receive_Thread = New System.Threading.Thread(AddressOf IO_Box_receiveData)
            IO_Box_Receive_Thread.Start()

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Sets Close_Signal before anything else so the receive loop stops re-enabling
    ''' Keep_Alive_Timer and a failed rebuild does not re-arm ReconnectTimer.
    ''' </summary>
    Public Sub Stop_Work()
        Close_Signal = True
        All_Off()
        ' The 50 ms pause gives the All_Off send thread time to queue its datagram before the stop
        ' thread starts shutting the socket down.
        Thread.Sleep(50)
        IO_Box_Communication_Stop = New System.Threading.Thread(AddressOf IO_Box_communication_Stop_Work)
        IO_Box_Communication_Stop.Start()
    End Sub
    ''' <summary>
    ''' Timers are disabled first so no new query thread is started, then a further 100 ms lets
    ''' in-flight sends finish before Shutdown and Close. Each step has its own Try so a failed
    ''' Shutdown still lets Close run.
    ''' </summary>
    Private Sub IO_Box_communication_Stop_Work()
        Input_Delay_Timer.Enabled = False
        Keep_Alive_Timer.Enabled = False
        ReconnectTimer.Enabled = False
        Thread.Sleep(100)
        Try
            IO_Box_Udp.Client.Shutdown(System.Net.Sockets.SocketShutdown.Both)
        Catch ex As Exception
        End Try
        Try
            IO_Box_Udp.Client.Close()
            IO_Box_Udp.Client.Dispose()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' An eight-byte array defaults to all zeros, so the frame built by IO_Box_set_output_sendData
    ''' carries byte 48 in each of the eight output positions.
    ''' </summary>
    Public Sub All_Off()
        Dim temp_byte(7) As Byte
        Try
            IO_Box_Set_Output(temp_byte)
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Returns True as soon as the thread starts, not when the module answers. For Output_No 3 and
    ''' Output_Delay 500, the thread sends the text "sr3,500". When the module echoes that exact
    ''' text, IO_Box_receiveEnd sends "sr3" using the Output_No field.
    ''' </summary>
    Public Function IO_Box_Set_Output_Delay(ByVal Output_No As Integer, ByVal Output_Delay As Integer) As Boolean
        IO_Box_Set_Output_Delay = False
        Me.Output_Delay = Output_Delay.ToString
        Me.Output_No = Output_No
        ' The value is captured in a local because a second call could overwrite Me.Output_Delay
        ' before this thread gets the mutex. The thread writes its own value back under the lock
        ' before sending.
        Dim Delay_Value As String = Me.Output_Delay
        Try
            IO_Box_Communication_Set_Output_Delay = New Threading.Thread(Sub()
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
    End Function
    ''' <summary>
    ''' Reads the Output_Delay field, not a parameter, which is why the caller's thread sets that
    ''' field just before calling here.
    ''' </summary>
    Private Sub IO_Box_set_output_delay_sendData(ByVal Output_No As Integer)
        Dim sendstring As String
        Dim Byte_Temp() As Byte
        Try
            sendstring = "sr" & Output_No.ToString & "," & Output_Delay
            ' Recorded before sending, so the echo check in IO_Box_receiveEnd compares against the
            ' last delay command, even if that send then fails.
            Output_Delay_Send = sendstring
            Byte_Temp = System.Text.Encoding.ASCII.GetBytes(sendstring)
            IO_Box_Udp.BeginSend(Byte_Temp, Byte_Temp.Length, IO_Box_Connect, AddressOf IO_Box_set_output_delay_sendEnd, IO_Box_Udp)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub IO_Box_set_output_delay_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim Send_Check As Integer
        Try

            Send_Check = IO_Box_Udp.EndSend(pIAsyncResult)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Sends only the prefix and the output number, with no delay value. It is started from
    ''' IO_Box_receiveEnd after the delay command has been echoed.
    ''' </summary>
    Private Sub IO_Box_set_output_pluse_sendData(ByVal Output_No As Integer)
        Dim sendstring As String
        Dim Byte_Temp() As Byte
        Try
            sendstring = "sr" & Output_No.ToString
            Byte_Temp = System.Text.Encoding.ASCII.GetBytes(sendstring)
            IO_Box_Udp.BeginSend(Byte_Temp, Byte_Temp.Length, IO_Box_Connect, AddressOf IO_Box_set_output_pluse_sendEnd, IO_Box_Udp)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub IO_Box_set_output_pluse_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim Send_Check As Integer
        Try
            Send_Check = IO_Box_Udp.EndSend(pIAsyncResult)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' True only means that the send thread started; any later send error is swallowed in the
    ''' thread and in the callback.
    ''' </summary>
    Public Function IO_Box_Set_Output(ByVal Output() As Byte) As Boolean
        IO_Box_Set_Output = False
        Try
            IO_Box_Communication_Set_Output = New Threading.Thread(AddressOf IO_Box_set_output_sendData)
            IO_Box_Communication_Set_Output.Start(Output)
            IO_Box_Set_Output = True
        Catch ex As Exception
            IO_Box_Set_Output = False
        End Try
    End Function

    ''' <summary>
    ''' Builds a 12-byte frame: four fixed header bytes and then one byte per output, each offset by
    ''' 48. For example {1,0,0,0,0,0,0,1} gives 49,48,48,48,48,48,48,49 in positions 4 to 11.
    ''' </summary>
    Private Sub IO_Box_set_output_sendData(ByVal Output_Value() As Byte)
        Dim Byte_Temp() As Byte
        Try
            ReDim Byte_Temp(11)
            Byte_Temp(0) = 115
            Byte_Temp(1) = 101
            Byte_Temp(2) = 116
            Byte_Temp(3) = 114
            ' An array shorter than eight elements, or a value above 207, makes an index or
            ' overflow exception here; the Catch swallows it and nothing is sent.
            Byte_Temp(4) = CInt(Output_Value(0) + 48)
            Byte_Temp(5) = CInt(Output_Value(1) + 48)
            Byte_Temp(6) = CInt(Output_Value(2) + 48)
            Byte_Temp(7) = CInt(Output_Value(3) + 48)
            Byte_Temp(8) = CInt(Output_Value(4) + 48)
            Byte_Temp(9) = CInt(Output_Value(5) + 48)
            Byte_Temp(10) = CInt(Output_Value(6) + 48)
            Byte_Temp(11) = CInt(Output_Value(7) + 48)
            IO_Box_Udp.BeginSend(Byte_Temp, Byte_Temp.Length, IO_Box_Connect, AddressOf IO_Box_set_output_sendEnd, IO_Box_Udp)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub IO_Box_set_output_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim Send_Check As Integer

        Try
            Send_Check = IO_Box_Udp.EndSend(pIAsyncResult)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' No and On_Signal are packed into a two-element Integer array because a thread start routine
    ''' takes a single object parameter.
    ''' </summary>
    Public Function IO_Box_Set_Single_Output(ByVal No As Integer, ByVal On_Signal As Integer) As Boolean
        Dim Output() As Integer
        IO_Box_Set_Single_Output = False
        Try
            ReDim Output(1)
            Output(0) = No
            Output(1) = On_Signal
            IO_Box_Communication_Set_Output = New Threading.Thread(AddressOf IO_Box_set_single_output_sendData)

            IO_Box_Communication_Set_Output.Start(Output)
            IO_Box_Set_Single_Output = True
        Catch ex As Exception
            IO_Box_Set_Single_Output = False
        End Try
    End Function

    ''' <summary>
    ''' Builds a two-byte frame. The first byte is 76 for On_Signal 1 and 68 for 0; any other value
    ''' leaves it at zero. The second byte is 48 plus the output number, so output 3 gives 51.
    ''' </summary>
    Private Sub IO_Box_set_single_output_sendData(ByVal Send_Para() As Integer)
        Dim Byte_Temp() As Byte
        Try
            ReDim Byte_Temp(1)

            If Send_Para(1) = 1 Then             ''''open DO port
                Byte_Temp(0) = 76
            ElseIf Send_Para(1) = 0 Then        ''''close DO port
                Byte_Temp(0) = 68
            End If
            Byte_Temp(1) = 48 + Send_Para(0)
            IO_Box_Udp.BeginSend(Byte_Temp, Byte_Temp.Length, IO_Box_Connect, AddressOf IO_Box_set_single_output_sendEnd, IO_Box_Udp)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub IO_Box_set_single_output_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim Send_Check As Integer

        Try
            Send_Check = IO_Box_Udp.EndSend(pIAsyncResult)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works like IO_Box_Set_Single_Output, but the On_Signal value is the only thread parameter.
    ''' </summary>
    Public Function IO_Box_Set_All_Output(ByVal On_Signal As Integer) As Boolean
        IO_Box_Set_All_Output = False

        Try
            IO_Box_Communication_Set_Output = New Threading.Thread(AddressOf IO_Box_set_all_output_sendData)
            IO_Box_Communication_Set_Output.Start(On_Signal)
            IO_Box_Set_All_Output = True
        Catch ex As Exception
            IO_Box_Set_All_Output = False
        End Try
    End Function

    Private Sub IO_Box_set_all_output_sendData(ByVal On_Signal As Integer)
        Dim Byte_Temp() As Byte
        Try
            ReDim Byte_Temp(1)
            If On_Signal = 0 Then
                Byte_Temp(0) = 68
            ElseIf On_Signal = 1 Then
                Byte_Temp(0) = 76
            End If
            ' The fixed second byte 65 takes the place of the output number used by the
            ' single-output frame, so the same first byte applies to all outputs.
            Byte_Temp(1) = 65
            IO_Box_Udp.BeginSend(Byte_Temp, Byte_Temp.Length, IO_Box_Connect, AddressOf IO_Box_set_all_output_sendEnd, IO_Box_Udp)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub IO_Box_set_all_output_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim Send_Check As Integer

        Try
            Send_Check = IO_Box_Udp.EndSend(pIAsyncResult)
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Sends a fixed four-byte acknowledgement in answer to a notification packet that matched this
    ''' module's address.
    ''' </summary>
    Private Sub IO_Box_ack_input_sendData()
        Dim Byte_Temp() As Byte
        Try
            ReDim Byte_Temp(3)
            Byte_Temp(0) = 90
            Byte_Temp(1) = 77
            Byte_Temp(2) = 79
            Byte_Temp(3) = 75
            IO_Box_Udp.BeginSend(Byte_Temp, Byte_Temp.Length, IO_Box_Connect, AddressOf IO_Box_ack_input_sendEnd, IO_Box_Udp)

        Catch ex As Exception

        End Try


    End Sub
    Private Sub IO_Box_ack_input_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim Send_Check As Integer

        Try
            Send_Check = IO_Box_Udp.EndSend(pIAsyncResult)

        Catch ex As Exception

        End Try

        ' Enabled outside the Try, so the delayed status query is scheduled even if EndSend
        ' failed.
        Input_Delay_Timer.Enabled = True
    End Sub

    '''' Conver the number system   '''
    Private Function ConvertString(ByVal value As String, ByVal fromBase As Integer, ByVal toBase As Integer) As String
        Dim result As String
        Dim decValue As Integer

        decValue = Convert.ToInt32(value, fromBase)
        result = Convert.ToString(decValue, toBase)
        Return result
    End Function

    '''''' IO_Box_Connect_BackgroundWorker
    Private Sub IO_Box_Connect_BackgroundWorker_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IO_Box_Connect_BackgroundWorker.Disposed
        IO_Box_Communication_Start = New System.Threading.Thread(AddressOf IO_Box_start_sendData)
        IO_Box_Communication_Start.Start()
        IO_Box_Receive_Thread = New System.Threading.Thread(AddressOf IO_Box_receiveData)
        IO_Box_Receive_Thread.Start()

    End Sub

    ''' <summary>
    ''' Sends the same four-byte status query as IO_Box_read_sendData, but completes through its own
    ''' callback.
    ''' </summary>
    Private Sub IO_Box_start_sendData()
        Dim Byte_Temp() As Byte
        Try
            ReDim Byte_Temp(3)
            Byte_Temp(0) = 68
            Byte_Temp(1) = 85
            Byte_Temp(2) = 77
            Byte_Temp(3) = 80
            IO_Box_Udp.BeginSend(Byte_Temp, Byte_Temp.Length, IO_Box_Connect, AddressOf IO_Box_start_sendEnd, IO_Box_Udp)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub IO_Box_start_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim Send_Check As Integer

        Try
            Send_Check = IO_Box_Udp.EndSend(pIAsyncResult)
        Catch ex As Exception

        End Try
    End Sub
    '**************** Defined Procedure for After Read Data ********************
    Private Sub IO_Box_read_sendData()
        ' The status query sent by both timers; the module's reply is parsed in IO_Box_receiveEnd.
        Dim Byte_Temp() As Byte
        Try
            ReDim Byte_Temp(3)
            Byte_Temp(0) = 68
            Byte_Temp(1) = 85
            Byte_Temp(2) = 77
            Byte_Temp(3) = 80
            IO_Box_Udp.BeginSend(Byte_Temp, Byte_Temp.Length, IO_Box_Connect, AddressOf IO_Box_read_sendEnd, IO_Box_Udp)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub IO_Box_read_sendEnd(ByVal pIAsyncResult As IAsyncResult)
        Dim Send_Check As Integer

        Try
            Send_Check = IO_Box_Udp.EndSend(pIAsyncResult)
        Catch ex As Exception

        End Try

    End Sub

    ''''' receive data '''''
    Private Sub IO_Box_receiveData()
        Try
            ' Arms the first receive of the loop; after that, IO_Box_receiveEnd re-arms itself
            ' after each non-empty packet.
            IO_Box_Udp.BeginReceive(AddressOf IO_Box_receiveEnd, IO_Box_Udp)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Completion of each receive. A non-empty packet is matched in this order: the echo of the
    ''' last delay command, then a comma-separated status reply ending in END_MARK, then a binary
    ''' notification carrying this module's address. An empty or failed receive ends the loop and
    ''' starts a reconnect.
    ''' </summary>
    Private Sub IO_Box_receiveEnd(ByVal ar As IAsyncResult)
        Dim Data_Echo As String
        Dim Split_Char() As Char
        Dim Split_String() As String
        Dim Input_Value() As Integer
        Dim Receive_Length As Integer
        Dim Receive_Bytes() As Byte

        Dim Output_Check_0 As String
        Dim Output_Check_1 As String
        Dim Output_Check_2 As String
        Dim Output_Check_3 As String
        Dim Output_Check_4 As String
        Dim Output_Check_5 As String
        Dim Output_Check_6 As String
        Dim Output_Check_7 As String

        Dim Input_Check_0 As String
        Dim Input_Check_1 As String
        Dim Input_Check_2 As String
        Dim Input_Check_3 As String
        Dim Input_Check_4 As String
        Dim Input_Check_5 As String
        Dim Input_Check_6 As String
        Dim Input_Check_7 As String

        Dim i As Integer
        Dim j As Integer

        ' Stops the keep-alive poll while the packet is handled; it is restarted below, which
        ' resets the 3000 ms countdown, so polls only go out after 3 seconds without traffic.
        Keep_Alive_Timer.Enabled = False

        If IO_Box_Udp.Client.Connected Then
            ' Emptied first so that, if EndReceive throws, the length check below sees zero
            ' instead of the previous packet.
            ReDim IO_Box_BteAccept(-1)

            Try
                ' EndReceive also overwrites IO_Box_Connect with the sender's endpoint, and later
                ' sends use that endpoint.
                IO_Box_BteAccept = IO_Box_Udp.EndReceive(ar, IO_Box_Connect)
            Catch ex As Exception
                First_Run_Signal = False
                code = 1
            End Try

            Receive_Length = IO_Box_BteAccept.Length
            ' An empty result leaves no BeginReceive armed, so the loop stays stopped until a
            ' reconnect completes. Because of the counter, a second empty completion before the
            ' rebuild does not start the busy worker again.
            If Receive_Length = 0 Then
                IO_Box_QQ = IO_Box_QQ + 1
                If IO_Box_QQ = 1 Then
                    First_Run_Signal = False
                    IO_Box_Reconnect_BackgroundWorker.RunWorkerAsync()
                    code = 1
                End If
            End If

            If Receive_Length > 0 Then
                code = 2
                ReDim Split_Char(0)
                ' Splitting a one-element Char array gives a single NUL character, so trailing
                ' NULs are trimmed and CRLF pairs removed. The first character is then dropped for
                ' field parsing.
                Data_Echo = System.Text.Encoding.UTF8.GetString(IO_Box_BteAccept).TrimEnd(Split_Char).Replace(vbCrLf, "")
                If Data_Echo.Length > 0 Then
                    Data_Echo = Data_Echo.Substring(1)
                End If

                ' The comparison uses the text before the first character is dropped, so it must
                ' equal the whole delay command, such as "sr3,500". A match clears the record so a
                ' repeated echo does not send a second pulse.
                If System.Text.Encoding.UTF8.GetString(IO_Box_BteAccept).TrimEnd(Split_Char).Replace(vbCrLf, "") = Output_Delay_Send Then
                    Output_Delay_Send = ""
                    Try
                        IO_Box_Communication_Set_Output_Pluse = New Threading.Thread(AddressOf IO_Box_set_output_pluse_sendData)
                        IO_Box_Communication_Set_Output_Pluse.Start(Output_No)
                    Catch ex As Exception

                    End Try
                Else
                    ' The comma split is done on the trimmed text that has its first character
                    ' dropped; the whole-text form is used only for the echo check above.
                    Split_String = Data_Echo.Trim.Split(",")

                    ' Has_Status_Fields guards every Remove below, each of which strips the last
                    ' two characters of a field; without it, a short reply would throw inside this
                    ' callback.
                    If Split_String(Split_String.Length - 1) = "END_MARK" AndAlso Has_Status_Fields(Split_String) Then
                        '''  Output_Status_Update  '''
                        Output_Check_0 = Split_String(0).Remove(Split_String(0).Length - 2, 2)
                        ' A field whose text without its last two characters is neither OUT_ON nor
                        ' OUT_OFF leaves that Output slot unchanged; for example "OUT_ON01" sets
                        ' it to 1.
                        If Output_Check_0 = "OUT_ON" Then
                            Output(0) = 1
                        ElseIf Output_Check_0 = "OUT_OFF" Then
                            Output(0) = 0
                        End If
                        Output_Check_1 = Split_String(1).Remove(Split_String(1).Length - 2, 2)
                        If Output_Check_1 = "OUT_ON" Then
                            Output(1) = 1
                        ElseIf Output_Check_1 = "OUT_OFF" Then
                            Output(1) = 0
                        End If
                        Output_Check_2 = Split_String(2).Remove(Split_String(2).Length - 2, 2)
                        If Output_Check_2 = "OUT_ON" Then
                            Output(2) = 1
                        ElseIf Output_Check_2 = "OUT_OFF" Then
                            Output(2) = 0
                        End If
                        Output_Check_3 = Split_String(3).Remove(Split_String(3).Length - 2, 2)
                        If Output_Check_3 = "OUT_ON" Then
                            Output(3) = 1
                        ElseIf Output_Check_3 = "OUT_OFF" Then
                            Output(3) = 0
                        End If
                        Output_Check_4 = Split_String(4).Remove(Split_String(4).Length - 2, 2)
                        If Output_Check_4 = "OUT_ON" Then
                            Output(4) = 1
                        ElseIf Output_Check_4 = "OUT_OFF" Then
                            Output(4) = 0
                        End If
                        Output_Check_5 = Split_String(5).Remove(Split_String(5).Length - 2, 2)
                        If Output_Check_5 = "OUT_ON" Then
                            Output(5) = 1
                        ElseIf Output_Check_5 = "OUT_OFF" Then
                            Output(5) = 0
                        End If
                        Output_Check_6 = Split_String(6).Remove(Split_String(6).Length - 2, 2)
                        If Output_Check_6 = "OUT_ON" Then
                            Output(6) = 1
                        ElseIf Output_Check_6 = "OUT_OFF" Then
                            Output(6) = 0
                        End If
                        Output_Check_7 = Split_String(7).Remove(Split_String(7).Length - 2, 2)
                        If Output_Check_7 = "OUT_ON" Then
                            Output(7) = 1
                        ElseIf Output_Check_7 = "OUT_OFF" Then
                            Output(7) = 0
                        End If

                        '''  Input_Status_Update  '''
                        ReDim Input_Value(15)
                        ' Input_Value is a fresh array, so an input field matching neither IN_ON
                        ' nor IN_OFF reads as 0, unlike the outputs above.
                        Input_Check_0 = Split_String(8).Remove(Split_String(8).Length - 2, 2)
                        If Input_Check_0 = "IN_ON" Then
                            Input_Value(0) = 1
                        ElseIf Input_Check_0 = "IN_OFF" Then
                            Input_Value(0) = 0
                        End If
                        Input_Check_1 = Split_String(9).Remove(Split_String(9).Length - 2, 2)
                        If Input_Check_1 = "IN_ON" Then
                            Input_Value(1) = 1
                        ElseIf Input_Check_1 = "IN_OFF" Then
                            Input_Value(1) = 0
                        End If
                        Input_Check_2 = Split_String(10).Remove(Split_String(10).Length - 2, 2)
                        If Input_Check_2 = "IN_ON" Then
                            Input_Value(2) = 1
                        ElseIf Input_Check_2 = "IN_OFF" Then
                            Input_Value(2) = 0
                        End If
                        Input_Check_3 = Split_String(11).Remove(Split_String(11).Length - 2, 2)
                        If Input_Check_3 = "IN_ON" Then
                            Input_Value(3) = 1
                        ElseIf Input_Check_3 = "IN_OFF" Then
                            Input_Value(3) = 0
                        End If
                        Input_Check_4 = Split_String(12).Remove(Split_String(12).Length - 2, 2)
                        If Input_Check_4 = "IN_ON" Then
                            Input_Value(4) = 1
                        ElseIf Input_Check_4 = "IN_OFF" Then
                            Input_Value(4) = 0
                        End If
                        Input_Check_5 = Split_String(13).Remove(Split_String(13).Length - 2, 2)
                        If Input_Check_5 = "IN_ON" Then
                            Input_Value(5) = 1
                        ElseIf Input_Check_5 = "IN_OFF" Then
                            Input_Value(5) = 0
                        End If
                        Input_Check_6 = Split_String(14).Remove(Split_String(14).Length - 2, 2)
                        If Input_Check_6 = "IN_ON" Then
                            Input_Value(6) = 1
                        ElseIf Input_Check_6 = "IN_OFF" Then
                            Input_Value(6) = 0
                        End If
                        Input_Check_7 = Split_String(15).Remove(Split_String(15).Length - 2, 2)
                        If Input_Check_7 = "IN_ON" Then
                            Input_Value(7) = 1
                        ElseIf Input_Check_7 = "IN_OFF" Then
                            Input_Value(7) = 0
                        End If
                        ' Only eight inputs are parsed; slots 8 to 15 are set to zero before the
                        ' optional inversion.
                        Input_Value(8) = 0
                        Input_Value(9) = 0
                        Input_Value(10) = 0
                        Input_Value(11) = 0
                        Input_Value(12) = 0
                        Input_Value(13) = 0
                        Input_Value(14) = 0
                        Input_Value(15) = 0

                        ' With Reversal = 1, every slot is inverted, so slots 8 to 15 report 1.
                        ' For example, a parsed input of 1 in slot 0 gives Input(0) = 0.
                        If Reversal = 1 Then
                            For j = 0 To 15 Step 1
                                If Input_Value(j) = 1 Then
                                    Input(j) = 0
                                End If
                                If Input_Value(j) = 0 Then
                                    Input(j) = 1
                                End If
                            Next
                        Else
                            For i = 0 To 15 Step 1
                                Input(i) = Input_Value(i)
                            Next
                        End If

                        Output(8) = 0
                        Output(9) = 0
                        Output(10) = 0
                        Output(11) = 0
                        Output(12) = 0
                        Output(13) = 0
                        Output(14) = 0
                        Output(15) = 0
                        ' Raised only after Input and Output are both filled, so CodeChanged
                        ' handlers see a complete snapshot.
                        code = 62
                    ElseIf Receive_Length >= 9 Then
                        ReDim Receive_Bytes(Receive_Length - 1)
                        Receive_Bytes = IO_Box_BteAccept
                        If (Receive_Bytes(Receive_Length - 9) = 90 And Receive_Bytes(Receive_Length - 8) = 77 And Receive_Bytes(Receive_Length - 7) = 73 And Receive_Bytes(Receive_Length - 6) = 80 And Receive_Bytes(Receive_Length - 5) = IP_Address_Array(0) And Receive_Bytes(Receive_Length - 4) = IP_Address_Array(1) And Receive_Bytes(Receive_Length - 3) = IP_Address_Array(2) And Receive_Bytes(Receive_Length - 2) = IP_Address_Array(3)) Then
                            ' Cancels any pending delayed query. The acknowledgement callback
                            ' restarts the timer, so the status query goes out Input_Delay ms
                            ' after the acknowledgement is sent.
                            Input_Delay_Timer.Enabled = False
                            Try
                                IO_Box_Communication_Ack_Input = New System.Threading.Thread(AddressOf IO_Box_ack_input_sendData)
                                IO_Box_Communication_Ack_Input.Start()
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                End If

                ' Runs for every non-empty packet, whatever branch matched, so any traffic
                ' postpones the next keep-alive poll.
                If Close_Signal = True Then
                    Keep_Alive_Timer.Enabled = False
                Else
                    Keep_Alive_Timer.Enabled = True
                End If

                Try
                    IO_Box_Udp.BeginReceive(AddressOf IO_Box_receiveEnd, IO_Box_Udp)
                Catch ex As Exception

                End Try
            End If
        Else
            ' A disconnected socket ends the loop without EndReceive or a reconnect; only
            ' ReconnectTimer or a new Start_Work brings traffic back.
            IO_Box_receiveDone.Set()
        End If

    End Sub

    ''' <summary>
    ''' A status reply needs at least 16 fields, and each of the first 16 must have at least two
    ''' characters, so that the Remove of the last two characters in IO_Box_receiveEnd cannot throw.
    ''' </summary>
    Private Function Has_Status_Fields(ByVal Fields() As String) As Boolean
        Dim k As Integer
        If Fields Is Nothing OrElse Fields.Length < 16 Then
            Return False
        End If
        For k = 0 To 15 Step 1
            If Fields(k) Is Nothing OrElse Fields(k).Length < 2 Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub Input_Delay_Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Input_Delay_Timer.Elapsed
        ' Turned off at once so this one-shot query is not repeated by the timer's AutoReset; only
        ' a new acknowledgement re-arms it.
        Input_Delay_Timer.Enabled = False
        IO_Box_Communication_Read = New System.Threading.Thread(AddressOf IO_Box_read_sendData)
        IO_Box_Communication_Read.Start()
    End Sub

    '*********** Timer Check Module Status *************
    Private Sub Keep_Alive_Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Keep_Alive_Timer.Elapsed
        ' Fires every 3000 ms while no packet arrives, because only IO_Box_receiveEnd turns this
        ' timer off, and only while it handles a packet.
        IO_Box_Communication_Read = New System.Threading.Thread(AddressOf IO_Box_read_sendData)
        IO_Box_Communication_Read.Start()
    End Sub
    Private Sub IO_Box_Reconnect_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles IO_Box_Reconnect_BackgroundWorker.DoWork
        Try
            ' Closing the client here frees local port 9128 before ReconnectTimer_Elapsed binds a
            ' new one.
            IO_Box_Udp.Close()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub IO_Box_Reconnect_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IO_Box_Reconnect_BackgroundWorker.RunWorkerCompleted
        ' The retry happens 3000 ms after the socket has closed, not right away.
        ReconnectTimer.Enabled = True
        IO_Box_Reconnect_BackgroundWorker.Dispose()
    End Sub

    Private Sub ReconnectTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ReconnectTimer.Elapsed
        ' Disabled first so a slow rebuild is not started a second time by the next tick.
        ReconnectTimer.Enabled = False

        Try
            IO_Box_IP_Connect = System.Net.IPAddress.Parse(IO_Box_IP_Address)
            IO_Box_Port_Connect = IO_Box_Port
            IO_Box_Connect = New System.Net.IPEndPoint(IO_Box_IP_Connect, IO_Box_Port_Connect)
            ' The old client is closed before a new one binds port 9128; the binding would fail
            ' while the old one still held the port.
            If IO_Box_Udp IsNot Nothing Then IO_Box_Udp.Close()
            IO_Box_Udp = New System.Net.Sockets.UdpClient(9128)
            ' Uses the same connect worker as Start_Work, so its completion handler restarts the
            ' sender and receive loop once Connected is true.
            IO_Box_Connect_BackgroundWorker.RunWorkerAsync()
            ' Reset only after RunWorkerAsync succeeds, so if starting the worker throws, further
            ' empty receives still do not start a second reconnect.
            IO_Box_QQ = 0

        Catch ex As Exception
            ' Any failure here, such as a busy worker or a port still in use, retries 3000 ms
            ' later unless Stop_Work or Dispose has set Close_Signal.
            If Not Close_Signal Then ReconnectTimer.Enabled = True
        End Try

    End Sub


End Class
