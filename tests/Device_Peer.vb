Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>A device peer running in its own mono process; Dispose ends it.</summary>
Friend NotInheritable Class Peer
    Implements IDisposable

    Private Runner As Process
    Private ReadOnly Info As ProcessStartInfo
    Private ReadOnly Lines As New List(Of String)

    Public Sub New(ByVal Mode As String, ByVal Port As Integer, Optional ByVal Count As Integer = 0)
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Device_Peers.exe")
        Dim Arguments As String = """" & Exe & """ " & Mode & " " & Port & If(Count > 0, " " & Count, "")
        Info = New ProcessStartInfo("mono", Arguments) With {
            .UseShellExecute = False, .CreateNoWindow = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Start()
    End Sub

    ''' <summary>Starts the peer again when it ended: its port was still held (a fixed port that another run's peer holds for a while).</summary>
    Friend Sub Start_Again_If_Ended()
        If Not Runner.HasExited Then Return
        Runner.Dispose()
        Start()
    End Sub

    ''' <summary>Whether the peer's process has ended.</summary>
    Friend ReadOnly Property Ended As Boolean
        Get
            Return Runner.HasExited
        End Get
    End Property

    Private Sub Start()
        Runner = Process.Start(Info)
        AddHandler Runner.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock Lines : Lines.Add(e.Data) : End SyncLock
        AddHandler Runner.ErrorDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock Lines : Lines.Add("stderr " & e.Data) : End SyncLock
        Runner.BeginOutputReadLine()
        Runner.BeginErrorReadLine()
    End Sub

    ''' <summary>What the peer printed (the frames it saw and sent), for failure messages.</summary>
    Public Overrides Function ToString() As String
        SyncLock Lines
            Return "peer: " & String.Join(" | ", Lines)
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not Runner.HasExited Then Runner.Kill()
            Runner.WaitForExit(20000)
        Catch ex As Exception
        End Try
        Runner.Dispose()
    End Sub
End Class

''' <summary>A free port for a peer, and the wait until a peer listens.</summary>
Friend Module Peer_Links

    ''' <summary>A free port of 127.0.0.1 whose next Count - 1 ports are free too (a position peer listens on one port a sensor).</summary>
    Friend Function Free_Tcp_Port(Optional ByVal Count As Integer = 1) As Integer
        Do
            Dim Listeners As New List(Of TcpListener) From {New TcpListener(IPAddress.Loopback, 0)}
            Listeners(0).Start()
            Dim Port As Integer = CType(Listeners(0).LocalEndpoint, IPEndPoint).Port
            Try
                For Next_Port As Integer = Port + 1 To Port + Count - 1
                    Listeners.Add(New TcpListener(IPAddress.Loopback, Next_Port))
                    Listeners.Last().Start()
                Next
                Return Port
            Catch ex As SocketException
            Finally
                For Each Listener As TcpListener In Listeners
                    Listener.Stop()
                Next
            End Try
        Loop
    End Function

    ''' <summary>
    ''' Waits until the peer accepts TCP connections on Port: its log shows the probe's connection, so the
    ''' test does not talk to another process on a fixed port (another run's peer, or one a killed run left);
    ''' a peer that ended because that process held the port is started again meanwhile.
    ''' </summary>
    Friend Sub Wait_Tcp_Ready(ByVal Port As Integer, ByVal Box_Peer As Peer)
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do
            Box_Peer.Start_Again_If_Ended()
            Try
                Using Probe As New TcpClient()
                    Probe.Connect(IPAddress.Loopback, Port)
                    Dim Accepted As String = "client " & Probe.Client.LocalEndPoint.ToString() & " on " & Port
                    Do Until Box_Peer.ToString().Contains(Accepted) OrElse Box_Peer.Ended OrElse Watch.ElapsedMilliseconds > 20000
                        Thread.Sleep(20)
                    Loop
                    If Box_Peer.ToString().Contains(Accepted) Then Return
                End Using
            Catch ex As SocketException
            End Try
            If Watch.ElapsedMilliseconds > 20000 Then Assert.Fail("the peer did not take connections on " & Port & ": " & Box_Peer.ToString())
            Thread.Sleep(100)
        Loop
    End Sub

End Module
