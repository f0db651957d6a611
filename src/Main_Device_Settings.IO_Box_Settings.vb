' Moves IO box and protocol module settings between a device DataTable, form-level fields and the
' editors on this form. The display routines read a row through Read_Device_Data_From_DT, fill the
' shared IO_Box_ and Protocol_Module_ fields, and then copy those fields into the editors. Each IO
' box editor's Leave handler writes its value back into the matching field. IO_Box_Data_Transfer
' then stores the values passed to it into the table as one row per name. The test buttons open an
' IO_Box_Test window built from the current field values rather than straight from the editors.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraPrinting.Native.WebClientUIControl

Imports InTheHand.Net.Bluetooth
Imports InTheHand.Net.Sockets
Imports InTheHand.Windows.Forms
Imports DevExpress.XtraLayout

Imports System.IO.Ports
Imports System.Net.Sockets

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'IO_Box

#Region "Device_Settings"
    Private Sub Display_IO_Box_Data(table As DataTable, Name As String) 'Displays data from DB to memory
        Dim pData As String()

        pData = Read_Device_Data_From_DT(table, Name) ' Reads data from SQL to memory

        ' If the first element equals the "<master>_Undefined" marker, nothing is loaded, so the
        ' fields and editors keep whatever they held before.
        If pData(0) <> Master_Device_Name & "_Undefined" Then
            ' Elements 1 to 6 follow the same column order that IO_Box_Data_Transfer writes:
            ' delay, module type, IP, port, input type, port name.
            IO_Box_Input_Delay = pData(1)
            IO_Box_Module_Type = pData(2)
            IO_Box_IP = pData(3)
            IO_Box_Port = pData(4)
            IO_Box_Input_Type = pData(5)
            IO_Box_PortName = pData(6)

            ' A blank or whitespace-only port name is replaced by the marker, so the port name
            ' combo shows the marker instead of an empty entry.
            If Trim(IO_Box_PortName) = "" Then
                IO_Box_PortName = Master_Device_Name & "_Undefined"
            End If

            ' The stored module type is used directly as the combo index, so the combo's item
            ' order must match the cases 0 to 3 handled in SelectedIndexChanged.
            DIO_Type_ComboBoxEdit.SelectedIndex = IO_Box_Module_Type

            DIO_IP_TextEdit.Text = IO_Box_IP
            ' CInt throws if the stored port is empty or not numeric, and the remaining editors
            ' are then left unset.
            DIO_Port_SpinEdit.Value = CInt(IO_Box_Port)
            DIO_Input_Delay_SpinEdit.Value = IO_Box_Input_Delay
            DIO_Input_Type_ComboBoxEdit.SelectedIndex = IO_Box_Input_Type
            DIO_PortName_ComboBoxEdit.Text = IO_Box_PortName
        End If
    End Sub

    Private Sub IO_Box_Type_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DIO_Type_ComboBoxEdit.SelectedIndexChanged
        ' The handler does nothing unless Device_Settings_Displayed is true, so index changes made
        ' while that flag is false keep the current IP, port and layout.
        Dim Access_OK As Boolean = Device_Settings_Displayed

        If Access_OK Then
            Dim ID As DevExpress.XtraEditors.ComboBoxEdit = sender

            ' Type 0 defaults to port 9128, and types 1 and 2 default to port 1030. All three
            ' clear the IP and show the IP and port items. Type 3 shows only the port name item
            ' and keeps the stored values. Any other index, such as -1, changes nothing.
            Select Case ID.SelectedIndex
                Case 0
                    DIO_IP_TextEdit.Text = ""
                    DIO_Port_SpinEdit.Value = 9128

                    IO_Box_IP = DIO_IP_TextEdit.Text
                    IO_Box_Port = DIO_Port_SpinEdit.Value.ToString

                    DIO_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    DIO_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    DIO_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Case 1, 2
                    DIO_IP_TextEdit.Text = ""
                    DIO_Port_SpinEdit.Value = 1030

                    IO_Box_IP = DIO_IP_TextEdit.Text
                    IO_Box_Port = DIO_Port_SpinEdit.Value.ToString

                    DIO_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    DIO_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    DIO_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Case 3
                    DIO_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    DIO_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    DIO_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End Select
        End If

    End Sub

    Private Sub IO_Box_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles DIO_Type_ComboBoxEdit.Leave
        Dim ID As DevExpress.XtraEditors.ComboBoxEdit = sender
        ' Each Leave handler copies its editor into the shared field only when focus leaves that
        ' editor, so the fields can lag behind what is on screen until then.
        IO_Box_Module_Type = ID.SelectedIndex
    End Sub

    Private Sub IO_Box_IP_TextEdit_Leave(sender As Object, e As EventArgs) Handles DIO_IP_TextEdit.Leave
        Dim ID As DevExpress.XtraEditors.TextEdit = sender
        IO_Box_IP = ID.Text
    End Sub

    Private Sub IO_Box_Port_SpinEdit_Leave(sender As Object, e As EventArgs) Handles DIO_Port_SpinEdit.Leave
        Dim ID As DevExpress.XtraEditors.SpinEdit = sender
        IO_Box_Port = ID.Value.ToString
    End Sub

    Private Sub IO_Box_Input_Delay_SpinEdit_Leave(sender As Object, e As EventArgs) Handles DIO_Input_Delay_SpinEdit.Leave
        Dim ID As DevExpress.XtraEditors.SpinEdit = sender
        IO_Box_Input_Delay = ID.Value
    End Sub

    Private Sub IO_Box_Input_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles DIO_Input_Type_ComboBoxEdit.Leave
        Dim ID As DevExpress.XtraEditors.ComboBoxEdit = sender
        IO_Box_Input_Type = ID.SelectedIndex
    End Sub

    Private Sub IO_Box_PortName_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles DIO_PortName_ComboBoxEdit.Leave
        Dim ID As DevExpress.XtraEditors.ComboBoxEdit = sender
        IO_Box_PortName = ID.Text
    End Sub

    Private Sub IO_Box_Test_SimpleButton_Click(sender As Object, e As EventArgs) Handles DIO_Test_SimpleButton.Click
        'Show the IO Box Test
        Dim Current_IO_Box_Test As New IO_Box_Test(IO_Box_IP, IO_Box_Port, IO_Box_PortName, IO_Box_Input_Delay.ToString, IO_Box_Module_Type, IO_Box_Input_Type)
        ' The window is shown modelessly, so the settings form stays usable while the test runs.
        Current_IO_Box_Test.Show()
    End Sub

    Private Sub IO_Box_Type_ComboBoxEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles DIO_Type_ComboBoxEdit.ButtonClick
        Dim TemplateButtonIndex As Integer 'Button in ButtonClick event
        TemplateButtonIndex = e.Button.Index
        ' Button 1 has no action. Button 2 re-reads SelectedIndex first, so the test uses the
        ' selected type even if the combo's Leave handler has not yet run.
        Select Case TemplateButtonIndex
            Case 1

            Case 2 'Test button clicked
                IO_Box_Module_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
                Dim Current_IO_Box_Test As New IO_Box_Test(IO_Box_IP, CInt(IO_Box_Port), IO_Box_PortName, IO_Box_Input_Delay.ToString, IO_Box_Module_Type, IO_Box_Input_Type)
                Current_IO_Box_Test.Show()

        End Select
    End Sub

    Private Sub IO_Box_Data_Transfer(IO_Box_DataTable As DataTable, Name As String, Input_Delay As Integer, Module_Type As Integer, _
                                     IP As String, Port As String, Input_Type As Integer, PortName As String) 'Temporary storage of input configuration

        Dim IO_Box_Row() As DataRow ' Used to search for rows
        Dim Header_Displayed As Boolean
        Dim Row_Found As Boolean 'One matching record exists
        Dim No_Items As Boolean 'No matching record exists

        ' This is the caller's table, not a copy, so rows updated or added here change the table
        ' that was passed in.
        Dim IO_Box_Data As DataTable = IO_Box_DataTable

        Header_Displayed = Name.Contains("_Head")

        ' A header name maps to its undefined row. For example, "Box_Head" becomes "Box_Undefined"
        ' before the lookup.
        If Header_Displayed Then
            Name = Name.Replace("_Head", "_Undefined")
        End If

        ' With exactly one row of that name the row is updated in place, with none a row is added,
        ' and with two or more nothing is written.
        IO_Box_Row = IO_Box_Data.Select("Name = '" & Name.Replace("'", "''") & "'")
        Row_Found = IO_Box_Row.Length = 1

        If Row_Found Then
            ' Column 0 holds the name. Columns 1 to 6 take the values in the order
            ' Display_IO_Box_Data reads them back.
            IO_Box_Row(0)(1) = Input_Delay
            IO_Box_Row(0)(2) = Module_Type
            IO_Box_Row(0)(3) = IP
            IO_Box_Row(0)(4) = Port
            IO_Box_Row(0)(5) = Input_Type
            IO_Box_Row(0)(6) = PortName
        Else
            No_Items = IO_Box_Row.Length = 0

            ' Rows.Add takes values in column order, with the name first.
            If No_Items Then
                'Creates the record
                IO_Box_DataTable.Rows.Add(Name, Input_Delay, Module_Type, IP, Port, Input_Type, PortName)
            End If
        End If

    End Sub

    'Protocol Modules
    Private Sub Display_Protocol_Module_Data(table As DataTable, Name As String)
        ' Holds the name, the type, the comma-separated communication string and the properties,
        ' at indexes 0 to 3.
        Dim Protocol_Module_Parameter As String()
        Dim Access_OK As Boolean 'Checks if data exists

        Protocol_Module_Parameter = Read_Device_Data_From_DT(table, Name) ' Reads data from SQL to memory

        ' As in Display_IO_Box_Data, the marker as first element means no data, and all fields and
        ' editors stay unchanged.
        Access_OK = Protocol_Module_Parameter(0) <> Master_Device_Name & "_Undefined"

        If Access_OK Then
            Protocol_Module_Type = Protocol_Module_Parameter(1)
            Protocol_Module_Communication_Parameter = Protocol_Module_Parameter(2)
            ' The properties value is stored in the field here but is not shown in any editor by
            ' this method.
            Protocol_Module_Properties = Protocol_Module_Parameter(3)

            Protocol_Module_Type_ComboBoxEdit.Text = Protocol_Module_Type

            Select Case Protocol_Module_Type
                ' A type equal to the marker gets the same defaults as a malformed communication
                ' string: baud rate 9600, port name and parity set to the marker, and the rest
                ' empty.
                Case Master_Device_Name & "_Undefined"
                    'Does not have a valid type -  set to default
                    Protocol_Module_IP = "" ' TCP/IP/Socket
                    Protocol_Module_Port = "" ' TCP/IP/Socket
                    Protocol_Module_PortName = Master_Device_Name & "_Undefined" ' Serial/RS232
                    Protocol_Module_BaudRate = "9600" ' Serial/RS232
                    Protocol_Module_Parity = Master_Device_Name & "_Undefined" ' Serial/RS232
                    Protocol_Module_DataBits = "" ' Serial/RS232
                    Protocol_Module_StopBits = "" ' Serial/RS232

                Case Else
                    ' The string must split into exactly 7 parts: IP, port, port name, baud rate,
                    ' parity, data bits and stop bits. For example, ",,COM3,19200,Even,8,1" gives
                    ' an empty IP and port and fills the serial values. An empty string splits
                    ' into 1 part and falls through to the defaults.
                    Dim Parameter_Parts As String() = Protocol_Module_Communication_Parameter.Split(","c)
                    Dim Part_Count As Integer = Parameter_Parts.Length

                    Select Case Part_Count
                        Case 7
                            Protocol_Module_IP = Parameter_Parts(0)
                            Protocol_Module_Port = Parameter_Parts(1)
                            Protocol_Module_PortName = Parameter_Parts(2)
                            Protocol_Module_BaudRate = Parameter_Parts(3)
                            Protocol_Module_Parity = Parameter_Parts(4)
                            Protocol_Module_DataBits = Parameter_Parts(5)
                            Protocol_Module_StopBits = Parameter_Parts(6)

                        Case Else
                            'Incomplete parameters - set to default
                            Protocol_Module_IP = "" ' TCP/IP/Socket
                            Protocol_Module_Port = "" ' TCP/IP/Socket
                            Protocol_Module_PortName = Master_Device_Name & "_Undefined" ' Serial/RS232
                            Protocol_Module_BaudRate = "9600" ' Serial/RS232
                            Protocol_Module_Parity = Master_Device_Name & "_Undefined" ' Serial/RS232
                            Protocol_Module_DataBits = "" ' Serial/RS232
                            Protocol_Module_StopBits = "" ' Serial/RS232
                    End Select
            End Select

            Protocol_Module_IP_TextEdit.Text = Protocol_Module_IP
            ' The spin editor is updated only when a port is present, so an empty port leaves its
            ' previous value in place. A non-numeric port makes CInt throw.
            If Protocol_Module_Port <> "" Then Protocol_Module_Port_SpinEdit.Value = CInt(Protocol_Module_Port)
            Protocol_Module_PortName_TextEdit.Text = Protocol_Module_PortName
            Protocol_Module_BaudRate_ComboBoxEdit.Text = Protocol_Module_BaudRate
            Protocol_Module_Parity_ComboBoxEdit.Text = Protocol_Module_Parity
            Protocol_Module_DataBits_ComboBoxEdit.Text = Protocol_Module_DataBits
            Protocol_Module_StopBits_ComboBoxEdit.Text = Protocol_Module_StopBits

        End If

    End Sub

#End Region


End Class
