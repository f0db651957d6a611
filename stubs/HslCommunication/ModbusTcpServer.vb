' Stand-in for HslCommunication.ModBus.ModbusTcpServer: a Modbus TCP slave holding coils and registers the program reads and writes.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Namespace HslCommunication.ModBus

    ''' <summary>
    ''' Modbus TCP server: 65536 coils and 65536 registers in memory. The program reads and writes
    ''' the registers through Read/Write; masters on the network use FC01/02/03/04/05/06/0F/10
    ''' (discrete inputs answer from the coils, input registers from the holding registers).
    ''' </summary>
    Public Class ModbusTcpServer
        Implements IDisposable

        Private ReadOnly Data_Lock As New Object
        Private ReadOnly Coils(65535) As Boolean
        Private ReadOnly Registers(65535) As UShort
        Private Listener As TcpListener
        Private Running As Boolean

        Public Sub New()
        End Sub

#Region "Server"

        ''' <summary>Listens for Modbus TCP masters on port (all interfaces).</summary>
        Public Sub ServerStart(ByVal port As Integer)
            If Running Then Return
            Listener = New TcpListener(IPAddress.Any, port)
            Listener.Start()
            Running = True
            Dim accept_thread As New Thread(AddressOf Accept_Loop) With {.IsBackground = True}
            accept_thread.Start()
        End Sub

        Public Sub ServerClose()
            Running = False
            Try
                If Listener IsNot Nothing Then Listener.Stop()
            Catch
            End Try
        End Sub

        Private Sub Accept_Loop()
            While Running
                Try
                    Dim client As TcpClient = Listener.AcceptTcpClient()
                    Dim client_thread As New Thread(Sub() Serve_Client(client)) With {.IsBackground = True}
                    client_thread.Start()
                Catch
                    If Not Running Then Exit While
                End Try
            End While
        End Sub

        ''' <summary>One MBAP frame in, one answer out, until the master disconnects.</summary>
        Private Sub Serve_Client(ByVal client As TcpClient)
            Using client
                Dim stream As NetworkStream = client.GetStream()
                Try
                    While Running
                        Dim header As Byte() = Read_Exact(stream, 7)
                        If header Is Nothing Then Exit While
                        Dim length As Integer = (CInt(header(4)) << 8) Or header(5)
                        If length < 2 OrElse length > 260 Then Exit While
                        Dim pdu As Byte() = Read_Exact(stream, length - 1)
                        If pdu Is Nothing Then Exit While
                        Dim answer As Byte() = Handle_Pdu(pdu)
                        Dim frame(6 + answer.Length) As Byte
                        frame(0) = header(0) : frame(1) = header(1)
                        frame(2) = 0 : frame(3) = 0
                        frame(4) = CByte((answer.Length + 1) >> 8) : frame(5) = CByte((answer.Length + 1) And &HFF)
                        frame(6) = header(6)
                        Array.Copy(answer, 0, frame, 7, answer.Length)
                        stream.Write(frame, 0, frame.Length)
                    End While
                Catch
                End Try
            End Using
        End Sub

        Private Shared Function Read_Exact(ByVal stream As NetworkStream, ByVal count As Integer) As Byte()
            Dim buffer(count - 1) As Byte
            Dim got As Integer = 0
            While got < count
                Dim n As Integer = stream.Read(buffer, got, count - got)
                If n <= 0 Then Return Nothing
                got += n
            End While
            Return buffer
        End Function

        Private Function Handle_Pdu(ByVal pdu As Byte()) As Byte()
            Dim fc As Byte = pdu(0)
            If pdu.Length < 5 Then Return New Byte() {CByte(fc Or &H80), 3}
            Dim address As Integer = (CInt(pdu(1)) << 8) Or pdu(2)
            Dim quantity As Integer = (CInt(pdu(3)) << 8) Or pdu(4)
            SyncLock Data_Lock
                Select Case fc
                    Case &H1, &H2
                        If quantity < 1 OrElse quantity > 2000 Then Return New Byte() {CByte(fc Or &H80), 3}
                        If address + quantity > 65536 Then Return New Byte() {CByte(fc Or &H80), 2}
                        Dim byte_count As Integer = (quantity + 7) \ 8
                        Dim answer(1 + byte_count) As Byte
                        answer(0) = fc : answer(1) = CByte(byte_count)
                        For i As Integer = 0 To quantity - 1
                            If Coils(address + i) Then answer(2 + i \ 8) = answer(2 + i \ 8) Or CByte(1 << (i Mod 8))
                        Next
                        Return answer
                    Case &H3, &H4
                        If quantity < 1 OrElse quantity > 125 Then Return New Byte() {CByte(fc Or &H80), 3}
                        If address + quantity > 65536 Then Return New Byte() {CByte(fc Or &H80), 2}
                        Dim answer(1 + quantity * 2) As Byte
                        answer(0) = fc : answer(1) = CByte(quantity * 2)
                        For i As Integer = 0 To quantity - 1
                            answer(2 + i * 2) = CByte(Registers(address + i) >> 8)
                            answer(3 + i * 2) = CByte(Registers(address + i) And &HFF)
                        Next
                        Return answer
                    Case &H5
                        If quantity <> &HFF00 AndAlso quantity <> 0 Then Return New Byte() {CByte(fc Or &H80), 3}
                        Coils(address) = (quantity = &HFF00)
                        Return pdu.Take(5).ToArray()
                    Case &H6
                        Registers(address) = CUShort(quantity)
                        Return pdu.Take(5).ToArray()
                    Case &HF
                        If pdu.Length < 6 + (quantity + 7) \ 8 OrElse quantity < 1 Then Return New Byte() {CByte(fc Or &H80), 3}
                        If address + quantity > 65536 Then Return New Byte() {CByte(fc Or &H80), 2}
                        For i As Integer = 0 To quantity - 1
                            Coils(address + i) = (pdu(6 + i \ 8) And (1 << (i Mod 8))) <> 0
                        Next
                        Return pdu.Take(5).ToArray()
                    Case &H10
                        If pdu.Length < 6 + quantity * 2 OrElse quantity < 1 Then Return New Byte() {CByte(fc Or &H80), 3}
                        If address + quantity > 65536 Then Return New Byte() {CByte(fc Or &H80), 2}
                        For i As Integer = 0 To quantity - 1
                            Registers(address + i) = CUShort((CInt(pdu(6 + i * 2)) << 8) Or pdu(7 + i * 2))
                        Next
                        Return pdu.Take(5).ToArray()
                    Case Else
                        Return New Byte() {CByte(fc Or &H80), 1}
                End Select
            End SyncLock
        End Function

#End Region

#Region "Program side"

        ''' <summary>Reads length registers from address; the bytes come big-endian, two per register.</summary>
        Public Function Read(ByVal address As String, ByVal length As UShort) As OperateResult(Of Byte())
            Dim target = ModbusAddress.Parse(address, 1, True)
            If Not target.IsSuccess Then Return OperateResult.Fail(Of Byte())(target)
            Dim start As Integer = target.Content.Address
            If start + length > 65536 Then Return New OperateResult(Of Byte())(10031, "Address out of range: " & address)
            Dim bytes(length * 2 - 1) As Byte
            SyncLock Data_Lock
                For i As Integer = 0 To length - 1
                    bytes(i * 2) = CByte(Registers(start + i) >> 8)
                    bytes(i * 2 + 1) = CByte(Registers(start + i) And &HFF)
                Next
            End SyncLock
            Return OperateResult.Ok(bytes)
        End Function

        ''' <summary>Writes the bytes into registers from address, two per register, big-endian (an odd last byte fills the high half).</summary>
        Public Function Write(ByVal address As String, ByVal value As Byte()) As OperateResult
            Dim target = ModbusAddress.Parse(address, 1, True)
            If Not target.IsSuccess Then Return target
            If value Is Nothing Then Return New OperateResult(10010, "No data")
            Dim start As Integer = target.Content.Address
            Dim count As Integer = (value.Length + 1) \ 2
            If start + count > 65536 Then Return New OperateResult(10031, "Address out of range: " & address)
            SyncLock Data_Lock
                For i As Integer = 0 To count - 1
                    Dim high As Integer = value(i * 2)
                    Dim low As Integer = If(i * 2 + 1 < value.Length, value(i * 2 + 1), Registers(start + i) And &HFF)
                    Registers(start + i) = CUShort((high << 8) Or low)
                Next
            End SyncLock
            Return OperateResult.Ok()
        End Function

#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            ServerClose()
        End Sub

    End Class

End Namespace
