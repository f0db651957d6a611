Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace Vision_Inspection

    ''' <summary>
    ''' Client of the remote vision-inspection system that Job_End_Barcode_Enter waits on before
    ''' the end barcode. It talks ASCII lines (CR LF) over TCP to the host and port in
    ''' Setting.ini [Vision_Inspection] IP / Port (default 127.0.0.1:8500):
    '''   CJP,&lt;job id&gt;  -> CJP,OK | CJP,NG      change the inspection program to the job
    '''   TRG            -> TRG,OK | TRG,NG      trigger one inspection
    '''                  then RES,&lt;part1&gt;[,&lt;part2&gt;] with OK / NG per part (part 2 only when Signal = 2)
    ''' Start_Work connects, changes the program and triggers; TRG triggers again; CJP changes the
    ''' program again and triggers. Events (EventHandler, raised on a worker thread): Start_NG no
    ''' connection, CJP_NG / TRG_NG refused or unanswered, Product_OK / Product_NG the verdict,
    ''' Timeout_NG no verdict within Setting.ini [Vision_Inspection] Timeout ms (default 10000).
    ''' </summary>
    Public Class Vision_Inspection
        Implements IDisposable

        Public Event Start_NG As EventHandler
        Public Event TRG_NG As EventHandler
        Public Event CJP_NG As EventHandler
        Public Event Product_OK As EventHandler
        Public Event Product_NG As EventHandler
        Public Event Timeout_NG As EventHandler

        ''' <summary>Verdict of part 1 (and the whole product when Signal = 1) from the last result.</summary>
        Public Property Part1_Final_Status As Boolean
        ''' <summary>Verdict of part 2 from the last result; True when Signal is not 2.</summary>
        Public Property Part2_Final_Status As Boolean

        Private Host As String = "127.0.0.1"
        Private Port As Integer = 8500
        Private Timeout_ms As Integer = 10000
        Private Job_ID As Integer
        Private Signal As Integer

        Private Client As TcpClient
        Private Reader As StreamReader
        Private Writer As StreamWriter
        Private ReadOnly Work_Lock As New Object
        ''' <summary>Raised on every Start_Work / TRG / CJP / Stop_Work; a worker whose number is stale stops quietly.</summary>
        Private Generation As Integer
        Private Worker_Busy As Boolean

        Public Sub New()
            MyBase.New()
            Try
                Dim Ini_Path As String = Application.StartupPath & "\Setting.ini"
                Dim Value As String
                Value = INI.GetStrFromINI("Vision_Inspection", "IP", "", Ini_Path)
                If Trim(Value) <> "" Then Host = Value.Trim()
                Value = INI.GetStrFromINI("Vision_Inspection", "Port", "", Ini_Path)
                If IsNumeric(Value) Then Port = CInt(Value)
                Value = INI.GetStrFromINI("Vision_Inspection", "Timeout", "", Ini_Path)
                If IsNumeric(Value) Then Timeout_ms = CInt(Value)
            Catch ex As Exception
            End Try
        End Sub

#Region "Commands"
        Public Sub Start_Work(ByVal Job_ID As Integer, ByVal Signal As Integer)
            Me.Job_ID = Job_ID
            Me.Signal = Signal
            Start_Worker(True, True)
        End Sub

        Public Sub TRG()
            Start_Worker(False, False)
        End Sub

        Public Sub CJP()
            Start_Worker(False, True)
        End Sub

        Public Sub Stop_Work()
            Interlocked.Increment(Generation)
            Disconnect()
        End Sub
#End Region

#Region "Worker"
        Private Sub Start_Worker(ByVal Reconnect As Boolean, ByVal Change_Job As Boolean)
            Dim My_Generation As Integer = Interlocked.Increment(Generation)
            ' A worker still waiting on the link is cut off by closing the link.
            If Reconnect OrElse Worker_Busy Then Disconnect()
            Dim Worker As New Thread(Sub() Run(My_Generation, Change_Job))
            Worker.IsBackground = True
            Worker.Name = "Vision_Inspection"
            Worker.Start()
        End Sub

        Private Function Is_Current(ByVal My_Generation As Integer) As Boolean
            Return My_Generation = Thread.VolatileRead(Generation)
        End Function

        Private Sub Run(ByVal My_Generation As Integer, ByVal Change_Job As Boolean)
            SyncLock Work_Lock
                Worker_Busy = True
                Try
                    Run_Locked(My_Generation, Change_Job)
                Finally
                    Worker_Busy = False
                End Try
            End SyncLock
        End Sub

        Private Sub Run_Locked(ByVal My_Generation As Integer, ByVal Change_Job As Boolean)
            If Not Is_Current(My_Generation) Then Exit Sub

            If Not Connect() Then
                If Is_Current(My_Generation) Then RaiseEvent Start_NG(Me, EventArgs.Empty)
                Exit Sub
            End If

            Dim Reply As String
            If Change_Job Then
                Reply = Ask("CJP," & Job_ID.ToString, "CJP", My_Generation)
                If Not Is_Current(My_Generation) Then Exit Sub
                If Reply <> "CJP,OK" Then
                    RaiseEvent CJP_NG(Me, EventArgs.Empty)
                    Exit Sub
                End If
            End If

            Reply = Ask("TRG", "TRG", My_Generation)
            If Not Is_Current(My_Generation) Then Exit Sub
            If Reply <> "TRG,OK" Then
                RaiseEvent TRG_NG(Me, EventArgs.Empty)
                Exit Sub
            End If

            Reply = Wait_Reply("RES", My_Generation)
            If Not Is_Current(My_Generation) Then Exit Sub
            If Reply Is Nothing Then
                RaiseEvent Timeout_NG(Me, EventArgs.Empty)
                Exit Sub
            End If

            Dim Fields() As String = Reply.Split(","c)
            Part1_Final_Status = Fields.Length > 1 AndAlso Fields(1).Trim().ToUpper() = "OK"
            If Signal = 2 Then
                Part2_Final_Status = Fields.Length > 2 AndAlso Fields(2).Trim().ToUpper() = "OK"
            Else
                Part2_Final_Status = True
            End If

            If Part1_Final_Status AndAlso Part2_Final_Status Then
                RaiseEvent Product_OK(Me, EventArgs.Empty)
            Else
                RaiseEvent Product_NG(Me, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>
        ''' Sends one command and returns its answer line (upper case, trimmed), or Nothing when
        ''' none came within the timeout or the link failed.
        ''' </summary>
        Private Function Ask(ByVal Command As String, ByVal Answer_Tag As String, ByVal My_Generation As Integer) As String
            Try
                Writer.Write(Command & vbCrLf)
                Writer.Flush()
            Catch ex As Exception
                Return Nothing
            End Try
            Return Wait_Reply(Answer_Tag, My_Generation)
        End Function

        ''' <summary>
        ''' Reads lines until one starts with Tag; other lines are skipped. Nothing on timeout,
        ''' link loss or Stop_Work.
        ''' </summary>
        Private Function Wait_Reply(ByVal Tag As String, ByVal My_Generation As Integer) As String
            Dim Deadline As Date = Date.Now.AddMilliseconds(Timeout_ms)
            Try
                While Is_Current(My_Generation)
                    Dim Left_ms As Integer = CInt((Deadline - Date.Now).TotalMilliseconds)
                    If Left_ms <= 0 Then Return Nothing
                    Client.ReceiveTimeout = Left_ms
                    Dim Line As String = Reader.ReadLine()
                    If Line Is Nothing Then Return Nothing
                    Line = Line.Trim().ToUpper()
                    If Line.StartsWith(Tag) Then Return Line
                End While
            Catch ex As Exception
                ' A receive timeout or a closed link ends up here.
            End Try
            Return Nothing
        End Function
#End Region

#Region "Link"
        Private Function Connect() As Boolean
            If Client IsNot Nothing AndAlso Client.Connected Then Return True
            Disconnect()
            Try
                Dim New_Client As New TcpClient()
                Dim Connecting = New_Client.BeginConnect(Host, Port, Nothing, Nothing)
                If Not Connecting.AsyncWaitHandle.WaitOne(Math.Min(Timeout_ms, 3000)) OrElse Not New_Client.Connected Then
                    New_Client.Close()
                    Return False
                End If
                New_Client.EndConnect(Connecting)
                Client = New_Client
                Dim Stream As NetworkStream = Client.GetStream()
                Reader = New StreamReader(Stream, Encoding.ASCII)
                Writer = New StreamWriter(Stream, Encoding.ASCII)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Sub Disconnect()
            Try
                If Client IsNot Nothing Then Client.Close()
            Catch ex As Exception
            End Try
            Client = Nothing
            Reader = Nothing
            Writer = Nothing
        End Sub
#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            Stop_Work()
        End Sub
    End Class

End Namespace
