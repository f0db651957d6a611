' Event payload pairing a native handle with a connection flag; the constructor sets both, but
' public setters allow later changes.
Namespace TELVIRIX_BLE
Public Class DeviceConnectionEventArgs
    Inherits EventArgs

    Public Property DeviceHandle As IntPtr
    Public Property IsConnected As Boolean

    Public Sub New(deviceHandle As IntPtr, isConnected As Boolean)
        Me.DeviceHandle = deviceHandle
        Me.IsConnected = isConnected
    End Sub
End Class
End Namespace
