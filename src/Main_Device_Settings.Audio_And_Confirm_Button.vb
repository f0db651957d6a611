' Loads, edits, tests and saves a device's audio settings, and checks the form before saving.
' Display_Audio_Data fills the type and port editors and the Audio_Type and Audio_Properties
' fields from a row looked up by name. The editors' Leave and button handlers keep those two
' fields current, and the test buttons pass them to an Audio_Test dialog. Audio_Data_Transfer
' writes a type and properties back into a DataTable row keyed by name. The confirm button checks
' the device quantity and, when shown, the IP address, then starts
' Store_Database_BackgroundWorker.
Imports System.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Utils

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Display_Audio_Data(ByVal table As DataTable, ByVal Name As String)
        Dim AUdio_Str() As String
        Dim Read_Status As Boolean
        Dim Device_Positoin As Integer
        AUdio_Str = Read_Device_Data_From_DT(table, Name)

        ' Element 0 carries the sentinel when nothing matched. Otherwise element 1 is the type
        ' index and element 2 is the properties string.
        Read_Status = AUdio_Str(0) <> "No_Record_Fund" 'If no record found from table, return message "no record found"
        If Read_Status Then
            Audio_Type = CInt(AUdio_Str(1))
            Audio_Type_ComboBoxEdit.SelectedIndex = Audio_Type
            Audio_Properties = AUdio_Str(2)
            Device_Positoin = Audio_Type
            ' The properties are shown as the port name only for type index 0. Other types leave
            ' the port editor unchanged.
            If Device_Positoin = 0 Then
                Audio_PortName_ComboBoxEdit.Text = Audio_Properties
            End If
        End If
    End Sub

    Private Sub Audio_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Audio_Type_ComboBoxEdit.TextChanged
        Dim Tmp_ComboBoxEdit As ComboBoxEdit
        Dim Selected_Index As Integer
        If Initial_Signal Then
            Tmp_ComboBoxEdit = sender
            Selected_Index = Tmp_ComboBoxEdit.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' The type and port fields update when their editors lose focus (the type also when the
    ''' combo's test buttons are pressed). The test dialog and saves read these fields.
    ''' </summary>
    Private Sub Audio_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Audio_Type_ComboBoxEdit.Leave
        Dim Tmp_ComboBoxEdit As ComboBoxEdit
        Tmp_ComboBoxEdit = sender
        Audio_Type = Tmp_ComboBoxEdit.SelectedIndex
    End Sub
    Private Sub Audio_PortName_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Audio_PortName_ComboBoxEdit.Leave
        Dim Tmp_ComboBoxEdit As ComboBoxEdit
        Tmp_ComboBoxEdit = sender
        Audio_Properties = Get_ComboBox_CheckBox_Str_Value(Tmp_ComboBoxEdit)
    End Sub

    Private Sub Audio_Type_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Audio_Type_ComboBoxEdit.ButtonClick
        Dim ButtonClick_Value As Integer
        Dim Audio_Test_Form As Audio_Test
        ' Each editor button carries a numeric Tag. Tags 1 and 2 both open the same test dialog,
        ' and other tags only refresh Audio_Type.
        ButtonClick_Value = CInt(CType(e.Button, EditorButton).Tag)
        ' Audio_Type is re-read here because it is otherwise updated only on Leave, so the dialog
        ' gets the current selection.
        Audio_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
        If ButtonClick_Value = 1 Then
            Audio_Test_SimpleButton_Click(sender, e)
        End If
        If ButtonClick_Value = 2 Then
            Audio_Test_Form = New Audio_Test(Device_Name, Audio_Type, Audio_Properties)
            Audio_Test_Form.ShowDialog()
        End If
    End Sub
    Private Sub Audio_Test_SimpleButton_Click(sender As Object, e As EventArgs) Handles Audio_Test_SimpleButton.Click
        Dim Audio_Test_Form As Audio_Test
        Audio_Test_Form = New Audio_Test(Device_Name, Audio_Type, Audio_Properties)
        Audio_Test_Form.ShowDialog()
    End Sub
    Private Sub Audio_Data_Transfer(ByVal Audio_DataTable As DataTable, ByVal Name As String, ByVal [Type] As Integer, ByVal Properties As String)
        Dim T_Table As DataTable
        Dim Data_Row() As DataRow
        Dim Blank_DT As Boolean
        Dim Update_Record As Boolean
        T_Table = Audio_DataTable
        ' Single quotes are doubled for the DataTable.Select filter, so "Bob's" becomes "Bob''s".
        If Name.Contains("'") Then
            Name = Name.Replace("'", "''")
        End If
        Data_Row = T_Table.Select(Name_Text & "='" & Name & "'")
        ' With exactly one match the type and properties columns are updated. With no match a row
        ' is added. With two or more matches nothing changes.
        Update_Record = Data_Row.Length = 1
        If Update_Record Then
            Data_Row(0)(1) = [Type]
            Data_Row(0)(2) = Properties
        Else
            Blank_DT = Data_Row.Length = 0
            If Blank_DT Then
                ' The escaping is undone so the stored name is the original. Rows.Add assumes the
                ' column order name, type, properties.
                Audio_DataTable.Rows.Add(Name.Replace("''", "'"), [Type], Properties)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared, so one icon is built on first use and reused by every warning box on every form
    ''' instance.
    ''' </summary>
    Private Shared Warning_Icon_Cache As System.Drawing.Icon
    Private Shared Function Warning_Icon() As System.Drawing.Icon
        If Warning_Icon_Cache Is Nothing Then
            Warning_Icon_Cache = System.Drawing.Icon.FromHandle(My.Resources.warning.GetHicon())
        End If
        Return Warning_Icon_Cache
    End Function
    Private Sub Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Confirm_SimpleButton.Click
        Dim M_Result As XtraMessageBoxArgs
        Dim Initial_Value As Integer
        Dim IP_Str() As String
        Dim IP_Index As Integer
        Dim IP_Value As Integer

        Initial_Value = Device_Type
        ' Only Tool devices are validated. Every other type saves at once.
        If Initial_Value <> TELVIRIX.Device_Type.Tool Then
            Try
                ' RunWorkerAsync throws if the worker is still busy. Swallowing it means a
                ' repeated click during a save does nothing.
                Store_Database_BackgroundWorker.RunWorkerAsync()
            Catch ex As Exception
            End Try
            Exit Sub
        End If

        ' Only quantities 1 to 8 pass. For example, 0 or 9 shows the warning and stops the save.
        If Device_Qty_SpinEdit.Value > 8 Or Device_Qty_SpinEdit.Value <= 0 Then
            M_Result = New DevExpress.XtraEditors.XtraMessageBoxArgs()
            M_Result.Caption = rm.GetString("DataLost")
            M_Result.Text = rm.GetString("SaveTable")
            M_Result.Buttons = {DialogResult.OK}
            M_Result.Icon = Warning_Icon()
            DevExpress.XtraEditors.XtraMessageBox.Show(M_Result)
            Exit Sub
        End If

        ' The IP address is checked only while its layout item is visible.
        If IP_Address_LayoutControlItem.Visibility = LayoutVisibility.Always Then
            Try
                IP_Str = Trim(Get_ComboBox_CheckBox_Str_Value(IP_Address_ComboBoxEdit)).Split("."c)
                If IP_Str.Length = 4 Then
                    For IP_Index = 0 To 3
                        IP_Value = CInt(IP_Str(IP_Index))
                        If Not (IP_Value >= 0 And IP_Value <= 255) Then
                            M_Result = New DevExpress.XtraEditors.XtraMessageBoxArgs()
                            M_Result.Caption = rm.GetString("DataLost")
                            M_Result.Text = rm.GetString("Invalid_IP")
                            M_Result.Buttons = {DialogResult.OK}
                            M_Result.Icon = Warning_Icon()
                            DevExpress.XtraEditors.XtraMessageBox.Show(M_Result)
                            Exit Sub
                        End If
                    Next
                Else
                    M_Result = New DevExpress.XtraEditors.XtraMessageBoxArgs()
                    M_Result.Caption = rm.GetString("DataLost")
                    M_Result.Text = rm.GetString("Invalid_IP")
                    M_Result.Buttons = {DialogResult.OK}
                    M_Result.Icon = Warning_Icon()
                    DevExpress.XtraEditors.XtraMessageBox.Show(M_Result)
                    Exit Sub
                End If
            Catch ex As Exception
                M_Result = New DevExpress.XtraEditors.XtraMessageBoxArgs()
                M_Result.Caption = rm.GetString("DataLost")
                M_Result.Text = rm.GetString("Invalid_IP")
                M_Result.Buttons = {DialogResult.OK}
                M_Result.Icon = Warning_Icon()
                DevExpress.XtraEditors.XtraMessageBox.Show(M_Result)
                Exit Sub
            End Try
        End If

        ' Reached only when both checks passed. As above, a busy worker is ignored.
        Try
            Store_Database_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
        End Try
    End Sub
End Class
