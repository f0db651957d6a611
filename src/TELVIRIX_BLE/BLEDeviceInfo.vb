' Plain data holder with three string properties and one integer, all publicly settable.
Namespace TELVIRIX_BLE
Public Class BLEDeviceInfo

    Public Property Name As String
    Public Property DevID As String
    Public Property Mac As String
    Public Property RSSI As Integer
End Class


End Namespace
