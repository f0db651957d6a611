' Stand-in for HslCommunication.Profinet.Melsec.MelsecFxSerial: Mitsubishi FX programming-port protocol (read '0', write '1', force on '7' / off '8') over a serial port.
Imports System.IO.Ports
Imports System.Text

Namespace HslCommunication.Profinet.Melsec

    ''' <summary>
    ''' FX serial client (the caller sets 7 data bits, even parity, 1 stop bit). Frames are ASCII:
    ''' STX(02) cmd address(4 hex) [length(2 hex) [data]] ETX(03) sum(2 hex), where sum is the low byte of
    ''' the byte sum from cmd to ETX. Read answers are STX data ETX sum; writes and forces answer ACK(06)
    ''' or NAK(15). Devices: D (words at 1000h + 2n, D8000.. at 0E00h), M/S/X/Y/T/C bits (bytes at
    ''' 0100h/0000h/0080h/00A0h/00C0h/01C0h + n/8, M8000.. at 01E0h; force addresses M 0800h, S 0000h,
    ''' X 0400h, Y 0500h, T 0600h, C 0E00h, M8000.. 0F00h), T/C values (0800h/0A00h + 2n). X and Y numbers are octal.
    ''' </summary>
    Public Class MelsecFxSerial
        Implements IDisposable

        Private Const STX As Byte = &H2
        Private Const ETX As Byte = &H3
        Private Const ACK As Byte = &H6
        Private Const NAK As Byte = &H15

        Private ReadOnly Link As New SerialLink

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

        ''' <summary>One 16-bit word (a word device, or 16 bits from a bit device).</summary>
        Public Function ReadInt16(ByVal address As String) As OperateResult(Of Short)
            Dim words = Read_Words(address, 1)
            If Not words.IsSuccess Then Return OperateResult.Fail(Of Short)(words)
            Return OperateResult.Ok(CShort(words.Content(0) - If(words.Content(0) > 32767, 65536, 0)))
        End Function

        Public Function ReadUInt16(ByVal address As String) As OperateResult(Of UShort)
            Dim words = Read_Words(address, 1)
            If Not words.IsSuccess Then Return OperateResult.Fail(Of UShort)(words)
            Return OperateResult.Ok(CUShort(words.Content(0)))
        End Function

        ''' <summary>length 32-bit values, each two words with the low word first.</summary>
        Public Function ReadInt32(ByVal address As String, ByVal length As UShort) As OperateResult(Of Integer())
            Dim words = Read_Words(address, length * 2)
            If Not words.IsSuccess Then Return OperateResult.Fail(Of Integer())(words)
            Dim values(length - 1) As Integer
            For i As Integer = 0 To length - 1
                values(i) = CInt((CLng(words.Content(i * 2 + 1)) << 16 Or words.Content(i * 2)) - If(words.Content(i * 2 + 1) > 32767, 4294967296L, 0L))
            Next
            Return OperateResult.Ok(values)
        End Function

        ''' <summary>length consecutive bits of a bit device (M, S, X, Y, T, C).</summary>
        Public Function ReadCoil(ByVal address As String, ByVal length As UShort) As OperateResult(Of Boolean())
            Dim target = FxAddress.Parse(address)
            If Not target.IsSuccess Then Return OperateResult.Fail(Of Boolean())(target)
            If Not target.Content.Is_Bit Then Return New OperateResult(Of Boolean())(10040, "Not a bit device: " & address)
            Return Read_Bits(target.Content, length)
        End Function

#End Region

#Region "Writes"

        ''' <summary>Forces a bit device on ('7') or off ('8').</summary>
        Public Function Write(ByVal address As String, ByVal value As Boolean) As OperateResult
            Dim target = FxAddress.Parse(address)
            If Not target.IsSuccess Then Return target
            If Not target.Content.Is_Bit Then Return New OperateResult(10040, "Not a bit device: " & address)
            Dim force As Integer = target.Content.Force_Address
            ' The force address goes out low byte first.
            Dim body As String = If(value, "7", "8") & (force And &HFF).ToString("X2") & (force >> 8).ToString("X2")
            Return Expect_Ack(Build_Frame(body))
        End Function

        ''' <summary>Writes one word to a word device ('1', two bytes, low byte first).</summary>
        Public Function Write(ByVal address As String, ByVal value As Short) As OperateResult
            Dim target = FxAddress.Parse(address)
            If Not target.IsSuccess Then Return target
            If target.Content.Is_Bit Then Return New OperateResult(10040, "Not a word device: " & address)
            Dim word As Integer = value And &HFFFF
            Dim body As String = "1" & target.Content.Byte_Address.ToString("X4") & "02" & (word And &HFF).ToString("X2") & (word >> 8).ToString("X2")
            Return Expect_Ack(Build_Frame(body))
        End Function

        ''' <summary>
        ''' A bare number as the address (the caller passes a device number without its letter); it is
        ''' handled as that text, so it names no FX device and the result says so.
        ''' </summary>
        Public Function Write(ByVal address As Integer, ByVal value As Boolean) As OperateResult
            Return Write(address.ToString(), value)
        End Function

        Public Function Write(ByVal address As Integer, ByVal value As Integer) As OperateResult
            Return Write(address.ToString(), CShort(value))
        End Function

#End Region

#Region "Frames"

        Private Function Read_Words(ByVal address As String, ByVal count As Integer) As OperateResult(Of Integer())
            Dim target = FxAddress.Parse(address)
            If Not target.IsSuccess Then Return OperateResult.Fail(Of Integer())(target)
            Dim words(count - 1) As Integer
            If target.Content.Is_Bit Then
                Dim bits = Read_Bits(target.Content, count * 16)
                If Not bits.IsSuccess Then Return OperateResult.Fail(Of Integer())(bits)
                For i As Integer = 0 To count * 16 - 1
                    If bits.Content(i) Then words(i \ 16) = words(i \ 16) Or (1 << (i Mod 16))
                Next
            Else
                Dim bytes = Read_Bytes(target.Content.Byte_Address, count * 2)
                If Not bytes.IsSuccess Then Return OperateResult.Fail(Of Integer())(bytes)
                For i As Integer = 0 To count - 1
                    words(i) = bytes.Content(i * 2) Or (CInt(bytes.Content(i * 2 + 1)) << 8)
                Next
            End If
            Return OperateResult.Ok(words)
        End Function

        Private Function Read_Bits(ByVal target As FxAddress, ByVal length As Integer) As OperateResult(Of Boolean())
            If length < 1 Then Return New OperateResult(Of Boolean())(10010, "Length must be at least 1")
            Dim first_bit As Integer = target.Bit_Offset
            Dim byte_count As Integer = (first_bit + length + 7) \ 8
            Dim bytes = Read_Bytes(target.Byte_Address, byte_count)
            If Not bytes.IsSuccess Then Return OperateResult.Fail(Of Boolean())(bytes)
            Dim bits(length - 1) As Boolean
            For i As Integer = 0 To length - 1
                Dim n As Integer = first_bit + i
                bits(i) = (bytes.Content(n \ 8) And (1 << (n Mod 8))) <> 0
            Next
            Return OperateResult.Ok(bits)
        End Function

        ''' <summary>Command '0': count bytes from a byte address, in blocks of at most 64.</summary>
        Private Function Read_Bytes(ByVal byte_address As Integer, ByVal count As Integer) As OperateResult(Of Byte())
            Dim result(count - 1) As Byte
            Dim done As Integer = 0
            While done < count
                Dim block As Integer = Math.Min(64, count - done)
                Dim body As String = "0" & (byte_address + done).ToString("X4") & block.ToString("X2")
                Dim answer = Link.Exchange(Build_Frame(body), Function(buffer, got) MelsecFxSerial.Read_Answer_Length(buffer, got))
                If Not answer.IsSuccess Then Return answer
                Dim frame As Byte() = answer.Content
                If frame(0) = NAK Then Return New OperateResult(Of Byte())(10041, "PLC answered NAK")
                Dim text As String = Encoding.ASCII.GetString(frame)
                Dim etx_at As Integer = text.IndexOf(ChrW(ETX))
                If Sum_Text(frame, 1, etx_at) <> text.Substring(etx_at + 1, 2).ToUpperInvariant() Then Return New OperateResult(Of Byte())(10042, "Checksum error in PLC answer")
                If etx_at - 1 < block * 2 Then Return New OperateResult(Of Byte())(10043, "Short PLC answer")
                For i As Integer = 0 To block - 1
                    result(done + i) = Convert.ToByte(text.Substring(1 + i * 2, 2), 16)
                Next
                done += block
            End While
            Return OperateResult.Ok(result)
        End Function

        Private Function Expect_Ack(ByVal frame As Byte()) As OperateResult
            Dim answer = Link.Exchange(frame, Function(buffer, got) If(got >= 1, 1, -1))
            If Not answer.IsSuccess Then Return answer
            If answer.Content(0) = ACK Then Return OperateResult.Ok()
            If answer.Content(0) = NAK Then Return New OperateResult(10041, "PLC answered NAK")
            Return New OperateResult(10044, "Unexpected PLC answer " & answer.Content(0).ToString("X2"))
        End Function

        ''' <summary>NAK alone, or STX ... ETX plus two checksum characters.</summary>
        Private Shared Function Read_Answer_Length(ByVal buffer As Byte(), ByVal got As Integer) As Integer
            If got >= 1 AndAlso buffer(0) = NAK Then Return 1
            For i As Integer = 1 To got - 1
                If buffer(i) = ETX Then Return If(got >= i + 3, i + 3, -1)
            Next
            Return -1
        End Function

        ''' <summary>STX body ETX sum, where sum covers body and ETX.</summary>
        Private Shared Function Build_Frame(ByVal body As String) As Byte()
            Dim frame(body.Length + 3) As Byte
            frame(0) = STX
            Encoding.ASCII.GetBytes(body, 0, body.Length, frame, 1)
            frame(body.Length + 1) = ETX
            Dim sum As String = Sum_Text(frame, 1, body.Length + 1)
            frame(body.Length + 2) = AscW(sum(0))
            frame(body.Length + 3) = AscW(sum(1))
            Return frame
        End Function

        ''' <summary>Low byte of the sum of frame(first..last) as two upper-case hex characters.</summary>
        Private Shared Function Sum_Text(ByVal frame As Byte(), ByVal first As Integer, ByVal last As Integer) As String
            Dim sum As Integer = 0
            For i As Integer = first To last
                sum += frame(i)
            Next
            Return (sum And &HFF).ToString("X2")
        End Function

#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            Link.Dispose()
        End Sub

    End Class

    ''' <summary>An FX device address: its byte address for reads/writes, bit offset and force address.</summary>
    Friend Class FxAddress

        Friend Property Is_Bit As Boolean
        Friend Property Byte_Address As Integer
        Friend Property Bit_Offset As Integer
        Friend Property Force_Address As Integer

        Friend Shared Function Parse(ByVal text As String) As OperateResult(Of FxAddress)
            If String.IsNullOrWhiteSpace(text) Then Return New OperateResult(Of FxAddress)(10030, "Address is empty")
            Dim s As String = text.Trim().ToUpperInvariant()
            Dim kind As String
            If s.StartsWith("TN") OrElse s.StartsWith("CN") OrElse s.StartsWith("TS") OrElse s.StartsWith("CS") Then
                kind = s.Substring(0, 2)
            Else
                kind = s.Substring(0, 1)
            End If
            Dim digits As String = s.Substring(kind.Length)
            Dim n As Integer
            Dim ok As Boolean
            If kind = "X" OrElse kind = "Y" Then
                ok = digits.Length > 0 AndAlso digits.All(Function(c) c >= "0"c AndAlso c <= "7"c)
                If ok Then n = Convert.ToInt32(digits, 8)
            Else
                ok = Integer.TryParse(digits, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, n)
            End If
            If Not ok Then Return New OperateResult(Of FxAddress)(10030, "Address format not supported: " & text)
            Dim a As New FxAddress
            Select Case kind
                Case "D"
                    If n >= 8000 AndAlso n <= 8255 Then
                        a.Byte_Address = &HE00 + (n - 8000) * 2
                    ElseIf n < 8000 Then
                        a.Byte_Address = &H1000 + n * 2
                    Else
                        ok = False
                    End If
                Case "TN"
                    a.Byte_Address = &H800 + n * 2 : ok = n < 256
                Case "CN"
                    a.Byte_Address = &HA00 + n * 2 : ok = n < 200
                Case "M"
                    a.Is_Bit = True
                    If n >= 8000 AndAlso n <= 8255 Then
                        a.Byte_Address = &H1E0 + (n - 8000) \ 8 : a.Bit_Offset = (n - 8000) Mod 8 : a.Force_Address = &HF00 + (n - 8000)
                    ElseIf n < 1536 Then
                        a.Byte_Address = &H100 + n \ 8 : a.Bit_Offset = n Mod 8 : a.Force_Address = &H800 + n
                    Else
                        ok = False
                    End If
                Case "S"
                    a.Is_Bit = True : a.Byte_Address = n \ 8 : a.Bit_Offset = n Mod 8 : a.Force_Address = n : ok = n < 1000
                Case "X"
                    a.Is_Bit = True : a.Byte_Address = &H80 + n \ 8 : a.Bit_Offset = n Mod 8 : a.Force_Address = &H400 + n : ok = n < 256
                Case "Y"
                    a.Is_Bit = True : a.Byte_Address = &HA0 + n \ 8 : a.Bit_Offset = n Mod 8 : a.Force_Address = &H500 + n : ok = n < 256
                Case "TS"
                    a.Is_Bit = True : a.Byte_Address = &HC0 + n \ 8 : a.Bit_Offset = n Mod 8 : a.Force_Address = &H600 + n : ok = n < 256
                Case "CS"
                    a.Is_Bit = True : a.Byte_Address = &H1C0 + n \ 8 : a.Bit_Offset = n Mod 8 : a.Force_Address = &HE00 + n : ok = n < 256
                Case Else
                    ok = False
            End Select
            If Not ok Then Return New OperateResult(Of FxAddress)(10031, "Address not supported: " & text)
            Return OperateResult.Ok(a)
        End Function

    End Class

End Namespace
