' Controls a serial device that takes eight-digit one-hot "SetVal:" commands, so that at most one
' of eight outputs is set at a time, and reports progress by setting code, which raises
' CodeChanged. Start_Work builds the port from stored settings and runs the background worker,
' which opens the port, sends an all-zero command and starts AskTimer polling. If opening fails,
' ReconnectTimer reruns the worker until Close_Signal is set. Replies reach the DataReceived
' handler, which decodes the last eight-digit group and compares it with Target_Socket_No. Every
' write goes through SendCommandSafe under SerialWriteLock. Port work happens only when
' Device_Type is 1.
Imports System.IO.Ports
Imports System.Threading
Imports System.Net.Sockets
Imports System.Timers
Imports System.Threading.Thread
Imports TELVIRIX_Logger
Imports System.Text

Public Class Socket_Tray
    Implements IDisposable

    Private Device_Name As String '设备名
    Private Device_Type As Integer '设备类型
    Private Properties As String '设备属性
    Private Device_Index As Integer '设备序列号

    Friend WithEvents Socket_Tray_Serial_Port As SerialPort
    Private Socket_Tray_Serial_Port_Name As String, Socket_Tray_Serial_Port_BaudRate As Integer, Socket_Tray_Serial_Port_Parity As Parity, Socket_Tray_Serial_Port_DataBits As Integer, Socket_Tray_Serial_Port_StopBits As StopBits
    Friend WithEvents Socket_Tray_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker

    Friend WithEvents ReconnectTimer As System.Timers.Timer
    Friend WithEvents Exit_Timer As Timers.Timer
    Friend WithEvents AskTimer As System.Timers.Timer

    Private logger As IEasyLogger

    ''' <summary>
    ''' Close_Signal tells timers and handlers to stop acting. First_Start limits the open-failure
    ''' code to the first failure. Test_Signal only adds " Test" to log lines.
    ''' </summary>
    Dim Close_Signal, First_Start, Test_Signal As Boolean
    Dim Data_Path, Log_Path As String
    ''' <summary>
    ''' Socket_Output_Last_No keeps the last reported output so that code 61 is raised only when the
    ''' confirmed output changes.
    ''' </summary>
    Dim Socket_Output_No, Socket_Output_Last_No As Integer
    Private Socket_Tray_BteAccept() As Byte
    ''' <summary>
    ''' Shared by every writer; SendCommandSafe takes it again inside callers that already hold it,
    ''' which Monitor-based SyncLock allows on the same thread.
    ''' </summary>
    Private ReadOnly SerialWriteLock As New Object
    ''' <summary>
    ''' DateTime.MinValue (the default) means nothing has been sent yet, so the first write is not
    ''' delayed.
    ''' </summary>
    Dim LastSendTime As DateTime
    ''' <summary>
    ''' The output most recently requested through Socket_Tray_Set_Output; a reply counts only if it
    ''' matches this value.
    ''' </summary>
    Dim Target_Socket_No As Int16


    Private m_code As Integer

    Public Delegate Sub CodeChangedHandler(ByVal c As Integer, ByVal Device_Index As Integer, ByVal Value As Integer)
    Public Event CodeChanged As CodeChangedHandler

    ''' <summary>
    ''' Close_Signal is set first so handlers still running see shutdown. The null-conditional calls
    ''' allow for members that were never created.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Close_Signal = True
        ReconnectTimer?.Dispose()
        Exit_Timer?.Dispose()
        AskTimer?.Dispose()
        Socket_Tray_Serial_Port?.Dispose()
        Socket_Tray_Connect_BackgroundWorker?.Dispose()
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' A new SerialPort is created on each start; assigning it to the WithEvents field attaches the
    ''' DataReceived handler to the new instance. RunWorkerAsync throws while the worker is still
    ''' busy, and that exception is only logged.
    ''' </summary>
    Public Sub Start_Work()
        Close_Signal = False
        First_Start = False
        Socket_Tray_Serial_Port = New System.IO.Ports.SerialPort()
        Socket_Tray_Serial_Port.PortName = Socket_Tray_Serial_Port_Name
        Socket_Tray_Serial_Port.BaudRate = Socket_Tray_Serial_Port_BaudRate
        Socket_Tray_Serial_Port.Parity = Socket_Tray_Serial_Port_Parity
        Socket_Tray_Serial_Port.DataBits = Socket_Tray_Serial_Port_DataBits
        Socket_Tray_Serial_Port.StopBits = Socket_Tray_Serial_Port_StopBits
        Try
            Socket_Tray_Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Close_Signal is set before the timers are stopped so that a tick already in progress backs
    ''' out.
    ''' </summary>
    Public Sub Stop_Work()
        Close_Signal = True
        First_Start = False
        ReconnectTimer.Enabled = False
        AskTimer.Enabled = False
        Select Case Device_Type
            Case 1
                If Socket_Tray_Serial_Port IsNot Nothing AndAlso Socket_Tray_Serial_Port.IsOpen() Then
                    ' With 0, Socket_Tray_Set_Output itself calls Socket_Tray_Reset, so two
                    ' all-zero commands are sent, kept at least 250 ms apart by SendCommandSafe.
                    Dim Set_Output As Boolean = Socket_Tray_Set_Output(0)
                    If Set_Output = True Then
                        Socket_Tray_Reset()
                        Socket_Output_No = 0
                    End If
                End If
            Case 2

            Case 3

        End Select

        ' Closing and disposal are left to Exit_Timer rather than done here.
        Exit_Timer.Enabled = True
        ReconnectTimer.Enabled = False
    End Sub

    Public Sub Change_Logger_Name()
        Dim filename As String
        Dim now As DateTime
        now = DateTime.Now
        ' Builds a monthly file name in the form yyyyMM.txt, so all lines from one month go to the
        ' same file under Log_Path.
        filename = now.ToString("yyyyMM") + ".txt"
        logger = EasyLoggerManager.GetLogger($"{Device_Name}", filename, Log_Path)
    End Sub

    Private Sub Exit_Timer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Exit_Timer.Elapsed
        ' Disabled at once so that a tick only repeats when the branch below re-enables it.
        Exit_Timer.Enabled = False
        Try
            ' Disposal and code 10 happen only if the port is already closed when the timer fires.
            ' An open port is closed, and the timer is rearmed so the next tick disposes it.
            Dim Test_Var As Boolean = Not Socket_Tray_Serial_Port.IsOpen()
            If Test_Var = True Then
                Try
                    Socket_Tray_Serial_Port.Dispose()
                    Socket_Tray_Serial_Port = Nothing
                    code = 10
                    Test_Var = Test_Signal
                    If Test_Var = True Then
                        logger.Info("Close(" & Device_Type.ToString() & ":" & Properties & ") Test")
                    Else
                        logger.Info("Close(" & Device_Type.ToString() & ":" & Properties & ")")
                    End If
                Catch ex As Exception
                    logger.Error(ex.ToString())
                    Test_Var = Test_Signal
                    If Test_Var = True Then
                        logger.Info("Close_Fail(" & Device_Type.ToString() & ":" & Properties & ") Test")
                    Else
                        logger.Info("Close_Fail(" & Device_Type.ToString() & ":" & Properties & ")")
                    End If
                End Try
            Else
                Try
                    Socket_Tray_Serial_Port.Close()
                    Exit_Timer.Enabled = True
                Catch ex As Exception
                    logger.Error(ex.ToString())
                End Try
            End If
        Catch ex As Exception
            logger.Error(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker's thread. Any open port is closed first so Open does not fail on a port
    ''' that is already in use by this instance.
    ''' </summary>
    Private Sub Socket_Tray_Connect_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Socket_Tray_Connect_BackgroundWorker.DoWork

        Select Case Device_Type
            Case 1
                Try
                    Dim Test_Var As Boolean = Socket_Tray_Serial_Port.IsOpen() ' 判断串口是否打开

                    If Test_Var = True Then
                        Socket_Tray_Serial_Port.Close() ' 关闭串口
                    End If

                    Socket_Tray_Serial_Port.Open() ' 打开串口

                    Test_Var = Test_Signal
                    If Test_Var = True Then
                        logger.Info("Open(" & Device_Type.ToString() & ":" & Properties & ") Test") '记录设备类型和属性
                    Else
                        logger.Info("Open(" & Device_Type.ToString() & ":" & Properties & ")") '记录设备类型和属性
                    End If

                    ' Sends the all-zero command through the reset path. A False result means the
                    ' port was found closed.
                    Dim Set_Output As Boolean = Socket_Tray_Set_Output(0)

                    If Set_Output = True Then
                        ' Socket_Output_No is cleared before code is set, because the CodeChanged
                        ' event passes Socket_Output_No along.
                        Socket_Output_No = 0
                        code = 1
                        AskTimer.Enabled = True
                    Else
                        code = 2
                        Test_Var = Test_Signal
                        If Test_Var = True Then
                            logger.Info("Open(" & Device_Type.ToString() & ":" & Properties & ") Test")
                        Else
                            logger.Info("Open(" & Device_Type.ToString() & ":" & Properties & ")")
                        End If
                    End If

                Catch ex As Exception
                    logger.Error(ex.ToString()) ' 捕获所有异常并记录日志
                    ' Only the first failure after Start_Work sets code 2, so repeated reconnect
                    ' attempts do not raise the event again for each failure.
                    Dim Test_Var As Boolean = Not First_Start
                    If Test_Var = True Then
                        code = 2
                        First_Start = True
                    End If
                    ReconnectTimer.Enabled = True '打开重连定时器
                    Test_Var = Test_Signal
                    If Test_Var = True Then
                        logger.Info("Open_Fail(" & Device_Type.ToString() & ":" & Properties & ") Test")
                    Else
                        logger.Info("Open_Fail(" & Device_Type.ToString() & ":" & Properties & ")")
                    End If
                End Try

            Case 2

            Case 3

        End Select
    End Sub
    Private Sub Socket_Tray_Connect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Socket_Tray_Connect_BackgroundWorker.RunWorkerCompleted

    End Sub

    Private Sub Socket_Tray_Connect_BackgroundWorker_Disposed(sender As Object, e As EventArgs) Handles Socket_Tray_Connect_BackgroundWorker.Disposed

    End Sub

    Private Sub ReconnectTimer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles ReconnectTimer.Elapsed
        ' Disabled at once, so each failed open arms exactly one retry from the worker's catch
        ' block.
        ReconnectTimer.Enabled = False
        If Close_Signal = False Then
            Try
                Socket_Tray_Connect_BackgroundWorker.RunWorkerAsync() 'assync方法使用后台线程异步执行 DoWork 事件（Socket_Tray_Connect_BackgroundWorker_DoWork）
            Catch ex As Exception
                logger.Error(ex.ToString())
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Keeps writes at least 250 ms apart. For example, if the last write was 100 ms ago, the
    ''' thread sleeps 150 ms before writing. LastSendTime is updated only when a write actually
    ''' happens.
    ''' </summary>
    Private Sub SendCommandSafe(cmd As String)
        SyncLock SerialWriteLock
            Dim now As DateTime = DateTime.Now

            If LastSendTime <> DateTime.MinValue Then
                Dim timeSinceLast As TimeSpan = now - LastSendTime
                Dim elapsedMs As Double = timeSinceLast.TotalMilliseconds
                If elapsedMs < 250 Then
                    Dim waitMs As Integer = 250 - CInt(elapsedMs)
                    If waitMs > 0 Then
                        Thread.Sleep(waitMs)
                    End If
                End If
            End If

            ' If the port is missing or closed, the command is dropped without raising an error.
            Dim Test_Var As Boolean = Socket_Tray_Serial_Port IsNot Nothing AndAlso Socket_Tray_Serial_Port.IsOpen()
            If Test_Var = True Then
                Socket_Tray_Serial_Port.Write(cmd) ' 写入命令
                LastSendTime = DateTime.Now
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Sends "SetVer" on each tick while the port is open. Once Close_Signal is seen, the timer
    ''' disables itself.
    ''' </summary>
    Private Sub AskTimer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles AskTimer.Elapsed
        Try
            Dim Close_Signal_private As Boolean = Close_Signal
            If Close_Signal_private = False Then
                Dim Test_Var As Boolean = Socket_Tray_Serial_Port IsNot Nothing AndAlso Socket_Tray_Serial_Port.IsOpen() ' 串口是否连接
                If Test_Var = True Then
                    SyncLock SerialWriteLock
                        SendCommandSafe("SetVer" & vbCr & vbLf)
                        logger.Info("Wait For Version...")
                    End SyncLock

                End If
            Else
                AskTimer.Enabled = False
            End If
        Catch ex As Exception
            logger.Error(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Builds "SetVal:" followed by eight digits, with a 1 at position Socket_No. For example, 3
    ''' gives "SetVal:00100000". Socket_No 0, or any value of 9 or more, goes to Socket_Tray_Reset,
    ''' and the function returns True whatever the reset returns.
    ''' </summary>
    Public Function Socket_Tray_Set_Output(ByVal Socket_No As Integer) As Boolean
        Dim ret As Boolean
        ret = False
        Dim output(7) As Integer

        ' Stored before the range check, so after a reset request the expected reply number is 0.
        Target_Socket_No = CShort(Socket_No)

        If Socket_No <> 0 AndAlso Socket_No < 9 Then
            Try
                output(Socket_No - 1) = 1 '在索引 Socket_No - 1 的位置将 output 数组的值设为 1
            Catch ex As Exception
                logger.Error(ex.ToString())
            End Try
            Dim cmd As String = "SetVal:"
            For i As Integer = 0 To output.Length - 1
                cmd = cmd & output(i).ToString()
            Next

            Try
                SyncLock SerialWriteLock
                    Dim Port_Open As Boolean = Socket_Tray_Serial_Port IsNot Nothing AndAlso Socket_Tray_Serial_Port.IsOpen()
                    If Port_Open = False Then
                        ' Leaving the SyncLock through Return still releases the lock.
                        Return False
                    End If
                    SendCommandSafe(cmd & vbCr & vbLf) ' 写入带输入信息的 cmd 命令
                    logger.Info("Send Command:" & cmd)
                End SyncLock

                Dim Test_Var As Boolean = Test_Signal
                If Test_Var = True Then
                    logger.Info("Send " & Socket_No.ToString() & " Start Test")
                Else
                    logger.Info("Send " & Socket_No.ToString() & " Start")
                End If
                ' True means the command was handed to the port. It does not mean the device
                ' confirmed it; confirmation comes through DataReceived.
                ret = True
            Catch ex As Exception
                logger.Error(ex.ToString())
                ret = False
            End Try
        Else
            Socket_Tray_Reset()
            ret = True
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Returns False without writing when the port is missing or closed. Otherwise it sends the
    ''' all-zero command and returns True unless the write throws.
    ''' </summary>
    Public Function Socket_Tray_Reset() As Boolean
        Dim ret As Boolean
        Dim Test_Var As Boolean

        If Socket_Tray_Serial_Port IsNot Nothing Then
            Test_Var = Not Socket_Tray_Serial_Port.IsOpen()
        Else
            Test_Var = True
        End If

        If Test_Var = True Then
            ret = False
            Return ret
        End If

        Try
            SyncLock SerialWriteLock
                SendCommandSafe("SetVal:00000000" & vbCr & vbLf)
                logger.Info("Start Reset:")
            End SyncLock

            Test_Var = Test_Signal
            If Test_Var = True Then
                logger.Info("Reset OK Test")
            Else
                logger.Info("Reset OK")
            End If

            ret = True
        Catch ex As Exception
            logger.Error(ex.ToString())
            ret = False
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Runs on the SerialPort event thread. The 500 ms sleep lets the rest of a reply arrive before
    ''' the byte count is taken.
    ''' </summary>
    Private Sub Socket_Tray_Serial_Port_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles Socket_Tray_Serial_Port.DataReceived
        Dim Close_Signal_private As Boolean = Close_Signal
        Dim Bytes_Count As Integer
        Dim strRcv As String, strValues() As String
        If Close_Signal_private = False Then
            Sleep(500)
            Try
                Bytes_Count = Socket_Tray_Serial_Port.BytesToRead
            Catch ex As Exception
                logger.Error(ex.ToString())
            End Try
            Try
                If Socket_Tray_Serial_Port.BytesToRead > 0 Then
                    ' The buffer is sized from the count read before the second BytesToRead check,
                    ' and Read uses that earlier count.
                    ReDim Socket_Tray_BteAccept(Bytes_Count - 1)
                    Socket_Tray_Serial_Port.Read(Socket_Tray_BteAccept, 0, Bytes_Count)
                    ' A reply is parsed only if its first byte is 83; otherwise the bytes are only
                    ' discarded.
                    If Socket_Tray_BteAccept(0) = 83 Then
                        strRcv = System.Text.Encoding.UTF8.GetString(Socket_Tray_BteAccept)
                        logger.Info("Receive Value Message:" & strRcv)

                        ' After CRLF is removed, only the piece after the last split character is
                        ' used. For example, a final piece of "00100000" gives index 3.
                        strValues = strRcv.Replace(vbCrLf, "").Split(CChar("S")) ' 以字符'S'为分隔符分割字符串
                        Dim totalValues As Integer = strValues.Length

                        Dim Socket_No_receive_temp As Integer = OneHotStringToIndex(strValues(totalValues - 1))
                        ' A decoded output that differs from the requested one, including an
                        ' invalid reply that decodes to 0, is reported as output 0.
                        Dim Socket_No_receive As Boolean = (Socket_No_receive_temp = Target_Socket_No)
                        If Socket_No_receive = True Then
                            Socket_Output_No = Socket_No_receive_temp
                        Else
                            Socket_Output_No = 0
                        End If
                        If Socket_Output_Last_No <> Socket_Output_No Then
                            Socket_Output_Last_No = Socket_Output_No
                            ' Socket_Output_No is already updated at this point, so CodeChanged
                            ' carries the new output number.
                            code = 61
                            Dim Test_Var As Boolean = Test_Signal
                            If Test_Var = True Then
                                logger.Info("Send " & Socket_Output_No.ToString() & " Over Test")
                            Else
                                logger.Info("Send " & Socket_Output_No.ToString() & " Over")
                            End If
                        End If
                    End If
                    ' Clears whatever arrived during parsing so that it does not start the next
                    ' read.
                    Socket_Tray_Serial_Port.DiscardInBuffer()
                End If
            Catch ex As Exception
                logger.Error(ex.ToString())
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses value in fromBase and formats it in toBase. For example, "1010" from base 2 to base
    ''' 16 gives "a". Convert accepts only bases 2, 8, 10 and 16.
    ''' </summary>
    Private Function ConvertString(ByVal value As String, ByVal fromBase As Integer, ByVal toBase As Integer) As String
        Dim intValue As Integer = Convert.ToInt32(value, fromBase)
        Return Convert.ToString(intValue, toBase)
    End Function

    ''' <summary>
    ''' Returns the 1-based position of the single '1' in an eight-character string of '0' and '1';
    ''' any other input returns 0. For example, "00000100" gives 6, while "00000000" and "01100000"
    ''' both give 0.
    ''' </summary>
    Public Function OneHotStringToIndex(s As String) As Integer
        Dim Position As Integer
        If String.IsNullOrWhiteSpace(s) OrElse s.Length <> 8 Then
            Position = 0
            Return Position
        End If

        Dim one As Integer
        one = 0
        For Each ch As Char In s
            If ch = "1"c Then
                one += 1
            End If
            If ch <> "0"c AndAlso ch <> "1"c Then
                Return 0
            End If
        Next

        If one <> 1 Then
            Return 0
        End If

        Position = s.IndexOf("1"c) + 1 ' 返回从 1 开始的索引

        Return Position

    End Function

    ''' <summary>
    ''' Each set raises CodeChanged, even when the value is unchanged. The event passes the new
    ''' code, Device_Index and the current Socket_Output_No, so that number must be updated before
    ''' code is set.
    ''' </summary>
    Public Property code As Integer
        Get
            Return m_code
        End Get
        Set(value As Integer)
            m_code = value
            RaiseEvent CodeChanged(value, Device_Index, Socket_Output_No)
        End Set
    End Property

End Class
