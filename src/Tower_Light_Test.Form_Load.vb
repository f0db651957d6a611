' On load, the form creates one device according to Tower_Light_Type: for 0 an IO box whose class
' is chosen by Module_Type, and for 1 to 3 a Tower_Light built from a comma-separated property
' string. In every branch the device's CodeChanged event goes to this form's handler before the
' device is initialised or switched off. Any other type value creates no device.
Partial Public Class Tower_Light_Test
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tower_Light_Test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case Tower_Light_Type
            Case 0
                ' Module_Type values other than 0, 1 or 2 create no IO box and skip
                ' Initial_IO_Box.
                Select Case Module_Type
                    Case 0
                        Me.IO_Box = New IO_Box(IO_Box.IO_Box_Type_List_CONST.Default_EtherCAT, 0)
                        AddHandler CType(Me.IO_Box, IO_Box).CodeChanged, AddressOf IO_Box_CodeChangeCatched
                        ' The handler is attached first, so code changes raised during
                        ' initialisation reach the form.
                        Call Initial_IO_Box(CType(Me.IO_Box, IO_Box), IP_Address, Port, 1)
                    Case 1
                        Me.IO_Box = New IO_Box_8(IO_Box_8.IO_Box_8_Type_List_CONST.Default_EtherCAT, 0)
                        AddHandler CType(Me.IO_Box, IO_Box_8).CodeChanged, AddressOf IO_Box_CodeChangeCatched
                        Call Initial_IO_Box(CType(Me.IO_Box, IO_Box_8), IP_Address, Port, 1)
                    Case 2
                        Me.IO_Box = New IO_Box_16(IO_Box_16.IO_Box_16_Type_List_CONST.Default_EtherCAT, 0)
                        AddHandler CType(Me.IO_Box, IO_Box_16).CodeChanged, AddressOf IO_Box_CodeChangeCatched
                        Call Initial_IO_Box(CType(Me.IO_Box, IO_Box_16), IP_Address, Port, 1)
                End Select

            Case 1 To 3
                '=== TWER LIGHT ===
                Dim Temp_Array As String() = Tower_Light_Properties.Split(",")
                ' Reading past the end of Temp_Array throws, and the catch puts in the default
                ' instead.
                Try
                    Tower_Light_Properties_Array(0) = Temp_Array(0)
                Catch ex As Exception
                    Tower_Light_Properties_Array(0) = "0"
                End Try
                Try
                    Tower_Light_Properties_Array(1) = Temp_Array(1)
                Catch ex As Exception
                    Tower_Light_Properties_Array(1) = "1"
                End Try
                ' Only the first property field goes to the constructor, along with the type
                ' value.
                Me.Tower_Light = New Tower_Light(Tower_Light_Type, Tower_Light_Properties_Array(0), 0)
                AddHandler Me.Tower_Light.CodeChanged, AddressOf Tower_Light_CodeChangeCatched
                '=== TWER LIGHT END ===
                Call Close_All_Light(Me.Tower_Light)
        End Select
    End Sub

End Class
