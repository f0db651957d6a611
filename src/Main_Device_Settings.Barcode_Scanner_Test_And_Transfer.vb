' Collects barcode scanner connection settings from the form's editors into shared fields and
' opens a Barcode_Sanner_Test dialog with them. It also moves device settings between a DataTable
' and the card reader editors. The Leave handlers copy each editor's value into a field only when
' focus leaves that editor, and the test paths read those fields rather than the editors. The test
' button and the mode combo's second button build the same property arrays.
' Barcode_Scanner_Data_Transfer adds or updates one row per device name, and
' Display_Card_Reader_Data reads a row back into fields and editors. Serial_Input_Temp is shared:
' the barcode custom read-line editor and the card reader loader both write it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Utils

Partial Public Class Main_Device_Settings
    Inherits XtraForm

    ''' <summary>
    ''' Stores the custom line ending in slot 1 of Serial_Input_Temp; the test paths later join it
    ''' with slot 0, which in this file only the card reader loader writes.
    ''' </summary>
    Private Sub Barcode_Scanner_Custom_ReadLine_TextEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_Custom_ReadLine_TextEdit.Leave
        Dim Editor As TextEdit = CType(sender, TextEdit)
        Serial_Input_Temp(1) = Editor.Text
    End Sub

    Private Sub Barcode_Scanner_ReadLine_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Barcode_Scanner_ReadLine_ComboBoxEdit.TextChanged
        Dim Editor As ComboBoxEdit = CType(sender, ComboBoxEdit)
        ' Visibility follows SelectedIndex, not the text, so the custom line editor shows only for
        ' index 4 and is hidden for every other index, including -1 when nothing is selected.
        Dim Readline_Check As Boolean = Editor.SelectedIndex = 4
        Select Case Readline_Check
            Case True
                Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
            Case False
                Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
        End Select
    End Sub

    Private Sub Barcode_Scanner_IP_TextEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_IP_TextEdit.Leave
        Dim Editor As TextEdit = CType(sender, TextEdit)
        ' The IP is kept exactly as typed; no format check happens here.
        Barcode_Scanner_IP = Editor.Text
    End Sub

    Private Sub Barcode_Scanner_Port_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_Port_SpinEdit.Leave
        Dim Editor As SpinEdit = CType(sender, SpinEdit)
        ' The spin value is stored as text because the test dialog and the data table carry every
        ' setting as a string.
        Barcode_Scanner_Port = Editor.Value.ToString
    End Sub

    Private Sub Barcode_Scanner_Read_Start_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_Read_Start_SpinEdit.Leave
        Dim Editor As SpinEdit = CType(sender, SpinEdit)
        ' Slots 0 and 1 of Barcode_Scanner_Properties_Array hold read start and read length, which
        ' the test paths join into Barcode_Scanner_Properties.
        Barcode_Scanner_Properties_Array(0) = Editor.Value.ToString
    End Sub

    Private Sub Barcode_Scanner_Read_Length_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_Read_Length_SpinEdit.Leave
        Dim Editor As SpinEdit = CType(sender, SpinEdit)
        Barcode_Scanner_Properties_Array(1) = Editor.Value.ToString
    End Sub

    Private Sub Barcode_Scanner_Test_SimpleButton_Click(sender As Object, e As EventArgs) Handles Barcode_Scanner_Test_SimpleButton.Click
        ' Barcode_Scanner_Type picks the path: 0 opens nothing, 1 passes six empty strings with no
        ' serial or network settings, and any other value passes the eight serial and network
        ' settings.
        Dim Temp_Barcode_Reader_Mode As Integer = Barcode_Scanner_Type
        If Temp_Barcode_Reader_Mode = 0 Then
            Exit Sub
        End If
        If Temp_Barcode_Reader_Mode = 1 Then
            Dim Temp_Properties(5) As String
            For i As Integer = 0 To 5
                Temp_Properties(i) = ""
            Next
            ' Start and length are joined by the single character ChrW builds from the constant
            ' expression, so start "3" and length "10" become "3", that separator, then "10".
            Barcode_Scanner_Properties = Barcode_Scanner_Properties_Array(0) & ChrW(((100 + 5 + 1) * 101) + 1) & Barcode_Scanner_Properties_Array(1)
            Dim Test_As_Barcode_Reader As New Barcode_Sanner_Test(Device_Name, Temp_Properties, Barcode_Scanner_Type, Barcode_Scanner_Properties)
            Test_As_Barcode_Reader.ShowDialog()
        Else
            ' Slot order matters to the dialog: 0 to 4 hold port name, baud rate, parity, data
            ' bits and stop bits, 5 the read line, and 6 and 7 the IP and port.
            Dim Temp_Properties(7) As String
            Temp_Properties(0) = Barcode_Scanner_PortName
            Temp_Properties(1) = Barcode_Scanner_BaudRate
            Temp_Properties(2) = Barcode_Scanner_Parity
            Temp_Properties(3) = Barcode_Scanner_DataBits
            Temp_Properties(4) = Barcode_Scanner_StopBits
            ' The read line joins both Serial_Input_Temp slots with the same separator and is also
            ' stored in Barcode_Scanner_ReadLine, so that field holds what was tested.
            Barcode_Scanner_ReadLine = Serial_Input_Temp(0) & ChrW(((100 + 5 + 1) * 101) + 1) & Serial_Input_Temp(1)
            Temp_Properties(5) = Barcode_Scanner_ReadLine
            Temp_Properties(6) = Barcode_Scanner_IP
            Temp_Properties(7) = Barcode_Scanner_Port
            Barcode_Scanner_Properties = Barcode_Scanner_Properties_Array(0) & ChrW(((100 + 5 + 1) * 101) + 1) & Barcode_Scanner_Properties_Array(1)
            Dim Test As New Barcode_Sanner_Test(Device_Name, Temp_Properties, Barcode_Scanner_Type, Barcode_Scanner_Properties)
            Test.ShowDialog()
        End If
    End Sub

    Private Sub Barcode_Scanner_Mode_ComboBoxEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Barcode_Scanner_Mode_ComboBoxEdit.ButtonClick
        ' Tag 1 does nothing, and so does any tag other than 2.
        Dim Button_Tag As Integer = CInt(e.Button.Tag)

        If Button_Tag = 1 Then
            Exit Sub
        End If
        If Button_Tag = 2 Then
            ' Tag 2 commits the combo's SelectedIndex as Barcode_Scanner_Type before running the
            ' same steps as the test button, so the test uses the newly chosen mode.
            Barcode_Scanner_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
            Dim Temp_Barcode_Reader_Mode As Integer = Barcode_Scanner_Type
            If Temp_Barcode_Reader_Mode = 0 Then
                Exit Sub
            End If
            If Temp_Barcode_Reader_Mode = 1 Then
                Dim Temp_Properties(5) As String
                For i As Integer = 0 To 5
                    Temp_Properties(i) = ""
                Next
                Barcode_Scanner_Properties = Barcode_Scanner_Properties_Array(0) & ChrW(((100 + 5 + 1) * 101) + 1) & Barcode_Scanner_Properties_Array(1)
                Dim Test_As_Barcode_Reader As New Barcode_Sanner_Test(Device_Name, Temp_Properties, Barcode_Scanner_Type, Barcode_Scanner_Properties)
                Test_As_Barcode_Reader.ShowDialog()
            Else
                Dim Temp_Properties(7) As String
                Temp_Properties(0) = Barcode_Scanner_PortName
                Temp_Properties(1) = Barcode_Scanner_BaudRate
                Temp_Properties(2) = Barcode_Scanner_Parity
                Temp_Properties(3) = Barcode_Scanner_DataBits
                Temp_Properties(4) = Barcode_Scanner_StopBits
                Barcode_Scanner_ReadLine = Serial_Input_Temp(0) & ChrW(((100 + 5 + 1) * 101) + 1) & Serial_Input_Temp(1)
                Temp_Properties(5) = Barcode_Scanner_ReadLine
                Temp_Properties(6) = Barcode_Scanner_IP
                Temp_Properties(7) = Barcode_Scanner_Port
                Barcode_Scanner_Properties = Barcode_Scanner_Properties_Array(0) & ChrW(((100 + 5 + 1) * 101) + 1) & Barcode_Scanner_Properties_Array(1)
                Dim Test As New Barcode_Sanner_Test(Device_Name, Temp_Properties, Barcode_Scanner_Type, Barcode_Scanner_Properties)
                Test.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds or updates a device row keyed on the column Name_Column returns. Columns 1 to 10 are
    ''' written by position, so the table must hold the name first and these ten settings in this
    ''' order.
    ''' </summary>
    Private Sub Barcode_Scanner_Data_Transfer(Barcode_Scanner_DataTable As DataTable, Name As String, Type As Integer,
                                              Port As String, BaudRate As String, Parity As String,
                                              DataBits As String, StopBits As String, NewLine As String,
                                              Ethernet_IP As String, Ethernet_Port As String, Properties As String)
        Dim TempDT As DataTable = Barcode_Scanner_DataTable
        Dim DR As DataRow() = Nothing

        ' Apostrophes are doubled so the name can sit inside the quoted filter below. A new row is
        ' stored under the name as given.
        Dim Filter_Name As String = Name
        If Name.Contains("'") Then
            Filter_Name = Name.Replace("'", "''")
        End If

        DR = TempDT.Select(Name_Column(TempDT) & " = '" & Filter_Name & "'")
        ' One match is updated in place and no match appends a row. With two or more matches
        ' neither branch runs, so the table is left unchanged.
        If DR.Length = 1 Then
            DR(0).Item(1) = Type
            DR(0).Item(2) = Port
            DR(0).Item(3) = BaudRate
            DR(0).Item(4) = Parity
            DR(0).Item(5) = DataBits
            DR(0).Item(6) = StopBits
            DR(0).Item(7) = NewLine
            DR(0).Item(8) = Ethernet_IP
            DR(0).Item(9) = Ethernet_Port
            DR(0).Item(10) = Properties
        ElseIf DR.Length = 0 Then
            ' The array order must match the column order, the same as the Item indices in the
            ' update branch.
            Barcode_Scanner_DataTable.Rows.Add(New Object() {Name, Type, Port, BaudRate, Parity, DataBits, StopBits, NewLine, Ethernet_IP, Ethernet_Port, Properties})
        End If
    End Sub

    ''' <summary>
    ''' Loads a device row by name into the card reader fields and editors. Only type 2 fills the
    ''' connection settings; other types only set the mode combo.
    ''' </summary>
    Private Sub Display_Card_Reader_Data(table As DataTable, Name As String)
        Dim RowData As String() = Read_Device_Data_From_DT(table, Name)
        ' An empty first element is taken as no matching row, and every field and editor is left
        ' as it was.
        Dim Data_Check As Boolean = RowData(0) <> ""
        If Data_Check Then
            Card_Reader_Type = CInt(RowData(1))
            Card_Reader_Mode_ComboBoxEdit.SelectedIndex = Card_Reader_Type
            Dim Reader_Type As Integer = Card_Reader_Type
            If Reader_Type = 2 Then
                Card_Reader_PortName = RowData(2)
                Card_Reader_BaudRate = RowData(3)
                Card_Reader_Parity = RowData(4)
                Card_Reader_DataBits = RowData(5)
                Card_Reader_StopBits = RowData(6)
                Card_Reader_ReadLine = RowData(7)
                Card_Reader_IP = RowData(8)
                Card_Reader_Port = RowData(9)
                Card_Reader_Properties = RowData(10)
                Card_Reader_PortName_ComboBoxEdit.Text = Card_Reader_PortName
                Card_Reader_BaudRate_ComboBoxEdit.Text = Card_Reader_BaudRate
                Card_Reader_Parity_ComboBoxEdit.Text = Card_Reader_Parity
                Card_Reader_DataBits_SpinEdit.Text = Card_Reader_DataBits
                Card_Reader_StopBits_ComboBoxEdit.Text = Card_Reader_StopBits
                Card_Reader_IP_TextEdit.Text = Card_Reader_IP
                ' CInt converts the stored port text and throws if it is not numeric, for example
                ' when it is empty.
                Card_Reader_Port_SpinEdit.Value = CInt(Card_Reader_Port)
                ' The stored read line is split on commas. Exactly two parts mean a preset index
                ' and a custom text: "4,END" selects index 4, puts "END" in the custom editor, and
                ' sets Serial_Input_Temp to "4" and "END".
                Dim ReadLine_Array As String() = RowData(7).Split(","c)
                Dim ReadLine_Array_Two As Boolean = ReadLine_Array.Length = 2
                If ReadLine_Array_Two Then
                    Card_Reader_ReadLine_ComboBoxEdit.SelectedIndex = CInt(ReadLine_Array(0))
                    Card_Reader_Custom_ReadLine_TextEdit.Text = ReadLine_Array(1)
                    ' The round trip through CInt normalises the index text, so a stored "04"
                    ' becomes "4".
                    Serial_Input_Temp(0) = CStr(CInt(ReadLine_Array(0)))
                    Serial_Input_Temp(1) = ReadLine_Array(1)
                Else
                    ' Any other part count resets the combo to index 0 and clears the custom
                    ' editor and both Serial_Input_Temp slots.
                    Card_Reader_ReadLine_ComboBoxEdit.SelectedIndex = 0
                    Card_Reader_Custom_ReadLine_TextEdit.Text = ""
                    Serial_Input_Temp(0) = ""
                    Serial_Input_Temp(1) = ""
                End If
            End If
        End If
    End Sub
End Class
