Partial Public Class Socket_Tray_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Load runs after the constructor, so the port name, Module_Type, IP_Address and Port are
    ''' already set.
    ''' </summary>
    Private Sub Socket_Tray_Test_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 0 opens a digital I/O box and 1 opens a serial socket tray; any other value opens
        ' nothing.
        Select Case Socket_Tray_Type
            Case 0
                ' A Module_Type outside 0 to 2 leaves IO_Box as Nothing.
                Select Case Module_Type
                    Case 0
                        ' The field is cast to the concrete class for every call, and closing
                        ' casts it the same way by Module_Type.
                        IO_Box = New IO_Box(Socket_Tray_Serial_Port_Name, 0)
                        ' The handler is attached before Start_Work.
                        AddHandler CType(IO_Box, IO_Box).CodeChanged, AddressOf IO_Box_CodeChangeCatched
                        CType(IO_Box, IO_Box).Start_Work(IP_Address, Port, 1)
                    Case 1
                        IO_Box = New IO_Box_8(Socket_Tray_Serial_Port_Name, 0)
                        AddHandler CType(IO_Box, IO_Box_8).CodeChanged, AddressOf IO_Box_CodeChangeCatched
                        CType(IO_Box, IO_Box_8).Start_Work(IP_Address, Port, 1)
                    Case 2
                        IO_Box = New IO_Box_16(Socket_Tray_Serial_Port_Name, 0)
                        AddHandler CType(IO_Box, IO_Box_16).CodeChanged, AddressOf IO_Box_CodeChangeCatched
                        CType(IO_Box, IO_Box_16).Start_Work(IP_Address, Port, 1)
                End Select
            Case 1
                ' The tray is created with index 0 and test mode on.
                Socket_Tray = New Socket_Tray(Device_Name, Socket_Tray_Type, Socket_Tray_Serial_Port_Name, 0, True)
                ' Socket_Tray_CodeChangeCatched sets Sockect_Tray_Connect_Status, and the spin
                ' edit sends nothing until that flag is true.
                AddHandler Socket_Tray.CodeChanged, AddressOf Socket_Tray_CodeChangeCatched
                Socket_Tray.Initialize()
        End Select

    End Sub


End Class
