Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' TCP server used by Barcode_Scanner type 6: listens on a port, keeps up to Max_Clients clients,
''' reads each client on its own thread and reports connects, closes and received bytes through
''' events (raised on the reader or accept threads).
''' </summary>
Public Class clsTCPServer
    Implements IDisposable

    Public Event ClientConnected(ByVal IP As String, ByVal Port As String)
    Public Event ClientClose(ByVal IP As String, ByVal Port As String)
    Public Event DataArrived(ByVal value As Byte(), ByVal Len As Integer, ByVal IPAddress As String, ByVal Port As String)
    Public Event Exception(ByVal ex As Exception)

    Private Server_Port As Integer
    Private Max_Clients As Integer
    Private Buffer_Size As Integer
    Private Backlog As Integer

    Private Listener As TcpListener
    Private Accept_Threads As New List(Of Thread)
    ''' <summary>Connected clients by "IP_Port".</summary>
    Private ReadOnly Clients As New Dictionary(Of String, TcpClient)
    Private ReadOnly Clients_Lock As New Object
    Private Running As Boolean

    ''' <param name="Port">listening port, as text</param>
    ''' <param name="Max_Clients">clients served at once; further connections are closed at once</param>
    ''' <param name="Buffer_Size">read buffer per client, in bytes</param>
    ''' <param name="Backlog">pending connections the listener queues</param>
    Public Sub New(ByVal Port As String, ByVal Max_Clients As Integer, ByVal Buffer_Size As Integer, ByVal Backlog As Integer)
        Me.Server_Port = CInt(Port)
        Me.Max_Clients = Max_Clients
        Me.Buffer_Size = Buffer_Size
        Me.Backlog = Backlog
    End Sub

    ''' <summary>
    ''' Starts listening on all local addresses. Accept_Thread_Count threads accept connections
    ''' (at least one). Throws when the port cannot be opened.
    ''' </summary>
    Public Sub StartServer(ByVal Accept_Thread_Count As Integer)
        If Running Then Exit Sub
        Listener = New TcpListener(IPAddress.Any, Server_Port)
        Listener.Start(Backlog)
        Running = True
        For i As Integer = 1 To Math.Max(1, Accept_Thread_Count)
            Dim t As New Thread(AddressOf Accept_Loop)
            t.IsBackground = True
            t.Name = "clsTCPServer_Accept_" & Server_Port.ToString
            Accept_Threads.Add(t)
            t.Start()
        Next
    End Sub

    Private Sub Accept_Loop()
        While Running
            Dim Client As TcpClient
            Try
                Client = Listener.AcceptTcpClient()
            Catch ex As System.Exception
                ' Close stops the listener, which ends the wait with an exception.
                If Running Then RaiseEvent Exception(ex)
                Exit While
            End Try

            Dim End_Point As IPEndPoint = CType(Client.Client.RemoteEndPoint, IPEndPoint)
            Dim IP As String = End_Point.Address.ToString
            Dim Port As String = End_Point.Port.ToString
            Dim Accepted As Boolean
            SyncLock Clients_Lock
                Accepted = Clients.Count < Max_Clients
                If Accepted Then Clients(IP & "_" & Port) = Client
            End SyncLock
            If Not Accepted Then
                Client.Close()
                Continue While
            End If

            RaiseEvent ClientConnected(IP, Port)
            Dim Reader As New Thread(Sub() Read_Loop(Client, IP, Port))
            Reader.IsBackground = True
            Reader.Name = "clsTCPServer_Client_" & IP & "_" & Port
            Reader.Start()
        End While
    End Sub

    Private Sub Read_Loop(ByVal Client As TcpClient, ByVal IP As String, ByVal Port As String)
        Dim Buffer(Buffer_Size - 1) As Byte
        Try
            Dim Stream As NetworkStream = Client.GetStream()
            Do
                Dim Count As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                If Count <= 0 Then Exit Do
                Dim Data(Count - 1) As Byte
                Array.Copy(Buffer, Data, Count)
                RaiseEvent DataArrived(Data, Count, IP, Port)
            Loop
        Catch ex As System.Exception
            ' A client closed by CloseClient or Close ends its read with an exception.
            If Running AndAlso Is_Listed(IP, Port) Then RaiseEvent Exception(ex)
        End Try
        Drop_Client(IP, Port)
    End Sub

    Private Function Is_Listed(ByVal IP As String, ByVal Port As String) As Boolean
        SyncLock Clients_Lock
            Return Clients.ContainsKey(IP & "_" & Port)
        End SyncLock
    End Function

    ''' <summary>
    ''' Removes and closes one client; ClientClose is raised once per client.
    ''' </summary>
    Private Sub Drop_Client(ByVal IP As String, ByVal Port As String)
        Dim Client As TcpClient = Nothing
        SyncLock Clients_Lock
            If Clients.TryGetValue(IP & "_" & Port, Client) Then Clients.Remove(IP & "_" & Port)
        End SyncLock
        If Client Is Nothing Then Exit Sub
        Try
            Client.Close()
        Catch ex As System.Exception
        End Try
        RaiseEvent ClientClose(IP, Port)
    End Sub

    Public Sub CloseClient(ByVal IP As String, ByVal Port As String)
        Drop_Client(IP, Port)
    End Sub

    ''' <summary>
    ''' Stops listening and closes every client. Safe to call more than once.
    ''' </summary>
    Public Sub Close()
        Running = False
        Try
            If Listener IsNot Nothing Then Listener.Stop()
        Catch ex As System.Exception
        End Try
        Dim Keys As List(Of String)
        SyncLock Clients_Lock
            Keys = Clients.Keys.ToList()
        End SyncLock
        For Each Key As String In Keys
            Dim Parts() As String = Key.Split("_"c)
            Drop_Client(Parts(0), Parts(1))
        Next
        Accept_Threads.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
    End Sub
End Class
