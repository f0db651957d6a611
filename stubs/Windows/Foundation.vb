' Stand-in for the WinRT namespace Windows.Foundation (IAsyncOperation, AsyncStatus, TypedEventHandler) as src/TELVIRIX_BLE uses it.
Imports System.Threading

Namespace Windows.Foundation

    Public Enum AsyncStatus
        Started = 0
        Completed = 1
        Canceled = 2
        [Error] = 3
    End Enum

    Public Delegate Sub AsyncOperationCompletedHandler(Of TResult)(ByVal asyncInfo As IAsyncOperation(Of TResult), ByVal asyncStatus As AsyncStatus)

    Public Delegate Sub TypedEventHandler(Of TSender, TResult)(ByVal sender As TSender, ByVal args As TResult)

    ''' <summary>
    ''' An operation that runs on the thread pool. Completed is called once the operation ends,
    ''' also when it is set after the end.
    ''' </summary>
    Public Interface IAsyncOperation(Of TResult)
        Property Completed As AsyncOperationCompletedHandler(Of TResult)
        ReadOnly Property Status As AsyncStatus
        ReadOnly Property ErrorCode As Exception
        Function GetResults() As TResult
    End Interface

    ''' <summary>
    ''' The operation behind every *Async call of the stand-in: runs Work on the thread pool and
    ''' keeps its result or exception.
    ''' </summary>
    Friend NotInheritable Class Async_Operation(Of TResult)
        Implements IAsyncOperation(Of TResult)

        Private ReadOnly Gate As New Object
        Private _Status As AsyncStatus = AsyncStatus.Started
        Private _Result As TResult
        Private _Error As Exception
        Private _Completed As AsyncOperationCompletedHandler(Of TResult)
        Private Handler_Called As Boolean

        ''' <summary>
        ''' Work is started on the thread pool as soon as the operation is built, and it ends only
        ''' as Completed or Error: Canceled is never reached in this stub, which has no Cancel,
        ''' unlike WinRT operations, whose Cancel can end them as Canceled.
        ''' </summary>
        Friend Sub New(ByVal Work As Func(Of TResult))
            ThreadPool.QueueUserWorkItem(
                Sub(state)
                    Dim Final_Status As AsyncStatus
                    Try
                        _Result = Work()
                        Final_Status = AsyncStatus.Completed
                    Catch ex As Exception
                        _Error = ex
                        Final_Status = AsyncStatus.Error
                    End Try
                    SyncLock Gate
                        _Status = Final_Status
                    End SyncLock
                    Call_Handler()
                End Sub)
        End Sub

        Private Sub Call_Handler()
            Dim h As AsyncOperationCompletedHandler(Of TResult) = Nothing
            Dim s As AsyncStatus
            SyncLock Gate
                If Handler_Called OrElse _Completed Is Nothing OrElse _Status = AsyncStatus.Started Then Exit Sub
                Handler_Called = True
                h = _Completed
                s = _Status
            End SyncLock
            h(Me, s)
        End Sub

        Public Property Completed As AsyncOperationCompletedHandler(Of TResult) Implements IAsyncOperation(Of TResult).Completed
            Get
                SyncLock Gate
                    Return _Completed
                End SyncLock
            End Get
            Set(value As AsyncOperationCompletedHandler(Of TResult))
                SyncLock Gate
                    If _Completed IsNot Nothing Then Throw New InvalidOperationException("Completed can be set only once.")
                    _Completed = value
                End SyncLock
                Call_Handler()
            End Set
        End Property

        Public ReadOnly Property Status As AsyncStatus Implements IAsyncOperation(Of TResult).Status
            Get
                SyncLock Gate
                    Return _Status
                End SyncLock
            End Get
        End Property

        Public ReadOnly Property ErrorCode As Exception Implements IAsyncOperation(Of TResult).ErrorCode
            Get
                Return _Error
            End Get
        End Property

        Public Function GetResults() As TResult Implements IAsyncOperation(Of TResult).GetResults
            Select Case Status
                Case AsyncStatus.Completed
                    Return _Result
                Case AsyncStatus.Error
                    Throw _Error
                Case Else
                    Throw New InvalidOperationException("The operation has not completed.")
            End Select
        End Function
    End Class

End Namespace
