Imports System.ComponentModel

''' <summary>
''' BackgroundWorker that raises Disposed when it is disposed. Mono's BackgroundWorker overrides
''' Dispose(Boolean) without raising Disposed, and the IO boxes start their first read and the
''' receive loop from the connect worker's Disposed handler.
''' </summary>
Public Class Device_BackgroundWorker
    Inherits BackgroundWorker

    Public Shadows Event Disposed As EventHandler

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
        If disposing Then
            RaiseEvent Disposed(Me, EventArgs.Empty)
        End If
    End Sub
End Class
