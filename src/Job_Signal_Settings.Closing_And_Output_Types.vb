' Settings are serialized from the form's editors into shared string properties when the form
' closes, and some output layout items are shown or hidden as their type selectors change. The
' closing handler builds the input-position part from the action index and the check states of two
' sixteen-item lists plus a memo text. It builds the output part from three type, bits and delay
' triples, then joins both parts. The three SelectedIndexChanged handlers share one rule: selected
' index 2 shows the matching bits item, and any other index hides it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Job_Signal_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs on every close attempt, so the strings are rebuilt each time. They are assigned before
    ''' the confirmation prompt, which means they keep the last captured values even when the user
    ''' cancels and the form stays open.
    ''' </summary>
    Private Sub Job_Inpos_Selection_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        Dim User_Comfirmed As Boolean

        'Job_Signal Save
        With Me
            ' An empty selection gives SelectedIndex -1, so the action is stored as -1 and written
            ' as "-1" at the start of the string.
            Job_Inpos_Lose_Action = Job_Inpos_Selection_Action_ComboBoxEdit.SelectedIndex

            ' Each CheckState is cast to its integer value (Unchecked 0, Checked 1, Indeterminate
            ' 2), giving one digit per item. Both lists must hold at least sixteen items, or
            ' indexing items 0 to 15 throws. The value list's digits come before the select list's
            ' digits, and the free message text is appended last.
            Job_Inpos_Selection_Properties = (Job_Inpos_Lose_Action).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(0).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(1).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(2).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(3).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(4).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(5).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(6).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(7).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(8).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(9).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(10).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(11).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(12).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(13).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(14).CheckState).ToString + "" +
            CInt(Input_Value_CheckedListBoxControl.Items(15).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(0).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(1).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(2).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(3).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(4).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(5).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(6).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(7).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(8).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(9).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(10).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(11).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(12).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(13).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(14).CheckState).ToString + "" +
            CInt(Input_Select_CheckedListBoxControl.Items(15).CheckState).ToString + "" +
            Job_Inpos_Selection_Display_Message_MemoEdit.Text

            ' Three groups of type index, bits index and delay value are written in a fixed order:
            ' finished, then unfinished, then run. The delay comes from a SpinEdit Decimal Value,
            ' and its text follows the current culture's number format.
            Job_Finish_Output_Properties = Finished_Output_Type_ComboBoxEdit.SelectedIndex.ToString + "" +
                Finished_Output_Bits_ComboBoxEdit.SelectedIndex.ToString + "" +
                Finished_Output_Delay_SpinEdit.Value.ToString + "" +
                Unfinished_Output_Type_ComboBoxEdit.SelectedIndex.ToString + "" +
                Unfinished_Output_Bits_ComboBoxEdit.SelectedIndex.ToString + "" +
                Unfinished_Output_Delay_SpinEdit.Value.ToString + "" +
                Run_Output_Type_ComboBoxEdit.SelectedIndex.ToString + "" +
                Run_Output_Bits_ComboBoxEdit.SelectedIndex.ToString + "" +
                Run_Output_Delay_SpinEdit.Value.ToString

            ' The literal of seven commas is the only marker between the input-position part and
            ' the output part. The input-position part is always placed first.
            Job_Signal_Settings_Properties = Job_Inpos_Selection_Properties + ",,,,,,," + Job_Finish_Output_Properties
        End With

        ' The result is True only when the dialog returns OK. Any other result counts as not
        ' confirmed.
        User_Comfirmed = XtraMessageBox.Show(rm.GetString(""), rm.GetString(""), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

        ' On OK the form is disposed, so the close goes ahead. Otherwise, setting e.Cancel to True
        ' aborts the close and leaves the form open.
        If User_Comfirmed Then
            Me.Dispose()
        Else
            e.Cancel = True
        End If

    End Sub


    ''' <summary>
    ''' The sender is cast to ComboBoxEdit, so this handler expects that control type. Only index 2
    ''' passes True for the finished bits item. For example, index 0 or 1 passes False, and so does
    ''' -1 when nothing is selected.
    ''' </summary>
    Private Sub Finished_Output_Type_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Finished_Output_Type_ComboBoxEdit.SelectedIndexChanged

        Dim Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim User_Choose_Channel As Boolean = (Type_ComboBoxEdit.SelectedIndex = 2)

        If Not User_Choose_Channel Then
            GridControlItemVisible(Finished_Output_Bits_ComboBoxEdit_LayoutControlItem, False)
        Else
            GridControlItemVisible(Finished_Output_Bits_ComboBoxEdit_LayoutControlItem, True)
        End If

    End Sub

    ''' <summary>
    ''' Follows the same index-2 rule as the finished handler, but applies it to the unfinished bits
    ''' layout item.
    ''' </summary>
    Private Sub Unfinished_Output_Type_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Unfinished_Output_Type_ComboBoxEdit.SelectedIndexChanged

        Dim Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim User_Choose_Channel As Boolean = (Type_ComboBoxEdit.SelectedIndex = 2)

        If Not User_Choose_Channel Then
            GridControlItemVisible(Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem, False)
        Else
            GridControlItemVisible(Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem, True)
        End If

    End Sub

    ''' <summary>
    ''' Follows the same index-2 rule for the run bits item. The branches are written in the
    ''' opposite order, but the result is the same.
    ''' </summary>
    Private Sub Job_Run_Output_Type_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Run_Output_Type_ComboBoxEdit.SelectedIndexChanged

        Dim Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim User_Choose_Channel As Boolean = (Type_ComboBoxEdit.SelectedIndex = 2)

        If User_Choose_Channel Then
            GridControlItemVisible(Run_Output_Bits_ComboBoxEdit_LayoutControlItem, True)
        Else
            GridControlItemVisible(Run_Output_Bits_ComboBoxEdit_LayoutControlItem, False)
        End If

    End Sub

End Class
