' Stand-in for HslCommunication.ModBus.ModbusRtu: a Modbus RTU master (FC01/03/06/0F/10 with CRC16) over a serial port.
Imports System.IO.Ports

Namespace HslCommunication.ModBus

    ''' <summary>
    ''' Modbus RTU master. Addresses are strings: a decimal register/coil number ("100", "000002"),
    ''' optionally preceded by "s=N;" for another station, or "N#address" with a trailing " Hex"
    ''' for a hexadecimal address at station N. With AddressStartWithZero = False, address 1 is
    ''' sent as 0 on the wire.
    ''' </summary>
    Public Class ModbusRtu
        Implements IDisposable

        Private ReadOnly Link As New SerialLink
        ''' <summary>
        ''' The slave station is fixed at 1 in this stub, unlike the library's ModbusRtu, which
        ''' exposes Station as a settable public property (default 1); here only an "s=N;" or "N#"
        ''' prefix in an address string sends a request to another slave.
        ''' </summary>
        Private ReadOnly Station As Byte = 1

        Public Property AddressStartWithZero As Boolean = True

        ''' <summary>Milliseconds to wait for the slave's answer.</summary>
        Public Property ReceiveTimeOut As Integer
            Get
                Return Link.ReceiveTimeOut
            End Get
            Set(value As Integer)
                Link.ReceiveTimeOut = value
            End Set
        End Property

        Public Sub New()
        End Sub

        Public Sub SerialPortInni(ByVal portName As String, ByVal baudRate As Integer, ByVal dataBits As Integer, ByVal stopBits As StopBits, ByVal parity As Parity)
            Link.Setup(portName, baudRate, dataBits, stopBits, parity)
        End Sub

        Public Sub Open()
            Link.Open()
        End Sub

        Public Sub Close()
            Link.Close()
        End Sub

        Public Function IsOpen() As Boolean
            Return Link.IsOpen()
        End Function

#Region "Reads"

        ''' <summary>FC01: one coil.</summary>
        Public Function ReadCoil(ByVal address As String) As OperateResult(Of Boolean)
            Dim target = ModbusAddress.Parse(address, Station, AddressStartWithZero)
            If Not target.IsSuccess Then Return OperateResult.Fail(Of Boolean)(target)
            Dim answer = Exchange(target.Content.Station, ModbusAddress.ReadRequest(&H1, target.Content.Address, 1))
            If Not answer.IsSuccess Then Return OperateResult.Fail(Of Boolean)(answer)
            Return OperateResult.Ok((answer.Content(3) And 1) = 1)
        End Function

        ''' <summary>FC03: length holding registers as signed 16-bit values (big-endian on the wire).</summary>
        Public Function ReadInt16(ByVal address As String, ByVal length As UShort) As OperateResult(Of Short())
            Dim target = ModbusAddress.Parse(address, Station, AddressStartWithZero)
            If Not target.IsSuccess Then Return OperateResult.Fail(Of Short())(target)
            If length < 1 OrElse length > 125 Then Return New OperateResult(Of Short())(10010, "Register count must be 1..125")
            Dim answer = Exchange(target.Content.Station, ModbusAddress.ReadRequest(&H3, target.Content.Address, length))
            If Not answer.IsSuccess Then Return OperateResult.Fail(Of Short())(answer)
            If answer.Content(2) < length * 2 Then Return New OperateResult(Of Short())(10011, "Short answer: " & answer.Content(2).ToString() & " bytes")
            Dim values(length - 1) As Short
            For i As Integer = 0 To length - 1
                values(i) = CShort(answer.Content(3 + i * 2)) << 8 Or answer.Content(4 + i * 2)
            Next
            Return OperateResult.Ok(values)
        End Function

#End Region

#Region "Writes"

        ''' <summary>FC06: one holding register.</summary>
        Public Function Write(ByVal address As String, ByVal value As Short) As OperateResult
            Dim target = ModbusAddress.Parse(address, Station, AddressStartWithZero)
            If Not target.IsSuccess Then Return target
            Dim pdu As Byte() = {&H6, CByte(target.Content.Address >> 8), CByte(target.Content.Address And &HFF), CByte((value >> 8) And &HFF), CByte(value And &HFF)}
            Return Exchange(target.Content.Station, pdu)
        End Function

        ''' <summary>FC16: consecutive holding registers.</summary>
        Public Function Write(ByVal address As String, ByVal values As Short()) As OperateResult
            Dim target = ModbusAddress.Parse(address, Station, AddressStartWithZero)
            If Not target.IsSuccess Then Return target
            If values Is Nothing OrElse values.Length < 1 OrElse values.Length > 123 Then Return New OperateResult(10010, "Register count must be 1..123")
            Dim pdu(5 + values.Length * 2) As Byte
            pdu(0) = &H10
            pdu(1) = CByte(target.Content.Address >> 8) : pdu(2) = CByte(target.Content.Address And &HFF)
            pdu(3) = 0 : pdu(4) = CByte(values.Length)
            pdu(5) = CByte(values.Length * 2)
            For i As Integer = 0 To values.Length - 1
                pdu(6 + i * 2) = CByte((values(i) >> 8) And &HFF)
                pdu(7 + i * 2) = CByte(values(i) And &HFF)
            Next
            Return Exchange(target.Content.Station, pdu)
        End Function

        ''' <summary>FC15: consecutive coils.</summary>
        Public Function Write(ByVal address As String, ByVal values As Boolean()) As OperateResult
            Dim target = ModbusAddress.Parse(address, Station, AddressStartWithZero)
            If Not target.IsSuccess Then Return target
            If values Is Nothing OrElse values.Length < 1 OrElse values.Length > 1968 Then Return New OperateResult(10010, "Coil count must be 1..1968")
            Dim byte_count As Integer = (values.Length + 7) \ 8
            Dim pdu(5 + byte_count) As Byte
            pdu(0) = &HF
            pdu(1) = CByte(target.Content.Address >> 8) : pdu(2) = CByte(target.Content.Address And &HFF)
            pdu(3) = CByte(values.Length >> 8) : pdu(4) = CByte(values.Length And &HFF)
            pdu(5) = CByte(byte_count)
            For i As Integer = 0 To values.Length - 1
                If values(i) Then pdu(6 + i \ 8) = pdu(6 + i \ 8) Or CByte(1 << (i Mod 8))
            Next
            Return Exchange(target.Content.Station, pdu)
        End Function

#End Region

        ''' <summary>
        ''' Sends station + pdu + CRC and returns the slave's whole answer frame (CRC checked,
        ''' exception answers turned into failures).
        ''' </summary>
        Private Function Exchange(ByVal station As Byte, ByVal pdu As Byte()) As OperateResult(Of Byte())
            Dim frame(pdu.Length + 2) As Byte
            frame(0) = station
            Array.Copy(pdu, 0, frame, 1, pdu.Length)
            Dim crc As UShort = ModbusAddress.Crc16(frame, pdu.Length + 1)
            frame(pdu.Length + 1) = CByte(crc And &HFF)
            frame(pdu.Length + 2) = CByte(crc >> 8)
            Dim fc As Byte = pdu(0)
            Dim answer = Link.Exchange(frame, Function(buffer, count) ModbusRtu.Answer_Length(fc, buffer, count))
            If Not answer.IsSuccess Then Return answer
            Dim data As Byte() = answer.Content
            Dim check As UShort = ModbusAddress.Crc16(data, data.Length - 2)
            If data(data.Length - 2) <> CByte(check And &HFF) OrElse data(data.Length - 1) <> CByte(check >> 8) Then
                Return New OperateResult(Of Byte())(10020, "CRC check failed")
            End If
            If data(0) <> station Then Return New OperateResult(Of Byte())(10021, "Answer from station " & data(0).ToString() & ", expected " & station.ToString())
            If data(1) = (fc Or &H80) Then Return New OperateResult(Of Byte())(data(2), ModbusAddress.Exception_Text(data(2)))
            If data(1) <> fc Then Return New OperateResult(Of Byte())(10022, "Answer function code " & data(1).ToString() & ", expected " & fc.ToString())
            Return answer
        End Function

        ''' <summary>Length of the RTU answer once it is known from the bytes so far; -1 while incomplete.</summary>
        Private Shared Function Answer_Length(ByVal fc As Byte, ByVal buffer As Byte(), ByVal count As Integer) As Integer
            If count < 2 Then Return -1
            Dim needed As Integer
            If (buffer(1) And &H80) <> 0 Then
                needed = 5
            ElseIf fc = &H1 OrElse fc = &H2 OrElse fc = &H3 OrElse fc = &H4 Then
                If count < 3 Then Return -1
                needed = 5 + buffer(2)
            Else
                needed = 8
            End If
            Return If(count >= needed, needed, -1)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Link.Dispose()
        End Sub

    End Class

    ''' <summary>Station and wire address of one Modbus address string; CRC16 and request helpers.</summary>
    Friend Class ModbusAddress

        Friend Property Station As Byte
        Friend Property Address As Integer

        Friend Shared Function Parse(ByVal text As String, ByVal default_station As Byte, ByVal start_with_zero As Boolean) As OperateResult(Of ModbusAddress)
            If text Is Nothing Then Return New OperateResult(Of ModbusAddress)(10030, "Address is empty")
            Dim rest As String = text.Trim()
            Dim station As Integer = default_station
            Dim is_hex As Boolean = False
            If rest.EndsWith(" Hex", StringComparison.OrdinalIgnoreCase) Then
                is_hex = True
                rest = rest.Substring(0, rest.Length - 4).Trim()
            End If
            If rest.StartsWith("s=", StringComparison.OrdinalIgnoreCase) AndAlso rest.Contains(";") Then
                If Not Integer.TryParse(rest.Substring(2, rest.IndexOf(";"c) - 2), station) Then Return New OperateResult(Of ModbusAddress)(10030, "Bad station in address " & text)
                rest = rest.Substring(rest.IndexOf(";"c) + 1)
            ElseIf rest.Contains("#") Then
                If Not Integer.TryParse(rest.Substring(0, rest.IndexOf("#"c)), station) Then Return New OperateResult(Of ModbusAddress)(10030, "Bad station in address " & text)
                rest = rest.Substring(rest.IndexOf("#"c) + 1)
            End If
            Dim number As Integer
            Dim ok As Boolean
            If is_hex Then
                ok = Integer.TryParse(rest, Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, number)
            Else
                ok = Integer.TryParse(rest, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, number)
            End If
            If Not ok Then Return New OperateResult(Of ModbusAddress)(10030, "Address format not supported: " & text)
            If Not start_with_zero Then number -= 1
            If number < 0 OrElse number > 65535 Then Return New OperateResult(Of ModbusAddress)(10031, "Address out of range: " & text)
            If station < 0 OrElse station > 255 Then Return New OperateResult(Of ModbusAddress)(10031, "Station out of range: " & text)
            Return OperateResult.Ok(New ModbusAddress With {.Station = CByte(station), .Address = number})
        End Function

        Friend Shared Function ReadRequest(ByVal fc As Byte, ByVal address As Integer, ByVal count As Integer) As Byte()
            Return New Byte() {fc, CByte(address >> 8), CByte(address And &HFF), CByte(count >> 8), CByte(count And &HFF)}
        End Function

        ''' <summary>Modbus CRC16 (polynomial A001, start FFFF), sent low byte first.</summary>
        Friend Shared Function Crc16(ByVal data As Byte(), ByVal length As Integer) As UShort
            Dim crc As Integer = &HFFFF
            For i As Integer = 0 To length - 1
                crc = crc Xor data(i)
                For b As Integer = 0 To 7
                    If (crc And 1) <> 0 Then
                        crc = (crc >> 1) Xor &HA001
                    Else
                        crc >>= 1
                    End If
                Next
            Next
            Return CUShort(crc)
        End Function

        Friend Shared Function Exception_Text(ByVal code As Byte) As String
            Select Case code
                Case 1 : Return "Modbus exception 01: illegal function"
                Case 2 : Return "Modbus exception 02: illegal data address"
                Case 3 : Return "Modbus exception 03: illegal data value"
                Case 4 : Return "Modbus exception 04: slave device failure"
                Case Else : Return "Modbus exception " & code.ToString("X2")
            End Select
        End Function

    End Class

End Namespace
