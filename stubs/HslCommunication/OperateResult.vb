' Stand-in for HslCommunication's OperateResult / OperateResult(Of T): the outcome of one device operation.
Namespace HslCommunication

    ''' <summary>
    ''' Outcome of one read or write: IsSuccess, an error code and a message (empty on success).
    ''' </summary>
    Public Class OperateResult

        Public Property IsSuccess As Boolean
        Public Property Message As String = ""
        Public Property ErrorCode As Integer

        Public Sub New()
        End Sub

        Public Sub New(ByVal msg As String)
            Me.Message = msg
            Me.ErrorCode = 10000
        End Sub

        Public Sub New(ByVal err As Integer, ByVal msg As String)
            Me.ErrorCode = err
            Me.Message = msg
        End Sub

        Friend Shared Function Ok() As OperateResult
            Return New OperateResult() With {.IsSuccess = True, .Message = "Success"}
        End Function

        Friend Shared Function Ok(Of T)(ByVal value As T) As OperateResult(Of T)
            Return New OperateResult(Of T)() With {.IsSuccess = True, .Message = "Success", .Content = value}
        End Function

        Friend Shared Function Fail(Of T)(ByVal source As OperateResult) As OperateResult(Of T)
            Return New OperateResult(Of T)(source.ErrorCode, source.Message)
        End Function

        Public Overrides Function ToString() As String
            Return If(IsSuccess, "Success", "Error " & ErrorCode.ToString() & ": " & Message)
        End Function

    End Class

    ''' <summary>
    ''' Outcome with the value read (Content holds Nothing/default when IsSuccess is False).
    ''' </summary>
    Public Class OperateResult(Of T)
        Inherits OperateResult

        Public Property Content As T

        Public Sub New()
        End Sub

        Public Sub New(ByVal msg As String)
            MyBase.New(msg)
        End Sub

        Public Sub New(ByVal err As Integer, ByVal msg As String)
            MyBase.New(err, msg)
        End Sub

    End Class

End Namespace
