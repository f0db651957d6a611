' The card-reader section of the device settings form keeps form-level fields in step with its
' editors, and Card_Reader_Data_Transfer writes those settings into a DataTable. Each editor's
' Leave handler copies its current value into a field, and the two read-line editors fill the two
' slots of Serial_Input_Temp. The mode combo's text decides which connection editors the layout
' shows. The Test button and the mode combo's button at index 2 both pack the fields into one
' eleven-string array and open Card_Reader_Test modally.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Reader"
    ''' <summary>
    ''' Does nothing while Initial_Signal is False. "Custom" hides every connection item and the
    ''' read-line item, "Ethernet" shows only IP, port and read-line, and "Serial Port" shows the
    ''' serial items and read-line but hides IP and port. Any other text leaves the layout as it
    ''' was.
    ''' </summary>
    Private Sub Card_Reader_Mode_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Card_Reader_Mode_ComboBoxEdit.TextChanged
        If Initial_Signal Then
            Dim Mode As ComboBoxEdit
            Mode = CType(sender, ComboBoxEdit)
            Dim Value As String = Mode.Text
            Select Case Value
                Case "Custom"
                    Card_Reader_Port_Name_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_BaudRate_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_Parity_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_Port_Type_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_EmptySpaceItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_IP_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_Port_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    ' Button 1 is only disabled in Custom mode. It is a different button from
                    ' index 2, which the ButtonClick handler uses to open the test dialog.
                    Card_Reader_Mode_ComboBoxEdit.Properties.Buttons.Item(1).Enabled = False
                Case "Ethernet"
                    Card_Reader_Port_Name_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_BaudRate_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_Parity_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_Port_Type_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_EmptySpaceItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_IP_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_Port_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_Mode_ComboBoxEdit.Properties.Buttons.Item(1).Enabled = True
                Case "Serial Port"
                    Card_Reader_Port_Name_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_BaudRate_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_Parity_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_Port_Type_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_EmptySpaceItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_IP_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    Card_Reader_Port_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                    ' Read-line settings stay visible in both Ethernet and Serial Port modes, so
                    ' Serial_Input_Temp feeds both kinds of connection.
                    Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Card_Reader_Mode_ComboBoxEdit.Properties.Buttons.Item(1).Enabled = True

            End Select
        End If
    End Sub


    ''' <summary>
    ''' The stored type is the item position, not the text, so reordering the combo's items changes
    ''' the meaning of Card_Reader_Type. Like the other Leave handlers, it copies the value only
    ''' when focus leaves the editor.
    ''' </summary>
    Private Sub Card_Reader_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Card_Reader_Mode_ComboBoxEdit.Leave
        Dim Reader_Mode As ComboBoxEdit
        Reader_Mode = CType(sender, ComboBoxEdit)
        Card_Reader_Type = Reader_Mode.SelectedIndex
    End Sub

    ''' <summary>
    ''' Port name, baud rate, parity, data bits and stop bits are all kept as the editors' raw text,
    ''' with no parsing or range checks here.
    ''' </summary>
    Private Sub Card_Reader_PortName_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Card_Reader_PortName_ComboBoxEdit.Leave
        Dim Reader_PortName As ComboBoxEdit
        Reader_PortName = CType(sender, ComboBoxEdit)
        Card_Reader_PortName = Reader_PortName.Text
    End Sub

    Private Sub Card_Reader_BaudRate_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Card_Reader_BaudRate_ComboBoxEdit.Leave
        Dim Reader_BaudRate As ComboBoxEdit
        Reader_BaudRate = CType(sender, ComboBoxEdit)
        Card_Reader_BaudRate = Reader_BaudRate.Text
    End Sub

    Private Sub Card_Reader_Parity_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Card_Reader_Parity_ComboBoxEdit.Leave
        Dim Reader_Parity As ComboBoxEdit
        Reader_Parity = CType(sender, ComboBoxEdit)
        Card_Reader_Parity = Reader_Parity.Text
    End Sub

    Private Sub Card_Reader_DataBits_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Card_Reader_DataBits_ComboBoxEdit.Leave
        Dim Reader_DataBits As ComboBoxEdit
        Reader_DataBits = CType(sender, ComboBoxEdit)
        Card_Reader_DataBits = Reader_DataBits.Text
    End Sub

    Private Sub Card_Reader_StopBits_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Card_Reader_StopBits_ComboBoxEdit.Leave
        Dim Reader_StopBits As ComboBoxEdit
        Reader_StopBits = CType(sender, ComboBoxEdit)
        Card_Reader_StopBits = Reader_StopBits.Text
    End Sub

    ''' <summary>
    ''' Slot 0 holds the selected read-line option as an index string, for example "2". The Test
    ''' handlers later join it with slot 1 using vbCrLf.
    ''' </summary>
    Private Sub Card_Reader_ReadLine_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Card_Reader_ReadLine_ComboBoxEdit.Leave
        Dim Reader_ReadLine As ComboBoxEdit
        Reader_ReadLine = CType(sender, ComboBoxEdit)
        Dim Temp As Integer = Reader_ReadLine.SelectedIndex
        Serial_Input_Temp(0) = Temp.ToString
    End Sub

    ''' <summary>
    ''' The custom text is stored in slot 1 even when option 4 is not selected. It therefore still
    ''' appears after the CrLf in Card_Reader_ReadLine.
    ''' </summary>
    Private Sub Card_Reader_Custom_ReadLine_TextEdit_Leave(sender As Object, e As EventArgs) Handles Card_Reader_Custom_ReadLine_TextEdit.Leave
        Dim Reader_Custom_ReadLine As TextEdit
        Reader_Custom_ReadLine = CType(sender, TextEdit)
        Serial_Input_Temp(1) = Reader_Custom_ReadLine.Text
    End Sub

    ''' <summary>
    ''' Index 4 is the only choice that shows the custom read-line text box. For example, index 3
    ''' hides it and index 4 shows it.
    ''' </summary>
    Private Sub Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem_TextChanged(sender As Object, e As EventArgs) Handles Card_Reader_ReadLine_ComboBoxEdit.SelectedIndexChanged
        Dim Reader_ReadLine As ComboBoxEdit
        Dim Temp As Boolean
        Reader_ReadLine = CType(sender, ComboBoxEdit)
        Temp = Reader_ReadLine.SelectedIndex = 4
        If Temp Then
            Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
        Else
            Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' This repeats the index-4 visibility toggle on TextChanged, so the text box also follows
    ''' changes made through the editor's text as well as through selection.
    ''' </summary>
    Private Sub Card_Reader_ReadLine_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Card_Reader_ReadLine_ComboBoxEdit.TextChanged
        Dim Temp As Boolean
        Dim Read_Line As ComboBoxEdit = CType(sender, ComboBoxEdit)

        Temp = Read_Line.SelectedIndex = 4

        If Temp Then
            Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
        Else
            Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
        End If
    End Sub


    ''' <summary>
    ''' Dim (10) gives eleven slots, 0 through 10. Their order matches the Parameter array in the
    ''' mode-button handler and the column order Card_Reader_Data_Transfer writes.
    ''' </summary>
    Private Sub Card_Reader_Test_SimpleButton_Click(sender As Object, e As EventArgs) Handles Card_Reader_Test_SimpleButton.Click
        Dim Card_Reader_Parameter(10) As String
        Card_Reader_Parameter(0) = Device_Name
        Card_Reader_Parameter(1) = Card_Reader_Type.ToString
        Card_Reader_Parameter(2) = Card_Reader_PortName
        Card_Reader_Parameter(3) = Card_Reader_BaudRate
        Card_Reader_Parameter(4) = Card_Reader_Parity
        Card_Reader_Parameter(5) = Card_Reader_DataBits
        Card_Reader_Parameter(6) = Card_Reader_StopBits
        ' The read-line value is rebuilt from both slots each time. For example, slot 0 "1" and an
        ' empty slot 1 give "1" followed by CrLf.
        Card_Reader_ReadLine = Serial_Input_Temp(0) & vbCrLf & Serial_Input_Temp(1)
        Card_Reader_Parameter(7) = Card_Reader_ReadLine
        Card_Reader_Parameter(8) = Card_Reader_IP
        Card_Reader_Parameter(9) = Card_Reader_Port
        Card_Reader_Parameter(10) = Card_Reader_Properties
        Dim frm As New Card_Reader_Test(Card_Reader_Parameter)
        ' ShowDialog blocks this form until the test window closes.
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only the button at index 2 acts; clicks on other buttons are ignored.
    ''' </summary>
    Private Sub Card_Reader_Mode_ComboBoxEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Card_Reader_Mode_ComboBoxEdit.ButtonClick
        Dim Selection As Integer
        Selection = CInt(e.Button.Index)
        If Selection = 2 Then
            ' Unlike the Test button, this refreshes Card_Reader_Type from the current selection
            ' first, so the test does not depend on the combo having lost focus.
            Card_Reader_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
            Dim Parameter(10) As String
            Parameter(0) = Device_Name
            Parameter(1) = Card_Reader_Type.ToString
            Parameter(2) = Card_Reader_PortName
            Parameter(3) = Card_Reader_BaudRate
            Parameter(4) = Card_Reader_Parity
            Parameter(5) = Card_Reader_DataBits
            Parameter(6) = Card_Reader_StopBits
            Card_Reader_ReadLine = Serial_Input_Temp(0) & vbCrLf & Serial_Input_Temp(1)
            Parameter(7) = Card_Reader_ReadLine
            Parameter(8) = Card_Reader_IP
            Parameter(9) = Card_Reader_Port
            Parameter(10) = Card_Reader_Properties
            Dim frm As New Card_Reader_Test(Parameter)
            frm.ShowDialog()

        End If

    End Sub

#End Region


    ''' <summary>
    ''' Inserts or updates the row whose Name matches, writing the arguments into columns 0 through
    ''' 10 in the same order as the test parameter array.
    ''' </summary>
    Private Sub Card_Reader_Data_Transfer(ByVal Card_Reader_DataTable As DataTable, ByVal Name As String, ByVal Type As Integer,
                                          ByVal Port As String, ByVal BaudRate As String, ByVal Parity As String, ByVal DataBits As String,
                                          ByVal StopBits As String, ByVal NewLine As String, ByVal Ethernet_IP As String, ByVal Ethernet_Port As Integer, ByVal Properties As String)
        Dim Temp_Data() As DataRow
        With Card_Reader_DataTable

            Dim Stored_Name As String = Name
            ' DataTable.Select filters use single-quoted literals, so each quote is doubled before
            ' building the filter. For example, Door's becomes Door''s, giving Name like
            ' 'Door''s'. Stored_Name keeps the unescaped name for the new row.
            If Name.Contains("'") Then
                Name = Name.Replace("'", "''")
            End If

            Temp_Data = .Select("Name like '" & Name & "'")
            ' Exactly one match updates that row in place, and zero matches add a new row. With
            ' two or more matches, neither branch runs and the table is left unchanged.
            If Temp_Data.Length = 1 Then
                ' Columns are set by position, with column 0 (Name) left as it is. Changing the
                ' table's column order would put values in the wrong fields.
                Temp_Data(0).Item(1) = Type
                Temp_Data(0).Item(2) = Port
                Temp_Data(0).Item(3) = BaudRate
                Temp_Data(0).Item(4) = Parity
                Temp_Data(0).Item(5) = DataBits
                Temp_Data(0).Item(6) = StopBits
                Temp_Data(0).Item(7) = NewLine
                Temp_Data(0).Item(8) = Ethernet_IP
                Temp_Data(0).Item(9) = Ethernet_Port
                Temp_Data(0).Item(10) = Properties
            ElseIf Temp_Data.Length = 0 Then
                .Rows.Add(Stored_Name, Type, Port, BaudRate, Parity, DataBits, StopBits, NewLine, Ethernet_IP, Ethernet_Port, Properties)
            End If
        End With
    End Sub


End Class
