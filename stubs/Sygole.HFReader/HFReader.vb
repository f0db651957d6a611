' Stand-in for the Sygole.HFReader SDK (HF RFID reader): HFReader over TCP to the reader at the caller's host and port.
'
' Frame (this stand-in's own, text lines ending in LF; CR before LF is ignored), reader -> host only:
'     TAG <reader id> <start address> <hex bytes>
'   e.g. "TAG 1 6 3031323334353637383930414243444546474849" : reader 1 has a tag in its field whose memory,
'   from address 6 on, holds the given bytes (two hex digits per byte, spaces between bytes allowed).
'   Reader id and address are decimal; addresses count bytes. Other lines are ignored.
' Each TAG line replaces the last tag of that reader and raises AutoReadHandler on the receive thread.
' ReadBytes(id, address, length, data) copies length bytes from the last tag of reader id, starting at
' address, into data; it returns NO_TAG when that reader has reported no tag, ADDRESS_ERROR when the
' range lies outside the bytes the tag reported, NOT_CONNECTED when the link is down.
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace Sygole.HFReader

    Public Enum ConnectStatusEnum
        DISCONNECTED = 0
        CONNECTING = 1
        CONNECTED = 2
    End Enum

    Public Enum Status_enum
        SUCCESS = 0
        NOT_CONNECTED = 1
        NO_TAG = 2
        ADDRESS_ERROR = 3
    End Enum

    ''' <summary>The reader link an AutoRead came from.</summary>
    Public Class ReaderComm
        Public Property ReaderID As Byte
    End Class

    Public Class AutoReadEventArgs
        Inherits EventArgs

        Public Property comm As ReaderComm

        Public Sub New(ByVal comm As ReaderComm)
            Me.comm = comm
        End Sub
    End Class

    ''' <summary>HF reader client: one TCP connection, tags reported by the reader.</summary>
    Public Class HFReader
        Implements IDisposable

        Private Class Tag_Memory
            Public Start_Address As Integer
            Public Data As Byte()
        End Class

        Private ReadOnly Tag_Lock As New Object
        Private ReadOnly Last_Tags As New Dictionary(Of Byte, Tag_Memory)
        Private Client As TcpClient
        Private Receive_Thread As Thread
        Private _ConnectStatus As ConnectStatusEnum = ConnectStatusEnum.DISCONNECTED

        Public Event AutoReadHandler(ByVal sender As Object, ByVal Args As AutoReadEventArgs)

        Public Sub New()
        End Sub

        Public ReadOnly Property ConnectStatus As ConnectStatusEnum
            Get
                Return _ConnectStatus
            End Get
        End Property

        ''' <summary>Opens the TCP link to the reader (3 s timeout). True when connected.</summary>
        Public Function Connect(ByVal ip As String, ByVal port As Integer) As Boolean
            DisConnect()
            _ConnectStatus = ConnectStatusEnum.CONNECTING
            Dim new_client As New TcpClient()
            Try
                Dim attempt = new_client.BeginConnect(ip, port, Nothing, Nothing)
                If Not attempt.AsyncWaitHandle.WaitOne(3000) OrElse Not new_client.Connected Then
                    new_client.Close()
                    _ConnectStatus = ConnectStatusEnum.DISCONNECTED
                    Return False
                End If
                new_client.EndConnect(attempt)
            Catch
                new_client.Close()
                _ConnectStatus = ConnectStatusEnum.DISCONNECTED
                Return False
            End Try
            SyncLock Tag_Lock
                Last_Tags.Clear()
            End SyncLock
            Client = new_client
            _ConnectStatus = ConnectStatusEnum.CONNECTED
            Receive_Thread = New Thread(Sub() Receive_Loop(new_client)) With {.IsBackground = True}
            Receive_Thread.Start()
            Return True
        End Function

        Public Sub DisConnect()
            Dim old_client As TcpClient = Client
            Client = Nothing
            If old_client IsNot Nothing Then
                Try
                    old_client.Close()
                Catch
                End Try
            End If
            _ConnectStatus = ConnectStatusEnum.DISCONNECTED
        End Sub

        ''' <summary>Copies length bytes of the last tag of readerId from address into data.</summary>
        Public Function ReadBytes(ByVal readerId As Byte, ByVal address As UShort, ByVal length As Byte, ByVal data As Byte()) As Status_enum
            If _ConnectStatus <> ConnectStatusEnum.CONNECTED Then Return Status_enum.NOT_CONNECTED
            Dim tag As Tag_Memory = Nothing
            SyncLock Tag_Lock
                If Not Last_Tags.TryGetValue(readerId, tag) Then Return Status_enum.NO_TAG
            End SyncLock
            Dim offset As Integer = CInt(address) - tag.Start_Address
            If offset < 0 OrElse offset + length > tag.Data.Length OrElse data Is Nothing OrElse length > data.Length Then Return Status_enum.ADDRESS_ERROR
            Array.Copy(tag.Data, offset, data, 0, length)
            Return Status_enum.SUCCESS
        End Function

        Private Sub Receive_Loop(ByVal link As TcpClient)
            Dim line As New StringBuilder()
            Dim buffer(1023) As Byte
            Try
                Dim stream As NetworkStream = link.GetStream()
                Do
                    Dim n As Integer = stream.Read(buffer, 0, buffer.Length)
                    If n <= 0 Then Exit Do
                    For i As Integer = 0 To n - 1
                        If buffer(i) = 10 Then
                            Handle_Line(line.ToString().TrimEnd(ChrW(13)))
                            line.Clear()
                        Else
                            line.Append(ChrW(buffer(i)))
                        End If
                    Next
                Loop
            Catch
            End Try
            ' The reader closed the link (or DisConnect did).
            If Client Is link Then
                Client = Nothing
                _ConnectStatus = ConnectStatusEnum.DISCONNECTED
            End If
        End Sub

        Private Sub Handle_Line(ByVal text As String)
            Dim parts As String() = text.Trim().Split(New Char() {" "c, ChrW(9)}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length < 4 OrElse Not String.Equals(parts(0), "TAG", StringComparison.OrdinalIgnoreCase) Then Return
            Dim reader_id As Byte
            Dim start_address As Integer
            If Not Byte.TryParse(parts(1), reader_id) OrElse Not Integer.TryParse(parts(2), start_address) OrElse start_address < 0 Then Return
            Dim hex As String = String.Concat(parts.Skip(3))
            If hex.Length Mod 2 <> 0 Then Return
            Dim bytes(hex.Length \ 2 - 1) As Byte
            For i As Integer = 0 To bytes.Length - 1
                If Not Byte.TryParse(hex.Substring(i * 2, 2), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, bytes(i)) Then Return
            Next
            SyncLock Tag_Lock
                Last_Tags(reader_id) = New Tag_Memory With {.Start_Address = start_address, .Data = bytes}
            End SyncLock
            ' An exception in the program's handler does not end the link.
            Try
                RaiseEvent AutoReadHandler(Me, New AutoReadEventArgs(New ReaderComm With {.ReaderID = reader_id}))
            Catch
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            DisConnect()
        End Sub

    End Class

End Namespace
