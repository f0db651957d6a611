Partial Public Class OpenProtocolVirtualController

    ''' <summary>
    ''' 建立虛擬控制器(埠, 閒置逾時秒數; 0以下為不逾時)
    ''' </summary>
    Public Sub New(ByVal port As Integer, ByVal idleTimeoutSeconds As Integer)
        _port = port
        If idleTimeoutSeconds > 0 Then
            _idleTimeoutMs = idleTimeoutSeconds * 1000
        Else
            _idleTimeoutMs = Integer.MaxValue
        End If
    End Sub

End Class
