' Stand-in for the WinRT namespace Windows.Storage.Streams (IBuffer, DataReader, DataWriter) as src/TELVIRIX_BLE uses it.

Namespace Windows.Storage.Streams

    Public Interface IBuffer
        ReadOnly Property Length As UInteger
    End Interface

    ''' <summary>
    ''' A buffer over a byte array.
    ''' </summary>
    Friend NotInheritable Class Byte_Buffer
        Implements IBuffer

        Friend ReadOnly Data As Byte()

        Friend Sub New(ByVal Bytes As Byte())
            Data = If(Bytes, New Byte() {})
        End Sub

        Public ReadOnly Property Length As UInteger Implements IBuffer.Length
            Get
                Return CUInt(Data.Length)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Reads the bytes of a buffer in order.
    ''' </summary>
    Public NotInheritable Class DataReader
        Implements IDisposable

        Private ReadOnly Data As Byte()
        Private Position As Integer

        Private Sub New(ByVal Bytes As Byte())
            Data = Bytes
        End Sub

        Public Shared Function FromBuffer(ByVal buffer As IBuffer) As DataReader
            If buffer Is Nothing Then Throw New ArgumentNullException("buffer")
            Dim b As Byte_Buffer = TryCast(buffer, Byte_Buffer)
            If b Is Nothing Then Throw New ArgumentException("Unknown buffer.", "buffer")
            Return New DataReader(b.Data)
        End Function

        Public ReadOnly Property UnconsumedBufferLength As UInteger
            Get
                Return CUInt(Data.Length - Position)
            End Get
        End Property

        ''' <summary>
        ''' Fills value from the unread bytes; there must be enough of them.
        ''' </summary>
        Public Sub ReadBytes(ByVal value As Byte())
            If value.Length > Data.Length - Position Then Throw New InvalidOperationException("Not enough unread bytes in the buffer.")
            Array.Copy(Data, Position, value, 0, value.Length)
            Position += value.Length
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Collects bytes and hands them over as a buffer.
    ''' </summary>
    Public NotInheritable Class DataWriter
        Implements IDisposable

        Private ReadOnly Data As New List(Of Byte)

        Public Sub New()
        End Sub

        Public Sub WriteBytes(ByVal value As Byte())
            Data.AddRange(value)
        End Sub

        ''' <summary>
        ''' Returns the written bytes and empties the writer.
        ''' </summary>
        Public Function DetachBuffer() As IBuffer
            Dim b As New Byte_Buffer(Data.ToArray())
            Data.Clear()
            Return b
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
