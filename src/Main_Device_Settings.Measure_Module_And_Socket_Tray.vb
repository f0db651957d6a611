' Shows, edits and stores the settings of two devices, a measure module and a socket tray, each
' kept as a type index plus a properties string in form fields. The Display methods read a named
' row through Read_Device_Data_From_DT, copy its type and properties into the fields and set the
' type combo box, the port-name row and editor button 1 to match. While the user edits, the
' TextChanged handlers redo that layout once Initial_Signal is set, and the Leave handlers copy
' the chosen index and port text back into the fields. Measure_Module_Data_Transfer writes the
' values into a DataTable, updating one matching row or adding a new one.
Imports TELVIRIX_Logger
Imports System.Data.SQLite
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Utils
Imports Sygole.HFReader
Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Element 0 of the returned array is compared with the read-failed marker, element 1 holds the
    ''' type and element 2 the properties; on a failed read nothing on the form changes.
    ''' </summary>
    Private Sub Display_Measure_Module_Data(table As DataTable, Name As String)
        Dim data_array() As String = Read_Device_Data_From_DT(table, Name)
        Dim Read_Success As Boolean = data_array(0) <> String_Manager.String_Read_failed
        If Read_Success Then
            ' Items for the ComboBox
            Measure_Module_Type = data_array(1)
            ' The stored type text becomes the combo box index, so "1" selects the second entry;
            ' the Select Case below branches on the same value.
            Measure_Module_Type_ComboBoxEdit.SelectedIndex = Measure_Module_Type
            Measure_Module_Properties = data_array(2)
            ' Only types 0 and 1 are handled here; for any other stored type the port row, the
            ' test button and button 1 keep whatever state they already had.
            Select Case Measure_Module_Type
                Case 0
                    ' Type 0 hides the port row, the test button and editor button 1, yet the port
                    ' combo box still gets the stored properties selected.
                    Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Measure_Module_Test_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Measure_Module_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = False
                    Measure_Module_PortName_ComboBoxEdit.SelectedItem = Measure_Module_Properties
                Case 1
                    Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Measure_Module_Test_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Measure_Module_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = True
                    Measure_Module_PortName_ComboBoxEdit.SelectedItem = Measure_Module_Properties
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change of the type text, including changes made in code, but does its work
    ''' only while Initial_Signal is True. Types 1 to 3 all show the port row, test button and
    ''' button 1, and every case copies the current port text into Measure_Module_Properties.
    ''' </summary>
    Private Sub Measure_Module_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Measure_Module_Type_ComboBoxEdit.TextChanged
        If Initial_Signal Then
            Dim combo_box_edit As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
            Select Case combo_box_edit.SelectedIndex
                Case 0
                    Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Measure_Module_Properties = Measure_Module_PortName_ComboBoxEdit.Text
                    Measure_Module_Test_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Measure_Module_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = False
                Case 1
                    Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Measure_Module_Properties = Measure_Module_PortName_ComboBoxEdit.Text
                    Measure_Module_Test_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Measure_Module_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = True
                Case 2
                    Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Measure_Module_Properties = Measure_Module_PortName_ComboBoxEdit.Text
                    Measure_Module_Test_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Measure_Module_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = True
                Case 3
                    Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Measure_Module_Properties = Measure_Module_PortName_ComboBoxEdit.Text
                    Measure_Module_Test_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Measure_Module_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = True
            End Select
        End If

    End Sub

    ''' <summary>
    ''' The type field follows the combo box only when focus leaves it, so the field can lag behind
    ''' a selection the user has just made.
    ''' </summary>
    Private Sub Measure_Module_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Measure_Module_Type_ComboBoxEdit.Leave
        Dim combo_box_edit As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Measure_Module_Type = combo_box_edit.SelectedIndex
    End Sub

    ''' <summary>
    ''' Reading Text rather than SelectedItem means a typed port name is stored as well as one
    ''' picked from the list.
    ''' </summary>
    Private Sub Measure_Module_PortName_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Measure_Module_PortName_ComboBoxEdit.Leave
        Dim combo_box_edit As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Measure_Module_Properties = combo_box_edit.Text

    End Sub

    ''' <summary>
    ''' The test form gets the field values as of the last Leave or Display call and is shown
    ''' modally, so this form waits until it closes.
    ''' </summary>
    Private Sub Measure_Module_Test_SimpleButton_Click(sender As Object, e As EventArgs) Handles Measure_Module_Test_SimpleButton.Click
        ' Open measure module test form
        Dim device_test_form As Measure_Module_Test = New Measure_Module_Test(Measure_Module_Type, Measure_Module_Properties)
        device_test_form.ShowDialog()
    End Sub

    Private Sub Measure_Module_Type_ComboBoxEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Measure_Module_Type_ComboBoxEdit.ButtonClick
        ' Open measure module test form
        Select Case e.Button.Index
            Case 1

            ' Button index 2 re-reads the selected index into Measure_Module_Type first, so the
            ' test form gets the current selection even if Leave has not yet run.
            Case 2
                Measure_Module_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
                Dim device_test_form As Measure_Module_Test = New Measure_Module_Test(Measure_Module_Type, Measure_Module_Properties)
                device_test_form.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Writes one device's type and properties into the table, finding it by the column named in
    ''' String_Manager.Name.
    ''' </summary>
    Private Sub Measure_Module_Data_Transfer(Measure_Module_DataTable As DataTable, ByVal Name As String, Type As Integer, Properties As String)
        Dim Filter_Name As String = Name
        ' Single quotes are doubled for DataTable.Select filter syntax, so a name like A'B is
        ' matched with the filter value A''B; the unescaped Name is still what gets stored in a
        ' new row.
        If Name.Contains("'") Then
            Filter_Name = Name.Replace("'", "''")
        End If
        Dim rows() As DataRow = Measure_Module_DataTable.Select(String.Format("{0} = '{1}'", String_Manager.Name, Filter_Name))
        ' Check data existence
        Dim Data_Exist As Boolean = rows.Length = 1
        ' Exactly one match updates columns 1 and 2 in place; no match adds a row in name, type,
        ' properties column order; two or more matches leave the table unchanged.
        If Data_Exist Then
            ' Modify existing device in the table
            rows(0).Item(1) = Type
            rows(0).Item(2) = Properties
        Else
            Dim Data_Missing As Boolean = rows.Length = 0
            If Data_Missing Then
                ' Add device into the table
                Measure_Module_DataTable.Rows.Add(Name, Type, Properties)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same read and layout steps as for the measure module, but here button 1 is visible only for
    ''' type 0 and the port row is shown for types 1 to 3.
    ''' </summary>
    Private Sub Display_Socket_Tray_Data(table As DataTable, Name As String)
        Dim data_array() As String = Read_Device_Data_From_DT(table, Name)
        Dim Read_Success As Boolean = data_array(0) <> String_Manager.String_Read_failed
        If Read_Success Then
            ' Items for the ComboBox
            Socket_Tray_Type = data_array(1)
            Socket_Tray_Type_ComboBoxEdit.SelectedIndex = Socket_Tray_Type
            Socket_Tray_Properties = data_array(2)
            Select Case Socket_Tray_Type
                Case 0
                    ' Type 0 hides the port row without selecting a port, so
                    ' Socket_Tray_Properties keeps the stored value while the port combo box keeps
                    ' its previous item.
                    Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Socket_Tray_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = True
                Case 1
                    Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Socket_Tray_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = False
                    Socket_Tray_PortName_ComboBoxEdit.SelectedItem = Socket_Tray_Properties
                Case 2
                    Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Socket_Tray_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = False
                    Socket_Tray_PortName_ComboBoxEdit.SelectedItem = Socket_Tray_Properties
                Case 3
                    Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Socket_Tray_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = False
                    Socket_Tray_PortName_ComboBoxEdit.SelectedItem = Socket_Tray_Properties
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Gated by Initial_Signal like the measure module handler; choosing type 0 clears
    ''' Socket_Tray_Properties to an empty string, while types 1 to 3 take the current port text.
    ''' </summary>
    Private Sub Socket_Tray_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Socket_Tray_Type_ComboBoxEdit.TextChanged
        If Initial_Signal Then
            Dim combo_box_edit As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)

            Select Case combo_box_edit.SelectedIndex
                Case 0
                    Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Socket_Tray_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = True
                    Socket_Tray_Properties = ""
                Case 1
                    Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Socket_Tray_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = False
                    Socket_Tray_Properties = Socket_Tray_PortName_ComboBoxEdit.Text
                Case 2
                    Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Socket_Tray_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = False
                    Socket_Tray_Properties = Socket_Tray_PortName_ComboBoxEdit.Text
                Case 3
                    Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Socket_Tray_Type_ComboBoxEdit.Properties.Buttons.Item(1).Visible = False
                    Socket_Tray_Properties = Socket_Tray_PortName_ComboBoxEdit.Text
            End Select
        End If
    End Sub

    ''' <summary>
    ''' As for the measure module, the socket tray type and port fields change only when focus
    ''' leaves each combo box, not on every selection.
    ''' </summary>
    Private Sub Socket_Tray_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Socket_Tray_Type_ComboBoxEdit.Leave
        Dim combo_box_edit As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Socket_Tray_Type = combo_box_edit.SelectedIndex
    End Sub

    Private Sub Socket_Tray_PortName_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Socket_Tray_PortName_ComboBoxEdit.Leave
        Dim combo_box_edit As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Socket_Tray_Properties = combo_box_edit.Text
    End Sub

End Class
