' Converts the 28-byte status block to and from a byte array. Byte 0 carries eight status bits,
' one per bit position, and byte 1 is a single echoed keep-alive byte. Bytes 2–23 hold eleven
' 16-bit values, high byte first, and bytes 24–27 hold a 32-bit result id, also high byte first.
' ToBytes and FromBytes use the same offsets and masks, so an area survives a round trip through
' them unchanged. Every field has fixed width, so no value is truncated.
Imports System

Partial Public Class ModbusIoMap
Public Class OutputArea

    ''' <summary>
    ''' ToBytes always returns exactly this many bytes, and FromBytes rejects any array shorter than
    ''' this.
    ''' </summary>
    Public Const TotalBytes As Integer = 28

    ' ─── Address 0, 1 Byte ────────────────────────────────────────────────

    '
    ' BIT 0: TELVIRIX connected with Control.
    '
    Public Property TelvirixConnected As Boolean

    '
    ' BIT 1: Ready for a new Sequence.
    '
    Public Property Ready As Boolean

    '
    ' BIT 2: Sequence in Progress.
    '
    Public Property SequenceInProgress As Boolean

    '
    ' BIT 3: Tool Operative.
    '
    Public Property ToolOperative As Boolean

    '
    ' BIT 4: Tightening Status.
    '
    Public Property TighteningStatus As Boolean

    '
    ' BIT 5: Operation Status.
    '
    Public Property OperationStatus As Boolean

    '
    ' BIT 6: Sequence Status.
    '
    Public Property SequenceStatus As Boolean

    '
    ' BIT 7: Socket Alarm.
    '
    Public Property SocketAlarm As Boolean

    ' ─── Address 1: 1 Byte ────────────────────────────────────────────────

    Public Property EchoKeepAlive As Byte

    ' ─── Address 2, 2 Word ────────────────────────────────────────────────

    Public Property EchoSequenceNumber As UShort

    ' ─── Address 4, 2 Word ────────────────────────────────────────────────

    Public Property TorqueInteger As UShort

    ' ─── Address 6, 2 Word ────────────────────────────────────────────────

    Public Property TorqueDecimal As UShort

    ' ─── Address 8, 2 Word ────────────────────────────────────────────────

    Public Property AngleResult As UShort

    ' ─── Address 10, 2 Word ───────────────────────────────────────────────

    Public Property BatchPosition As UShort

    ' ─── Address 12, 2 Word ───────────────────────────────────────────────

    Public Property RundownsYear As UShort

    ' ─── Address 14, 2 Word ───────────────────────────────────────────────

    Public Property RundownMonth As UShort

    ' ─── Address 16, 2 Word ───────────────────────────────────────────────

    Public Property RundownsDay As UShort

    ' ─── Address 18, 2 Word ───────────────────────────────────────────────

    Public Property RundownsHours As UShort

    ' ─── Address 20, 2 Word ───────────────────────────────────────────────

    Public Property RundownsMinutes As UShort

    ' ─── Address 22, 2 Word ───────────────────────────────────────────────

    Public Property RundownsSeconds As UShort

    ' ─── Address 24, 4 Word ───────────────────────────────────────────────

    Public Property ResultId As UInteger

    Public Function ToBytes() As Byte()
        ' The array starts all zero, and every byte is then overwritten, because the fields cover
        ' offsets 0 through 27 with no gaps.
        Dim buffer As Byte() = New Byte(TotalBytes - 1) {}

        Dim flags As Byte = 0
        If TelvirixConnected Then
            flags = CByte(flags Or 1)
        End If
        If Ready Then
            flags = CByte(flags Or 2)
        End If
        If SequenceInProgress Then
            flags = CByte(flags Or 4)
        End If
        If ToolOperative Then
            flags = CByte(flags Or 8)
        End If
        If TighteningStatus Then
            flags = CByte(flags Or 16)
        End If
        If OperationStatus Then
            flags = CByte(flags Or 32)
        End If
        If SequenceStatus Then
            flags = CByte(flags Or 64)
        End If
        If SocketAlarm Then
            flags = CByte(flags Or 128)
        End If
        ' All eight bits are used, so setting every flag gives 255, and setting only Ready and
        ' SocketAlarm gives 2 Or 128 = 130.
        buffer(0) = flags

        buffer(1) = EchoKeepAlive

        ' Each 16-bit value is split high byte first, so 300 (0x012C) is written as 0x01 then
        ' 0x2C. The And 255 on the low byte keeps CByte within range.
        buffer(2) = CByte((EchoSequenceNumber >> 8) And 255)
        buffer(3) = CByte(EchoSequenceNumber And 255)

        buffer(4) = CByte((TorqueInteger >> 8) And 255)
        buffer(5) = CByte(TorqueInteger And 255)

        buffer(6) = CByte((TorqueDecimal >> 8) And 255)
        buffer(7) = CByte(TorqueDecimal And 255)

        buffer(8) = CByte((AngleResult >> 8) And 255)
        buffer(9) = CByte(AngleResult And 255)

        buffer(10) = CByte((BatchPosition >> 8) And 255)
        buffer(11) = CByte(BatchPosition And 255)

        buffer(12) = CByte((RundownsYear >> 8) And 255)
        buffer(13) = CByte(RundownsYear And 255)

        buffer(14) = CByte((RundownMonth >> 8) And 255)
        buffer(15) = CByte(RundownMonth And 255)

        buffer(16) = CByte((RundownsDay >> 8) And 255)
        buffer(17) = CByte(RundownsDay And 255)

        buffer(18) = CByte((RundownsHours >> 8) And 255)
        buffer(19) = CByte(RundownsHours And 255)

        buffer(20) = CByte((RundownsMinutes >> 8) And 255)
        buffer(21) = CByte(RundownsMinutes And 255)

        buffer(22) = CByte((RundownsSeconds >> 8) And 255)
        buffer(23) = CByte(RundownsSeconds And 255)

        ' The 255UI mask keeps the arithmetic in UInteger and each result at or below 255 before
        ' CByte. For example, 16909060 (0x01020304) is written as 1, 2, 3, 4.
        buffer(24) = CByte((ResultId >> 24) And 255UI)
        buffer(25) = CByte((ResultId >> 16) And 255UI)
        buffer(26) = CByte((ResultId >> 8) And 255UI)
        buffer(27) = CByte(ResultId And 255UI)

        Return buffer
    End Function

    Public Shared Function FromBytes(ByVal data As Byte()) As OutputArea
        ' Extra bytes past offset 27 are ignored, while Nothing or a shorter array raises
        ' ArgumentException.
        If data Is Nothing OrElse data.Length < TotalBytes Then
            Throw New ArgumentException("Output area data is too short.")
        End If

        Dim area As New OutputArea()

        ' Each flag is read by testing its own bit, so any byte value from 0 to 255 decodes
        ' without error.
        Dim flags As Byte = data(0)
        area.TelvirixConnected = (flags And 1) <> 0
        area.Ready = (flags And 2) <> 0
        area.SequenceInProgress = (flags And 4) <> 0
        area.ToolOperative = (flags And 8) <> 0
        area.TighteningStatus = (flags And 16) <> 0
        area.OperationStatus = (flags And 32) <> 0
        area.SequenceStatus = (flags And 64) <> 0
        area.SocketAlarm = (flags And 128) <> 0

        area.EchoKeepAlive = data(1)

        ' Widening the first byte to Integer before shifting matters, because shifting a Byte by 8
        ' masks the count to 0 and the high byte would never move. Bytes 0x01 and 0x2C combine to
        ' 300.
        area.EchoSequenceNumber = CUShort((CInt(data(2)) << 8) Or data(3))
        area.TorqueInteger = CUShort((CInt(data(4)) << 8) Or data(5))
        area.TorqueDecimal = CUShort((CInt(data(6)) << 8) Or data(7))
        area.AngleResult = CUShort((CInt(data(8)) << 8) Or data(9))
        area.BatchPosition = CUShort((CInt(data(10)) << 8) Or data(11))
        area.RundownsYear = CUShort((CInt(data(12)) << 8) Or data(13))
        area.RundownMonth = CUShort((CInt(data(14)) << 8) Or data(15))
        area.RundownsDay = CUShort((CInt(data(16)) << 8) Or data(17))
        area.RundownsHours = CUShort((CInt(data(18)) << 8) Or data(19))
        area.RundownsMinutes = CUShort((CInt(data(20)) << 8) Or data(21))
        area.RundownsSeconds = CUShort((CInt(data(22)) << 8) Or data(23))

        ' Shift binds tighter than Or, so each byte is moved into place before the four are
        ' merged. The final byte is widened to UInteger by the Or, so bytes 1, 2, 3, 4 give
        ' 16909060.
        Dim resultValue As UInteger = CUInt(data(24)) << 24 Or CUInt(data(25)) << 16 Or CUInt(data(26)) << 8 Or data(27)
        area.ResultId = resultValue

        Return area
    End Function

End Class
End Class
