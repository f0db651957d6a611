' Event payload holding a byte array and a separate unsigned length, both fixed at construction.
Namespace TELVIRIX_BLE

Public Class ReadEventArgs
    Inherits EventArgs

    Public ReadOnly Property ReadBuf As Byte()

    Public ReadOnly Property ReadBufLen As UInteger

    Public Sub New(readBuf As Byte(), readBufLen As UInteger)
        Me.ReadBuf = readBuf
        Me.ReadBufLen = readBufLen
    End Sub

End Class

End Namespace
