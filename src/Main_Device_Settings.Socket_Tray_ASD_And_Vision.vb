' Handles the socket tray, ASD and vision sections of the device settings form. Each section keeps
' a type index and a properties string in form fields, fills its editors from a device table row,
' updates the fields as the user edits, and passes them to test or settings dialogs. Display
' methods read a row through Read_Device_Data_From_DT, whose elements are used as flag, type and
' properties. TextChanged handlers act only once Initial_Signal is True, and Leave handlers copy
' editor values into the fields, so the fields hold the last editor the user left. The
' Data_Transfer methods update the row matching a name, or add one.
Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Socket_Tray_Type_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Socket_Tray_Type_ComboBoxEdit.ButtonClick
        Dim Button_Index As Integer
        ' The button Tag is converted implicitly to Integer. Tag 3 opens the test dialog and tag 2
        ' the settings dialog, so a button needs one of these tags to do anything.
        Button_Index = e.Button.Tag
        Select Case Button_Index
            Case 3
                ' The current selection is read first, so the test uses the type shown even if the
                ' combo has not lost focus yet.
                Socket_Tray_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
                Dim frm_Socket_Tray_Test As Socket_Tray_Test = New Socket_Tray_Test(Device_Name, Socket_Tray_Type, Socket_Tray_Properties, IO_Box_DataTable)
                frm_Socket_Tray_Test.ShowDialog()
            Case 2
                Dim frm_Socket_Tray_Settings As Socket_Tray_Settings = New Socket_Tray_Settings(Socket_Tray_Properties, IO_Box_DataTable)
                frm_Socket_Tray_Settings.ShowDialog()
                ' The properties string is read back from the settings form after it closes,
                ' whatever the dialog result, and it replaces the field.
                Socket_Tray_Properties = frm_Socket_Tray_Settings.Socket_Tray_Properties
            Case 1

        End Select
    End Sub

    Private Sub Socket_Tray_Test_SimpleButton_Click(sender As Object, e As EventArgs) Handles Socket_Tray_Test_SimpleButton.Click
        ' Unlike the tag 3 button, this uses Socket_Tray_Type as stored and does not read the
        ' combo's selection.
        Dim frm_Socket_Tray_Test As Socket_Tray_Test = New Socket_Tray_Test(Device_Name, Socket_Tray_Type, Socket_Tray_Properties, IO_Box_DataTable)
        frm_Socket_Tray_Test.ShowDialog()
    End Sub
    'updates Devices Table according to properties
    Private Sub Socket_Tray_Data_Transfer(Socket_Tray_DataTable As DataTable, Name As String, Type As Integer, Properties As String)
        'Add New Device if no Devices of this Type exists
        Dim This_Table As DataTable = Socket_Tray_DataTable
        Dim Extracted_Row() As DataRow

        ' Quotes are doubled so a name such as A'B stays inside the quoted literal of the Select
        ' filter below. Rows.Add stores the name as given.
        Dim Filter_Name As String = Name
        If Name.Contains("'") Then Filter_Name = Name.Replace("'", "''")

        ' The table must hold Name, Type and Properties in columns 0 to 2. The indexes 1 and 2
        ' below and the argument order of Rows.Add depend on this.
        Extracted_Row = This_Table.Select("Name = '" & Filter_Name & "'")
        ' Exactly one match is updated in place, and no match adds a row. If two or more rows
        ' share the name, the table is left unchanged.
        If Extracted_Row.Length = 1 Then
            Extracted_Row(0)(1) = Type
            Extracted_Row(0)(2) = Properties 'update properties
        ElseIf Extracted_Row.Length = 0 Then
            Socket_Tray_DataTable.Rows.Add(Name, Type, Properties)
        End If

    End Sub
    Private Sub Display_ASD_Data(ByVal table As DataTable, Name As String)
        Dim ASD_Data() As String = Read_Device_Data_From_DT(table, Name)
        ' When the first element is "None", nothing is displayed and the fields keep their current
        ' values.
        If ASD_Data(0) <> "None" Then
            ASD_Type = ASD_Data(1)
            ' Setting SelectedIndex can raise TextChanged. While Initial_Signal is True, that
            ' handler copies editor text into ASD_Properties. Assigning ASD_Properties after this
            ' line keeps the stored value.
            ASD_Type_ComboBoxEdit.SelectedIndex = ASD_Type
            ASD_Properties = ASD_Data(2)
            Select Case ASD_Type
                ' Types 0 to 3 keep the properties in the port name editor, and type 4 keeps them
                ' in the IP editor. For example, a stored type 4 fills the IP box, shows it and
                ' hides the port row. Any other type leaves the layout as it was.
                Case 0 To 3
                    ASD_PortName_ComboBoxEdit.Text = ASD_Properties
                    ASD_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    ASD_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Case 4
                    ASD_IP_TextEdit.Text = ASD_Properties
                    ASD_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    ASD_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End Select
        End If

    End Sub
    Private Sub ASD_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles ASD_Type_ComboBoxEdit.TextChanged
        ' Until Initial_Signal is True, changing the selection neither moves the layout nor
        ' touches ASD_Properties.
        If Initial_Signal = False Then Return
        Dim This_Type As DevExpress.XtraEditors.ComboBoxEdit
        This_Type = sender
        Dim type As Integer = This_Type.SelectedIndex
        Select Case type
            Case 0 To 3
                ASD_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                ASD_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' Switching the visible editor also switches the source of ASD_Properties. After
                ' moving from type 4 to type 1, the field holds the port text, not the IP text.
                ASD_Properties = ASD_PortName_ComboBoxEdit.Text
            Case 4
                ASD_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ASD_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                ASD_Properties = ASD_IP_TextEdit.Text
        End Select
    End Sub

    Private Sub ASD_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles ASD_Type_ComboBoxEdit.Leave
        Dim This_Control As DevExpress.XtraEditors.ComboBoxEdit
        This_Control = sender
        ' ASD_Type changes when the combo loses focus or its test button is pressed. TextChanged
        ' updates only the layout and properties.
        ASD_Type = This_Control.SelectedIndex
    End Sub
    Private Sub ASD_PortName_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles ASD_PortName_ComboBoxEdit.Leave
        Dim This As DevExpress.XtraEditors.ComboBoxEdit
        This = sender
        ' The port and IP editors both write ASD_Properties, so whichever one is left last sets
        ' it.
        ASD_Properties = This.Text
    End Sub
    Private Sub ASD_IP_TextEdit_Leave(sender As Object, e As EventArgs) Handles ASD_IP_TextEdit.Leave
        Dim This_TextEdit As DevExpress.XtraEditors.TextEdit
        This_TextEdit = sender
        ASD_Properties = This_TextEdit.Text
    End Sub
    Private Sub ASD_Type_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ASD_Type_ComboBoxEdit.ButtonClick
        Dim Button_Index As Integer
        Button_Index = e.Button.Tag
        Select Case Button_Index
            Case 1

            Case 2
                ' Here tag 2 is the test button. On the socket tray editor, tag 2 opens settings
                ' and tag 3 runs the test.
                ASD_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
                Dim frm_Socket_Tray_Test As ASD_Test = New ASD_Test(Device_Name, ASD_Type, ASD_Properties)
                frm_Socket_Tray_Test.ShowDialog()
        End Select
    End Sub
    Private Sub ASD_Test_SimpleButton_Click(sender As Object, e As EventArgs) Handles ASD_Test_SimpleButton.Click
        ' ASD_Type and ASD_Properties are passed as they stand after the last Leave or TextChanged
        ' update.
        Dim frm_Socket_Tray_Test As ASD_Test = New ASD_Test(Device_Name, ASD_Type, ASD_Properties)
        frm_Socket_Tray_Test.ShowDialog()
    End Sub
    'updates Devices Table according to properties
    Private Sub ASD_Data_Transfer(ASD_DataTable As DataTable, Name As String, Type As Integer, Properties As String)
        'Add New Device if no Devices of this Type exists
        Dim This_Table As DataTable = ASD_DataTable
        Dim Extracted_Row() As DataRow

        Dim Filter_Name As String = Name
        ' For a name Cam'1 the filter becomes Name = 'Cam''1', which matches the row stored as
        ' Cam'1.
        If Name.Contains("'") Then Filter_Name = Name.Replace("'", "''")

        Extracted_Row = This_Table.Select("Name = '" & Filter_Name & "'")
        ' This follows the same update-or-add rule as the socket tray table: one match is updated,
        ' none adds a row, several are left alone.
        If Extracted_Row.Length = 1 Then
            Extracted_Row(0)(1) = Type
            Extracted_Row(0)(2) = Properties 'update properties
        ElseIf Extracted_Row.Length = 0 Then
            ASD_DataTable.Rows.Add(Name, Type, Properties)
        End If

    End Sub
    Private Sub Display_Vision_Data(ByVal table As DataTable, Name As String)
        Dim Vision_Data() As String = Read_Device_Data_From_DT(table, Name)
        Dim valid As Boolean = Vision_Data(0) <> "None"
        ' When the first element is "None", the vision fields and editors are not changed.
        If valid Then
            Vision_Type = Vision_Data(1)
            ' Vision_Type_ComboBoxEdit_TextChanged changes no field, so the order of these
            ' assignments does not matter here as it does for ASD.
            Vision_Type_ComboBoxEdit.SelectedIndex = Vision_Type
            Vision_Properties = Vision_Data(2)
            ' Only type 0 shows the properties, in the IP editor. For other types,
            ' Vision_Properties is stored but not put into any editor.
            Select Case Vision_Type
                Case 0
                    Vision_IP_TextEdit.Text = Vision_Properties
                Case Else

            End Select
        End If
    End Sub
    Private Sub Vision_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Vision_Type_ComboBoxEdit.TextChanged
        If Initial_Signal = False Then Return
        Dim This_Type As DevExpress.XtraEditors.ComboBoxEdit
        This_Type = sender
        Dim type As Integer = This_Type.SelectedIndex
        Select Case type
            Case 0

        End Select
    End Sub

    Private Sub Vision_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Vision_Type_ComboBoxEdit.Leave
        Dim This As DevExpress.XtraEditors.ComboBoxEdit
        This = sender
        ' Vision_Type changes when the combo loses focus or its test button is pressed.
        Vision_Type = This.SelectedIndex
    End Sub
    Private Sub Vision_IP_TextEdit_Leave(sender As Object, e As EventArgs) Handles Vision_IP_TextEdit.Leave
        Dim This_TextEdit As DevExpress.XtraEditors.TextEdit
        This_TextEdit = sender
        ' The IP editor is the only editor in this section that writes Vision_Properties.
        Vision_Properties = This_TextEdit.Text
    End Sub
    Private Sub Vision_Type_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Vision_Type_ComboBoxEdit.ButtonClick
        Dim Button_Index As Integer
        Button_Index = e.Button.Tag
        Select Case Button_Index
            Case 1

            Case 2
                ' The selection is read before the dialog opens, so the test gets the type shown
                ' rather than the value from the last Leave.
                Vision_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
                Dim frm_Socket_Tray_Test As Vision_Test = New Vision_Test(Device_Name, Vision_Type, Vision_Properties)
                frm_Socket_Tray_Test.ShowDialog()
        End Select
    End Sub
    Private Sub Vision_Test_SimpleButton_Click(sender As Object, e As EventArgs) Handles Vision_Test_SimpleButton.Click
        ' Uses Vision_Type as stored, without reading the combo's current selection.
        Dim frm_Socket_Tray_Test As Vision_Test = New Vision_Test(Device_Name, Vision_Type, Vision_Properties)
        frm_Socket_Tray_Test.ShowDialog()
    End Sub
    'updates Devices Table according to properties
    Private Sub Vision_Data_Transfer(Vision_DataTable As DataTable, Name As String, Type As Integer, Properties As String)
        'Add New Device if no Devices of this Type exists
        Dim This_Table As DataTable = Vision_DataTable
        Dim Extracted_Row() As DataRow

        Dim Filter_Name As String = Name
        If Name.Contains("'") Then Filter_Name = Name.Replace("'", "''")

        ' The row layout and the update-or-add rule are the same as in the socket tray and ASD
        ' tables.
        Extracted_Row = This_Table.Select("Name = '" & Filter_Name & "'")
        If Extracted_Row.Length = 1 Then
            Extracted_Row(0)(1) = Type
            Extracted_Row(0)(2) = Properties 'update properties
        ElseIf Extracted_Row.Length = 0 Then
            Vision_DataTable.Rows.Add(Name, Type, Properties)
        End If

    End Sub


End Class
