''' <summary>
''' The device groups of the settings screen's hardware page. SettingsType uses the same codes as
''' Device_Type, since both are compared with the device type stored with each device.
''' </summary>
Public NotInheritable Class SettingsGroup

    Private Sub New()
    End Sub

    Public Enum SettingsType
        ATT_Tool = Device_Type.Tool
        Barcode_Scanner = Device_Type.Barcode_Scanner
        Card_Reader = Device_Type.Card_Reader
        IO_Board = Device_Type.IO_Box
        Protocol_Module = Device_Type.Protocol_Module
        Position_Module = Device_Type.Position_Module
        Tower_Light = Device_Type.Tower_Light
        Measure_Module = Device_Type.Measure_Module
        Socket_Tray = Device_Type.Socket_Tray
        ASD = Device_Type.ASD
        Vision = Device_Type.Vision
        Audio = Device_Type.AudioReader
        Server = 12
    End Enum

End Class
