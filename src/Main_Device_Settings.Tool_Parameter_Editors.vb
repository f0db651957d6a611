' Each tool editor copies its control's value into the form's shared tool fields only when focus
' leaves the control, so an edit is not stored until the user moves away. Starting conditions are
' kept as a comma-separated code string. Create_Start_Conditions_Datatable expands that string
' into a numbered grid table, the add and delete buttons edit the table and keep its IDs
' contiguous, and closing the popup rebuilds the string from the row texts. Serial and network
' editors share slots 0 and 1 of Tool_Communication_Parameter, so whichever editor was left last
' wins. The Bluetooth button picks an address with a dialog chosen from the tool type's last
' character.
Imports InTheHand.Net.Sockets

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tool Parameters Code"
    Private Sub Tool_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tool_Type_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Tool_Type = ComboBoxEdit.Text
    End Sub

    Private Sub Tool_Serial_No_TextEdit_Leave(sender As Object, e As EventArgs) Handles Tool_Serial_No_TextEdit.Leave
        Dim TextEdit As DevExpress.XtraEditors.TextEdit = sender
        Tool_Serial = TextEdit.Text
    End Sub

    Private Sub Tool_ID_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Tool_ID_SpinEdit.Leave
        Dim SpinEdit As DevExpress.XtraEditors.SpinEdit = sender
        ' SpinEdit.Value is a Decimal and is converted implicitly to the type of Tool_ID on
        ' assignment.
        Tool_ID = SpinEdit.Value
    End Sub

    Private Sub Tool_Enable_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tool_Enable_Mode_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        ' The position of the selected item is stored, not its text, so reordering the combo items
        ' changes the stored value; with nothing selected the index is -1.
        Tool_Enable_Mode = ComboBoxEdit.SelectedIndex
    End Sub

    ''' <summary>
    ''' A new table replaces the previous one on every call and is rebound to the grid at the end,
    ''' so rows left over from an earlier tool cannot survive.
    ''' </summary>
    Private Sub Create_Start_Conditions_Datatable(Tool_Starting_Conditions As String)
        Tool_Starting_Conditions_DataTable = New DataTable
        Tool_Starting_Conditions_DataTable.Columns.Add("ID", GetType(Short))
        Tool_Starting_Conditions_DataTable.Columns.Add("Criteria", GetType(String))

        ' Split keeps empty entries, so each blank slot becomes a blank row and "" gives one blank
        ' row. Val reads a non-numeric entry (such as the placeholder a blank value is replaced
        ' with) as 0. Codes other than 1 and 2 add no row, so "1,,2" gives rows 1 Star_X, 2 blank,
        ' 3 Q_X, but "1,3" gives only one row.
        Dim Condition_Codes() As String = Tool_Starting_Conditions.Split(","c)
        Dim T_Add As Boolean

        For i = 0 To Condition_Codes.Length - 1
            ' Trim makes a whitespace-only slot count as blank, so it also yields a blank row.
            T_Add = Trim(Condition_Codes(i)) <> ""

            If T_Add Then
                Select Case Val(Condition_Codes(i))
                    Case 1
                        ' Rows.Count + 1 numbers the rows 1..n in the order they are added, and
                        ' the displayed text is the localized resource string rather than the
                        ' code.
                        Tool_Starting_Conditions_DataTable.Rows.Add(Tool_Starting_Conditions_DataTable.Rows.Count + 1, rm.GetString("Star_X"))
                    Case 2
                        Tool_Starting_Conditions_DataTable.Rows.Add(Tool_Starting_Conditions_DataTable.Rows.Count + 1, rm.GetString("Q_X"))
                End Select
            Else
                Tool_Starting_Conditions_DataTable.Rows.Add(Tool_Starting_Conditions_DataTable.Rows.Count + 1, "")
            End If
        Next

        Me.Tool_Starting_Conditions_Data_GridControl.DataSource = Tool_Starting_Conditions_DataTable
    End Sub

    Private Sub Tool_Starting_Conditions_Add_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tool_Starting_Conditions_Add_SimpleButton.Click
        Add_Tool_Starting_Conditions(Tool_Starting_Conditions_DataTable)
    End Sub

    Private Sub Tool_Starting_Conditions_Delete_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tool_Starting_Conditions_Delete_SimpleButton.Click
        Dim GridView As DevExpress.XtraGrid.Views.Grid.GridView = Tool_Starting_Conditions_Data_GridControl.MainView
        ' The ID is read from the focused grid row because the grid may be sorted differently from
        ' the table's row order.
        Dim ID As Integer = GridView.GetRowCellValue(GridView.FocusedRowHandle, "ID")
        ' At least one row is kept, so with a single row the delete is ignored.
        Dim check As Boolean = Tool_Starting_Conditions_DataTable.Rows.Count > 1

        If check Then
            Delete_Tool_Starting_Conditions(Tool_Starting_Conditions_DataTable, ID)
        End If
    End Sub

    Private Sub Add_Tool_Starting_Conditions(table As DataTable)
        ' The ID is passed as text and converted by the DataTable to the Short column type; Count
        ' + 1 is unique only because deletes renumber the remaining rows.
        table.Rows.Add((table.Rows.Count + 1).ToString, "")
    End Sub

    Private Sub Delete_Tool_Starting_Conditions(table As DataTable, ID As Integer)
        ' Select with a filter expression finds the row by ID, and a row is removed only when
        ' exactly one row matches.
        Dim row() As DataRow = table.Select("ID = " & ID.ToString)
        Dim check As Boolean = row.Length = 1

        If check = True Then
            table.Rows.Remove(row(0))
        End If

        ' Renumbering closes the gap left by the removal, for example IDs 1,2,3 with 2 deleted
        ' become 1,3 and then 1,2, which keeps Count + 1 in the add method free.
        Check_Tool_Starting_Conditions(Tool_Starting_Conditions_DataTable)
    End Sub

    Private Sub Check_Tool_Starting_Conditions(table As DataTable)
        ' Select with no filter returns every row, and the loop rewrites column 0 by position.
        Dim row() As DataRow = table.Select
        Dim check As Boolean = row.Length > 0

        If check = True Then
            For i = 0 To row.Length - 1
                row(i)(0) = (i + 1).ToString
            Next
        End If
    End Sub

    ''' <summary>
    ''' The popup's table is turned back into the code string. Rows whose text is blank or is
    ''' neither localized label are skipped, so blank slots do not survive a round trip: rows
    ''' Star_X, blank, Q_X give "1,2".
    ''' </summary>
    Private Sub Tool_Starting_Conditions_PopupControlContainer_CloseUp(sender As Object, e As EventArgs) Handles Tool_Starting_Conditions_PopupControlContainer.CloseUp
        Dim check As Boolean = Tool_Starting_Conditions_DataTable.Rows.Count > 0

        If check Then
            Tool_Starting_Conditions = ""

            For i = 0 To Tool_Starting_Conditions_DataTable.Rows.Count - 1
                Dim the_check As Boolean = Tool_Starting_Conditions_DataTable.Rows(i).ItemArray(1).ToString <> ""
                If the_check Then
                    Dim str As String = Tool_Starting_Conditions_DataTable.Rows(i).ItemArray(1).ToString
                    Dim check1 As Boolean = str = rm.GetString("Star_X")

                    If check1 Then
                        Tool_Starting_Conditions += "1,"
                    Else
                        Dim check2 As Boolean = str = rm.GetString("Q_X")

                        If check2 Then
                            Tool_Starting_Conditions += "2,"
                        End If
                    End If
                End If
            Next

            ' Each accepted row added a code plus a trailing comma. An empty result stays empty,
            ' which avoids calling Remove with index -1.
            Dim check3 As Boolean = Tool_Starting_Conditions = ""

            If check3 Then
                Tool_Starting_Conditions = ""
            Else
                ' Only the final trailing comma is removed, for example "1,2," becomes "1,2".
                Tool_Starting_Conditions = Tool_Starting_Conditions.Remove(Tool_Starting_Conditions.Length - 1, 1)
            End If
        Else
            Tool_Starting_Conditions = ""
        End If
    End Sub

    Private Sub Tool_PortName_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tool_PortName_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        ' Slot 0 also holds the IP address written by the IP editor.
        Tool_Communication_Parameter(0) = ComboBoxEdit.Text
    End Sub

    Private Sub Tool_BaudRate_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tool_BaudRate_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Tool_Communication_Parameter(1) = ComboBoxEdit.Text
    End Sub

    Private Sub Tool_Parity_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tool_Parity_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Tool_Communication_Parameter(2) = ComboBoxEdit.Text
    End Sub

    Private Sub Tool_DataBits_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tool_DataBits_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Tool_Communication_Parameter(3) = ComboBoxEdit.Text
    End Sub

    Private Sub Tool_StopBits_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tool_StopBits_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Tool_Communication_Parameter(4) = ComboBoxEdit.Text
    End Sub

    Private Sub Tool_IP_TextEdit_Leave(sender As Object, e As EventArgs) Handles Tool_IP_TextEdit.Leave
        Dim TextEdit As DevExpress.XtraEditors.TextEdit = sender
        Tool_Communication_Parameter(0) = TextEdit.Text
    End Sub

    Private Sub Tool_Port_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Tool_Port_SpinEdit.Leave
        Dim SpinEdit As DevExpress.XtraEditors.SpinEdit = sender
        ' The port is stored as text because every slot of the array holds the parameter as a
        ' string.
        Tool_Communication_Parameter(1) = SpinEdit.Value.ToString
    End Sub

    Private Sub Tool_Bluetooth_Address_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Tool_Bluetooth_Address_ButtonEdit.ButtonClick
        ' Only a tool type text ending in "2" or "1" opens a picker; any other ending does
        ' nothing.
        Select Case Strings.Right(Tool_Type_ComboBoxEdit.Text, 1)
            Case "2"
                Dim text As String = Tool_Communication_Parameter(0)
                ' The current slot 0 value is handed to BLE_Settings, and after ShowDialog its
                ' MAC_Address is copied back whatever the dialog result.
                Dim BleSettingsForm As New BLE_Settings(text)
                BleSettingsForm.ShowDialog()
                Tool_Bluetooth_Address_ButtonEdit.Text = BleSettingsForm.MAC_Address
                Tool_Communication_Parameter(0) = BleSettingsForm.MAC_Address
            Case "1"
                ' All three flags are set, so authenticated, remembered and unknown devices are
                ' all listed.
                Dim BluetoothPickForm As InTheHand.Windows.Forms.SelectBluetoothDeviceDialog = New InTheHand.Windows.Forms.SelectBluetoothDeviceDialog With {.ShowAuthenticated = True, .ShowRemembered = True, .ShowUnknown = True}
                If BluetoothPickForm.ShowDialog() = DialogResult.OK Then
                    Dim value As String = BluetoothPickForm.SelectedDevice.DeviceAddress.ToString()
                    Tool_Bluetooth_Address_ButtonEdit.Text = value
                    Tool_Communication_Parameter(0) = value
                    ' The device name becomes the serial number. The text box is set directly
                    ' because its Leave handler fires only on user focus changes.
                    Tool_Serial = BluetoothPickForm.SelectedDevice.DeviceName.ToString()
                    Tool_Serial_No_TextEdit.Text = Tool_Serial
                End If
        End Select
    End Sub

    Private Sub Tool_Tightening_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tool_Tightening_Mode_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        ' As with the enable mode, the item index is stored, not the text.
        Tool_Tightening_Mode = ComboBoxEdit.SelectedIndex
    End Sub

    Private Sub Tool_Torque_Curve_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tool_Torque_Curve_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        ' The stored curve mode is the selected item index, -1 when nothing is selected.
        Tool_Torque_Curve_Mode = ComboBoxEdit.SelectedIndex
    End Sub
#End Region

End Class
