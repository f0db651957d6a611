' Copies a saved '#'-separated settings string for one Pset from IO_Settings_Properties into the
' form's controls, so that value must be set before Display_Pset05_Settings_Data runs. IO_Type
' picks how the fields are read: as check states for two checked lists of input channels (0), or
' as selection indexes and delay values for output channels (1). The first 16 fields always
' describe channels 1 to 8, and a 32-field string adds the same blocks again for channels 9 to 16.
Partial Public Class DIO_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only IO_Type 0 and 1 are handled; any other value splits the string and returns with every
    ''' control left as it was.
    ''' </summary>
    Private Sub Display_Pset05_Settings_Data(IO_Type As Integer)
        ' Fields are separated by '#'. If there are fewer than 16 fields, or a field CInt cannot
        ' convert, an exception is thrown partway through, and controls already set keep their new
        ' values.
        ' A new Pset has no settings yet (Nothing or ""): the form keeps its designer state.
        If String.IsNullOrEmpty(IO_Settings_Properties) Then Exit Sub
        ' Fields are not trimmed or checked, so a trailing '#' adds an empty last field: 16 values
        ' followed by '#' give 17 fields, and then neither the 16-field nor the 32-field branch
        ' below runs.
        Dim Value As String() = IO_Settings_Properties.Split("#")
        Dim Temp As Integer = IO_Type
        Dim count As Integer
        If Temp = 0 Then
            ' CInt gives an Integer that is stored as a CheckState (0 Unchecked, 1 Checked, 2
            ' Indeterminate). Fields 0-7 go to value items 0-7 and fields 8-15 to select items
            ' 0-7, so both lists need at least 16 items.
            Input_Value_CheckedListBoxControl.Items(0).CheckState = CInt(Value(0))
            Input_Value_CheckedListBoxControl.Items(1).CheckState = CInt(Value(1))
            Input_Value_CheckedListBoxControl.Items(2).CheckState = CInt(Value(2))
            Input_Value_CheckedListBoxControl.Items(3).CheckState = CInt(Value(3))
            Input_Value_CheckedListBoxControl.Items(4).CheckState = CInt(Value(4))
            Input_Value_CheckedListBoxControl.Items(5).CheckState = CInt(Value(5))
            Input_Value_CheckedListBoxControl.Items(6).CheckState = CInt(Value(6))
            Input_Value_CheckedListBoxControl.Items(7).CheckState = CInt(Value(7))
            Input_Select_CheckedListBoxControl.Items(0).CheckState = CInt(Value(8))
            Input_Select_CheckedListBoxControl.Items(1).CheckState = CInt(Value(9))
            Input_Select_CheckedListBoxControl.Items(2).CheckState = CInt(Value(10))
            Input_Select_CheckedListBoxControl.Items(3).CheckState = CInt(Value(11))
            Input_Select_CheckedListBoxControl.Items(4).CheckState = CInt(Value(12))
            Input_Select_CheckedListBoxControl.Items(5).CheckState = CInt(Value(13))
            Input_Select_CheckedListBoxControl.Items(6).CheckState = CInt(Value(14))
            Input_Select_CheckedListBoxControl.Items(7).CheckState = CInt(Value(15))
            ' The length is read only after fields 0-15 have been used, so this test runs only
            ' when at least 16 fields exist.
            count = Value.Length
            ' With exactly 16 fields, items 8-15 of both lists are cleared, so ticks left by an
            ' earlier 32-field load are removed. Any other count except 32, for example 20, leaves
            ' items 8-15 as they were.
            If count = 16 Then
                Input_Value_CheckedListBoxControl.Items(8).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(9).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(10).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(11).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(12).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(13).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(14).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(15).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(8).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(9).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(10).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(11).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(12).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(13).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(14).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(15).CheckState = CheckState.Unchecked
            ElseIf count = 32 Then
                ' The second half repeats the layout of the first, eight value states then eight
                ' select states. For example, field 20 goes to value item 12 and field 28 to
                ' select item 12.
                Input_Value_CheckedListBoxControl.Items(8).CheckState = CInt(Value(16))
                Input_Value_CheckedListBoxControl.Items(9).CheckState = CInt(Value(17))
                Input_Value_CheckedListBoxControl.Items(10).CheckState = CInt(Value(18))
                Input_Value_CheckedListBoxControl.Items(11).CheckState = CInt(Value(19))
                Input_Value_CheckedListBoxControl.Items(12).CheckState = CInt(Value(20))
                Input_Value_CheckedListBoxControl.Items(13).CheckState = CInt(Value(21))
                Input_Value_CheckedListBoxControl.Items(14).CheckState = CInt(Value(22))
                Input_Value_CheckedListBoxControl.Items(15).CheckState = CInt(Value(23))
                Input_Select_CheckedListBoxControl.Items(8).CheckState = CInt(Value(24))
                Input_Select_CheckedListBoxControl.Items(9).CheckState = CInt(Value(25))
                Input_Select_CheckedListBoxControl.Items(10).CheckState = CInt(Value(26))
                Input_Select_CheckedListBoxControl.Items(11).CheckState = CInt(Value(27))
                Input_Select_CheckedListBoxControl.Items(12).CheckState = CInt(Value(28))
                Input_Select_CheckedListBoxControl.Items(13).CheckState = CInt(Value(29))
                Input_Select_CheckedListBoxControl.Items(14).CheckState = CInt(Value(30))
                Input_Select_CheckedListBoxControl.Items(15).CheckState = CInt(Value(31))
            End If
        ElseIf Temp = 1 Then
            ' Fields 0-7 are combo indexes for outputs 1-8, in output order.
            Output1_Select_ComboBoxEdit.SelectedIndex = CInt(Value(0))
            Output2_Select_ComboBoxEdit.SelectedIndex = CInt(Value(1))
            Output3_Select_ComboBoxEdit.SelectedIndex = CInt(Value(2))
            Output4_Select_ComboBoxEdit.SelectedIndex = CInt(Value(3))
            Output5_Select_ComboBoxEdit.SelectedIndex = CInt(Value(4))
            Output6_Select_ComboBoxEdit.SelectedIndex = CInt(Value(5))
            Output7_Select_ComboBoxEdit.SelectedIndex = CInt(Value(6))
            Output8_Select_ComboBoxEdit.SelectedIndex = CInt(Value(7))

            ' Fields 8-15 are delays for outputs 1-8. The Integer from CInt is widened to the
            ' Decimal that SpinEdit.Value holds.
            Output1_Delay_SpinEdit.Value = CInt(Value(8))
            Output2_Delay_SpinEdit.Value = CInt(Value(9))
            Output3_Delay_SpinEdit.Value = CInt(Value(10))
            Output4_Delay_SpinEdit.Value = CInt(Value(11))
            Output5_Delay_SpinEdit.Value = CInt(Value(12))
            Output6_Delay_SpinEdit.Value = CInt(Value(13))
            Output7_Delay_SpinEdit.Value = CInt(Value(14))
            Output8_Delay_SpinEdit.Value = CInt(Value(15))
            count = Value.Length
            ' Unlike the input branch, a 16-field string does not reset outputs 9-16. Their combos
            ' and delays keep whatever the form already showed.
            If count = 32 Then
                ' Field 16+n sets the combo of output 9+n and field 24+n its delay. For example,
                ' field 19 goes to Output12_Select_ComboBoxEdit and field 27 to
                ' Output12_Delay_SpinEdit.
                Output9_Select_ComboBoxEdit.SelectedIndex = CInt(Value(16))
                Output10_Select_ComboBoxEdit.SelectedIndex = CInt(Value(17))
                Output11_Select_ComboBoxEdit.SelectedIndex = CInt(Value(18))
                Output12_Select_ComboBoxEdit.SelectedIndex = CInt(Value(19))
                Output13_Select_ComboBoxEdit.SelectedIndex = CInt(Value(20))
                Output14_Select_ComboBoxEdit.SelectedIndex = CInt(Value(21))
                Output15_Select_ComboBoxEdit.SelectedIndex = CInt(Value(22))
                Output16_Select_ComboBoxEdit.SelectedIndex = CInt(Value(23))

                Output9_Delay_SpinEdit.Value = CInt(Value(24))
                Output10_Delay_SpinEdit.Value = CInt(Value(25))
                Output11_Delay_SpinEdit.Value = CInt(Value(26))
                Output12_Delay_SpinEdit.Value = CInt(Value(27))
                Output13_Delay_SpinEdit.Value = CInt(Value(28))
                Output14_Delay_SpinEdit.Value = CInt(Value(29))
                Output15_Delay_SpinEdit.Value = CInt(Value(30))
                Output16_Delay_SpinEdit.Value = CInt(Value(31))
            End If
        End If
    End Sub

End Class
