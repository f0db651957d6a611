' Converts the input block to and from a 144-byte array. Byte 0 holds five command bits, byte 1
' the keep-alive byte and bytes 2–3 a big-endian sequence number. Fixed-width ASCII fields follow
' at offsets 4, 64 and 124. ToBytes and FromBytes share these offsets and masks, so each reads
' back what the other wrote, apart from text that was cut or padded.
Imports System
Imports System.Text

Partial Public Class ModbusIoMap
Public Class InputArea

    Public Const TotalBytes As Integer = 144

    ' ─── Address 0, 1 Byte ────────────────────────────────────────────────

    '
    ' BIT 0: Start cycle.
    '
    Public Property StartCycle As Boolean

    '
    ' BIT 1: Stop cycle.
    '
    Public Property StopCycle As Boolean

    '
    ' BIT 2: Skip screw.
    '
    Public Property SkipScrew As Boolean

    '
    ' BIT 3: Skip phase.
    '
    Public Property SkipPhase As Boolean

    '
    ' BIT 4: Tool enable.
    '
    Public Property EnableTool As Boolean

    ' ─── Address 1: 1 Byte ────────────────────────────────────────────────
    '
    ' Keep Alive.
    '
    Public Property KeepAlive As Byte

    ' ─── Address 2, 2 Word ────────────────────────────────────────────────
    '
    ' Sequence Number.
    '
    Public Property SequenceNumber As UShort

    ' ─── Address 4, 60 Char ───────────────────────────────────────────────
    '
    ' VIN1 Data String
    '
    Public Property Vin1 As String

    ' ─── Address 64, 60 Char ──────────────────────────────────────────────
    '
    ' VIN2 Data String
    '
    Public Property Vin2 As String

    ' ─── Address 124, 20 Char ─────────────────────────────────────────────
    '
    ' Operator Name
    '
    Public Property OperatorName As String

    Public Function ToBytes() As Byte()
        ' A new array starts all zero, so bits 5–7 of byte 0 stay clear and short text is padded
        ' with zero bytes.
        Dim buffer As Byte() = New Byte(TotalBytes - 1) {}

        Dim flags As Byte = 0
        If StartCycle Then
            flags = CByte(flags Or 1)
        End If
        If StopCycle Then
            flags = CByte(flags Or 2)
        End If
        If SkipScrew Then
            flags = CByte(flags Or 4)
        End If
        If SkipPhase Then
            flags = CByte(flags Or 8)
        End If
        If EnableTool Then
            flags = CByte(flags Or 16)
        End If
        ' With StartCycle and SkipPhase set, the byte is 1 Or 8 = 9.
        buffer(0) = flags

        buffer(1) = KeepAlive

        ' The high byte goes first: 4660 (0x1234) gives 0x12 then 0x34. The And 255 keeps CByte
        ' from overflowing on the low byte.
        buffer(2) = CByte((SequenceNumber >> 8) And 255)
        buffer(3) = CByte(SequenceNumber And 255)

        ' A Nothing string becomes an empty field, and non-ASCII characters become '?'. Math.Min
        ' cuts text past 60 bytes.
        Dim vin1Bytes As Byte() = Encoding.ASCII.GetBytes(If(Vin1, ""))
        Array.Copy(vin1Bytes, 0, buffer, 4, Math.Min(60, vin1Bytes.Length))

        Dim vin2Bytes As Byte() = Encoding.ASCII.GetBytes(If(Vin2, ""))
        Array.Copy(vin2Bytes, 0, buffer, 64, Math.Min(60, vin2Bytes.Length))

        Dim operatorBytes As Byte() = Encoding.ASCII.GetBytes(If(OperatorName, ""))
        Array.Copy(operatorBytes, 0, buffer, 124, Math.Min(20, operatorBytes.Length))

        Return buffer
    End Function

    ''' <summary>
    ''' Extra bytes beyond 144 are ignored, while Nothing or a shorter array raises
    ''' ArgumentException.
    ''' </summary>
    Public Shared Function FromBytes(ByVal data As Byte()) As InputArea
        If data Is Nothing OrElse data.Length < TotalBytes Then
            Throw New ArgumentException("Input area data is too short.")
        End If

        Dim area As New InputArea()

        Dim flags As Byte = data(0)
        area.StartCycle = (flags And 1) <> 0
        area.StopCycle = (flags And 2) <> 0
        area.SkipScrew = (flags And 4) <> 0
        area.SkipPhase = (flags And 8) <> 0
        area.EnableTool = (flags And 16) <> 0

        area.KeepAlive = data(1)

        ' Widening to Integer before the shift matters because shifting a Byte by 8 masks the
        ' count to 0 and leaves the bits unmoved.
        Dim sequence As UShort = CUShort((CInt(data(2)) << 8) Or data(3))
        area.SequenceNumber = sequence

        ' Trailing zeros and spaces are stripped, which removes the padding from ToBytes and also
        ' any trailing spaces the caller wrote.
        area.Vin1 = Encoding.ASCII.GetString(data, 4, 60).TrimEnd(New Char() {ControlChars.NullChar, " "c})
        area.Vin2 = Encoding.ASCII.GetString(data, 64, 60).TrimEnd(New Char() {ControlChars.NullChar, " "c})
        area.OperatorName = Encoding.ASCII.GetString(data, 124, 20).TrimEnd(New Char() {ControlChars.NullChar, " "c})

        Return area
    End Function

End Class
End Class
