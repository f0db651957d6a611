' Device calls that only Standard_Runtime makes, written as extensions over the device classes' own
' public members.
Imports System.Runtime.CompilerServices

''' <summary>
''' Each extension here forwards its arguments to a single member of the device object and returns
''' that member's result unchanged. The matching overload is chosen by the box's declared type at
''' compile time, so the same call name works for every box class.
''' </summary>
Friend Module Standard_Runtime_Device_Extensions

#Region "IO boxes"

    ''' <summary>
    ''' The network boxes get an IP address, a port and the device ID. The box's own Start_Work does
    ''' the connecting, and this wrapper adds no checks.
    ''' </summary>
    <Extension()>
    Friend Sub Start_IO_Box(ByVal Box As IO_Box, ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        Box.Start_Work(IP_Address, Port, Device_ID)
    End Sub
    <Extension()>
    Friend Sub Start_IO_Box(ByVal Box As IO_Box_8, ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        Box.Start_Work(IP_Address, Port, Device_ID)
    End Sub
    <Extension()>
    Friend Sub Start_IO_Box(ByVal Box As IO_Box_16, ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        Box.Start_Work(IP_Address, Port, Device_ID)
    End Sub
    ''' <summary>
    ''' The serial box takes a port name in the position where the network boxes take an IP address,
    ''' and it goes to the same Start_Work call.
    ''' </summary>
    <Extension()>
    Friend Sub Start_IO_Box(ByVal Box As IO_Box_Com, ByVal Port_Name As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        Box.Start_Work(Port_Name, Port, Device_ID)
    End Sub

    ' An output switched on for Delay ms and then off again: the box's own delayed-output command.
    <Extension()>
    Friend Function IO_Box_Set_Single_Output_Delay(ByVal Box As IO_Box, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function
    <Extension()>
    Friend Function IO_Box_Set_Single_Output_Delay(ByVal Box As IO_Box_8, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function
    <Extension()>
    Friend Function IO_Box_Set_Single_Output_Delay(ByVal Box As IO_Box_16, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function

    ''' <summary>
    ''' This method and the two name groups after it all call IO_Box_Set_Output_Delay with the same
    ''' arguments, so each behaves exactly like IO_Box_Set_Single_Output_Delay. For example, output
    ''' 2 with Delay 500 gives the box the same command whichever of these names is used.
    ''' </summary>
    <Extension()>
    Friend Function IO_Box_Set_Single_Pulse_Output(ByVal Box As IO_Box, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function
    <Extension()>
    Friend Function IO_Box_Set_Single_Pulse_Output(ByVal Box As IO_Box_8, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function
    <Extension()>
    Friend Function IO_Box_Set_Single_Pulse_Output(ByVal Box As IO_Box_16, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function

    ''' <summary>
    ''' This calls the same delayed-output command as above, so it returns the same Boolean the box
    ''' returns.
    ''' </summary>
    <Extension()>
    Friend Function IO_Box_Set_Single_Output_Pulse(ByVal Box As IO_Box, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function
    <Extension()>
    Friend Function IO_Box_Set_Single_Output_Pulse(ByVal Box As IO_Box_8, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function
    <Extension()>
    Friend Function IO_Box_Set_Single_Output_Pulse(ByVal Box As IO_Box_16, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function

    ''' <summary>
    ''' This is one more name for the same delayed-output call. A change here does not affect the
    ''' other names, because each overload calls the box directly.
    ''' </summary>
    <Extension()>
    Friend Function IO_Box_Pulse_Single_Output(ByVal Box As IO_Box, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function
    <Extension()>
    Friend Function IO_Box_Pulse_Single_Output(ByVal Box As IO_Box_8, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function
    <Extension()>
    Friend Function IO_Box_Pulse_Single_Output(ByVal Box As IO_Box_16, ByVal Output_No As Integer, ByVal Delay As Integer) As Boolean
        Return Box.IO_Box_Set_Output_Delay(Output_No, Delay)
    End Function

    ' One output bit set to a value (0 off, 1 on).
    <Extension()>
    Friend Sub Modify_Output_By_BIT(ByVal Box As IO_Box, ByVal Output_No As Integer, ByVal Value As Integer)
        Box.IO_Box_Set_Single_Output(Output_No, Value)
    End Sub
    <Extension()>
    Friend Sub Modify_Output_By_BIT(ByVal Box As IO_Box_8, ByVal Output_No As Integer, ByVal Value As Integer)
        Box.IO_Box_Set_Single_Output(Output_No, Value)
    End Sub
    <Extension()>
    Friend Sub Modify_Output_By_BIT(ByVal Box As IO_Box_16, ByVal Output_No As Integer, ByVal Value As Integer)
        Box.IO_Box_Set_Single_Output(Output_No, Value)
    End Sub
    ''' <summary>
    ''' The serial box's overload takes Short for both the output number and the value, unlike the
    ''' Integer network overloads.
    ''' </summary>
    <Extension()>
    Friend Sub Modify_Output_By_BIT(ByVal Box As IO_Box_Com, ByVal Output_No As Short, ByVal Value As Short)
        Box.IO_Box_Set_Single_Output(Output_No, Value)
    End Sub

#End Region

#Region "Tower light and barcode scanner"

    ' Lamp and buzzer states in the order yellow, green, red, buzzer.
    <Extension()>
    Friend Sub Set_Output_Status(ByVal Light As Tower_Light, ByVal Status() As Integer)
        ' The Status array is handed over without any length or value checks, so the tower light's
        ' own method decides what happens with a short array.
        Light.USB_3_Set_Output(Status)
    End Sub
    <Extension()>
    Friend Sub Write_Output_Status(ByVal Light As Tower_Light, ByVal Status() As Integer)
        ' The same array goes to a different device member, USB_3_New_Set_Output, so this one can
        ' behave differently from Set_Output_Status.
        Light.USB_3_New_Set_Output(Status)
    End Sub
    ' One channel (0 to 4, 4 = buzzer) switched on (1) or off (0).
    <Extension()>
    Friend Sub ADS_Write_Boolean(ByVal Light As Tower_Light, ByVal Channel As Integer, ByVal Value As Integer)
        ' CByte throws an OverflowException for a channel below 0 or above 255, and then nothing
        ' reaches the light. A channel between 5 and 255 is converted and passed through.
        Light.USB_1_Set_Output(CByte(Channel), Value)
    End Sub

    ' A code typed into the barcode box is handled as if the scanner had read it.
    <Extension()>
    Friend Sub SerialInput(ByVal Scanner As Barcode_Scanner, ByVal Code As String)
        ' Passing the code straight to the scanner's receive handler means a typed code follows
        ' the same path as a scanned one.
        Scanner.Barcode_Scanner_USB_DataReceived(Code)
    End Sub
    <Extension()>
    Friend Sub Close(ByVal Scanner As Barcode_Scanner)
        ' Visual Basic prefers an instance member over an extension, so this Close runs only if
        ' Barcode_Scanner has no Close of its own that fits the call.
        Scanner.Stop_Work()
    End Sub

#End Region

End Module
