' Turns the form's controls into one "#"-joined settings string when the form closes, and keeps
' each output's delay editor enabled only for the mode that uses it. On closing, IO_Type picks the
' layout written to IO_Settings_Properties: checkbox states for input mode 0, or dropdown indices
' and delay values for output mode 1. The user then confirms, and only OK calls DefaultStateSave
' and lets the form close. The six TextChanged handlers here share one rule: dropdown index 2
' enables the matching delay layout item, and indices 0, 1 and 3 disable it.
Imports DevExpress.XtraEditors

Partial Public Class DIO_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Input Value & Output Selection Form"

    Private Sub Pset05_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any IO_Type other than 0 or 1 matches no case, so IO_Settings_Properties keeps whatever
        ' value it had before closing.
        Dim IOtyp As Integer = IO_Type

        Select Case IOtyp
            Case 0
                ' Input mode writes 32 "#"-separated fields (as Display_Pset05_Settings_Data and the runtime split them) in blocks of eight: values 0-7,
                ' selections 0-7, values 8-15, then selections 8-15. Each field is the item's
                ' CheckState as an integer (Unchecked 0, Checked 1, Indeterminate 2), giving for
                ' example "1,0,0,1,...". Both lists must hold at least 16 items, or Items(n)
                ' throws.
                IO_Settings_Properties = CStr(CInt(Input_Value_CheckedListBoxControl.Items(0).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(1).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(2).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(3).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(4).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(5).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(6).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(7).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(0).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(1).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(2).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(3).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(4).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(5).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(6).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(7).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(8).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(9).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(10).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(11).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(12).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(13).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(14).CheckState)) & "#" &
                CStr(CInt(Input_Value_CheckedListBoxControl.Items(15).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(8).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(9).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(10).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(11).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(12).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(13).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(14).CheckState)) & "#" &
                CStr(CInt(Input_Select_CheckedListBoxControl.Items(15).CheckState))
            ' Output mode also writes 32 fields in four blocks of eight: the selected indices of
            ' outputs 1-8, their delays, the indices of outputs 9-16, then their delays, for
            ' example "2#0#...#1.5#...". A dropdown with nothing selected writes -1.
            Case 1
                IO_Settings_Properties = Output1_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output2_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output3_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output4_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output5_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output6_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output7_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output8_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output1_Delay_SpinEdit.Value.ToString & "#" &
                Output2_Delay_SpinEdit.Value.ToString & "#" &
                Output3_Delay_SpinEdit.Value.ToString & "#" &
                Output4_Delay_SpinEdit.Value.ToString & "#" &
                Output5_Delay_SpinEdit.Value.ToString & "#" &
                Output6_Delay_SpinEdit.Value.ToString & "#" &
                Output7_Delay_SpinEdit.Value.ToString & "#" &
                Output8_Delay_SpinEdit.Value.ToString & "#" &
                Output9_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output10_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output11_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output12_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output13_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output14_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output15_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output16_Select_ComboBoxEdit.SelectedIndex.ToString & "#" &
                Output9_Delay_SpinEdit.Value.ToString & "#" &
                Output10_Delay_SpinEdit.Value.ToString & "#" &
                Output11_Delay_SpinEdit.Value.ToString & "#" &
                Output12_Delay_SpinEdit.Value.ToString & "#" &
                Output13_Delay_SpinEdit.Value.ToString & "#" &
                Output14_Delay_SpinEdit.Value.ToString & "#" &
                Output15_Delay_SpinEdit.Value.ToString & "#" &
                Output16_Delay_SpinEdit.Value.ToString
        End Select

        ' The string is built before this question, so IO_Settings_Properties already holds the
        ' new fields even when the user picks Cancel. The message text and title are looked up by
        ' the resource keys question_saving and question_title.
        Dim res = DevExpress.XtraEditors.XtraMessageBox.Show(
            rm.GetString("question_saving"),
            rm.GetString("question_title"), MessageBoxButtons.OKCancel,
            MessageBoxIcon.Exclamation)

        ' OK saves through DefaultStateSave and lets the close go ahead. Any other answer cancels
        ' the close; the next close attempt rebuilds the string and asks again.
        If res = DialogResult.OK Then
            Call DefaultStateSave()
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever output 1's dropdown text changes, which includes a change of selection. The
    ''' delay item is shown disabled, but the SpinEdit keeps its value, and closing writes that
    ''' value either way.
    ''' </summary>
    Private Sub Output1_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output1_Select_ComboBoxEdit.TextChanged
        ' sender is the dropdown that raised the event; the assignment depends on implicit
        ' conversion from Object.
        Dim CB As ComboBoxEdit = sender
        Dim CBSelector As Integer = CB.SelectedIndex

        ' Only index 2 enables the delay. Indices 0, 1 and 3 disable it. Any other index, such as
        ' -1 after the text is cleared or a fifth item, matches no case and leaves the enabled
        ' state as it was.
        Select Case CBSelector
            Case 1, 0, 3
                Output1_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case 2
                Output1_Delay_SpinEdit_LayoutControlItem.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same rule as output 1, applied to output 2's delay item: index 2 enables it, 0, 1 and 3
    ''' disable it, and anything else leaves it unchanged.
    ''' </summary>
    Private Sub Output2_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output2_Select_ComboBoxEdit.TextChanged
        Dim CB As ComboBoxEdit = sender
        Dim CBSelector As Integer = CB.SelectedIndex

        Select Case CBSelector
            Case 0, 1, 3
                Output2_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case 2
                Output2_Delay_SpinEdit_LayoutControlItem.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same rule for output 3: only index 2 enables its delay item, and unlisted indices leave it
    ''' unchanged.
    ''' </summary>
    Private Sub Output3_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output3_Select_ComboBoxEdit.TextChanged
        Dim CB As ComboBoxEdit = sender
        Dim CBSelector As Integer = CB.SelectedIndex

        Select Case CBSelector
            Case 0, 1, 3
                Output3_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case 2
                Output3_Delay_SpinEdit_LayoutControlItem.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same rule for output 4. The cases are listed as 1, 0, 3, but because the cases are disjoint,
    ''' the order has no effect.
    ''' </summary>
    Private Sub Output4_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output4_Select_ComboBoxEdit.TextChanged
        Dim CB As ComboBoxEdit = sender
        Dim CBSelector As Integer = CB.SelectedIndex

        Select Case CBSelector
            Case 1, 0, 3
                Output4_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case 2
                Output4_Delay_SpinEdit_LayoutControlItem.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same rule for output 5, with the enabling case checked first. The cases don't overlap, so
    ''' this order gives the same result as in the handlers above.
    ''' </summary>
    Private Sub Output5_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output5_Select_ComboBoxEdit.TextChanged
        Dim CB As ComboBoxEdit = sender
        Dim CBSelector As Integer = CB.SelectedIndex

        Select Case CBSelector
            Case 2
                Output5_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3
                Output5_Delay_SpinEdit_LayoutControlItem.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Same rule for output 6: index 2 enables its delay item, 0, 1 and 3 disable it, and any other
    ''' index leaves it as it was.
    ''' </summary>
    Private Sub Output6_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output6_Select_ComboBoxEdit.TextChanged
        Dim CB As ComboBoxEdit = sender
        Dim CBSelector As Integer = CB.SelectedIndex

        Select Case CBSelector
            Case 2
                Output6_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3
                Output6_Delay_SpinEdit_LayoutControlItem.Enabled = False
        End Select
    End Sub
#End Region

End Class
