''' <summary>
''' The device type codes stored with each device (the numbers the settings screen files devices
''' under when it adds them: 0 tool ... 11 audio).
''' </summary>
Public Enum Device_Type
    Tool = 0
    Barcode_Scanner = 1
    Card_Reader = 2
    IO_Box = 3
    Protocol_Module = 4
    Position_Module = 5
    Tower_Light = 6
    Measure_Module = 7
    Socket_Tray = 8
    ASD = 9
    Vision = 10
    AudioReader = 11
End Enum
