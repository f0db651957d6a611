Partial Public Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"
#End Region

#Region "Form Controllers"
    ''' <summary>
    ''' Starting_Condition_Properties puts its fields in this order: the name, value items 0 to 7,
    ''' the txtStartingCondition text, select items 0 to 7, value items 8 to 15, select items 8 to
    ''' 15, and then the enable check. That makes 35 fields, so any reader must split them in the
    ''' same order. Each list is indexed directly from 0 to 15, so each must hold at least 16 items
    ''' or the handler throws before the prompt appears. CInt of a CheckState gives 0 for unchecked,
    ''' 1 for checked and 2 for indeterminate. The two text inputs go in unchanged, so a "_2" typed
    ''' into either one adds a field when the string is split.
    ''' </summary>
    Private Sub Starting_Condition_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Builds three "_2"-delimited strings from the current inputs, then asks the operator to
        ' confirm closing. The strings are written before the prompt, so they hold the current
        ' inputs even when Cancel keeps the dialog open.
        Starting_Condition_Properties = Starting_Condition_Name_TextEdit.Text &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(0).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(1).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(2).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(3).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(4).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(5).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(6).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(7).CheckState).ToString &
                                        "_2" & Me.txtStartingCondition.Text &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(0).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(1).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(2).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(3).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(4).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(5).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(6).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(7).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(8).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(9).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(10).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(11).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(12).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(13).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(14).CheckState).ToString &
                                        "_2" & CInt(Input_Value_CheckedListBoxControl.Items(15).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(8).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(9).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(10).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(11).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(12).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(13).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(14).CheckState).ToString &
                                        "_2" & CInt(Input_Select_CheckedListBoxControl.Items(15).CheckState).ToString &
                                        "_2" & CInt(Starting_Condition_Settings_Enable_CheckEdit.CheckState).ToString

        ' The control's checked items come back as one string, and the code does not rebuild that
        ' string item by item. For example, a value "A_2B" becomes "AB" in the Else branch below,
        ' which keeps Starting_Condition_Output_Properties at exactly 18 fields when split on
        ' "_2".
        Dim cbeitem As String = Output_Value_CheckedComboBoxEdit.Properties.GetCheckedItems.ToString
        ' Only nonempty text goes through Replace. An empty result leaves the second output field
        ' empty but still present between its two delimiters.
        If cbeitem = "" Then
            ' The field stays an empty string here, so the output string still starts with the
            ' enable digit followed directly by "_2_2".
            cbeitem = ""
        Else
            ' Removes the delimiter from the joined checked items so they stay one field. With
            ' nothing checked the field is empty but still keeps its place, e.g. "1" & "_2" & "" &
            ' "_2" & "0" splits back into "1", "", "0".
            cbeitem = cbeitem.Replace("_2", "")
        End If

        ' There are 18 fields: enable, checked outputs, then sixteen selected indexes. An index is
        ' -1 when that combo has no selection.
        Starting_Condition_Output_Properties = CInt(Starting_Condition_Output_Enable_CheckEdit.CheckState).ToString &
                                               "_2" & cbeitem &
                                               "_2" & Input01_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input02_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input03_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input04_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input05_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input06_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input07_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input08_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input09_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input10_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input11_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input12_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input13_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input14_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input15_Output_ComboBoxEdit.SelectedIndex.ToString &
                                               "_2" & Input16_Output_ComboBoxEdit.SelectedIndex.ToString

        ' Stays 0 when no tray is checked. If several are checked, the highest number wins because
        ' later checks overwrite earlier ones: trays 3 and 6 give 6.
        Dim Socket_Tray_Number As Integer = 0
        ' These checks are separate If blocks, not an ElseIf chain. Every tray check is tested,
        ' and each checked one overwrites the number set by the ones before it.
        If Socket_Tray_01_CheckEdit.Checked Then
            Socket_Tray_Number = 1
        End If
        ' With trays 1 and 2 both checked, this block runs after the first and leaves the number
        ' at 2.
        If Socket_Tray_02_CheckEdit.Checked Then
            Socket_Tray_Number = 2
        End If
        If Socket_Tray_03_CheckEdit.Checked Then
            Socket_Tray_Number = 3
        End If
        If Socket_Tray_04_CheckEdit.Checked Then
            Socket_Tray_Number = 4
        End If
        If Socket_Tray_05_CheckEdit.Checked Then
            Socket_Tray_Number = 5
        End If
        If Socket_Tray_06_CheckEdit.Checked Then
            Socket_Tray_Number = 6
        End If
        If Socket_Tray_07_CheckEdit.Checked Then
            Socket_Tray_Number = 7
        End If
        If Socket_Tray_08_CheckEdit.Checked Then
            ' Tray 8 is tested last, so when it is checked the number is 8 whatever other trays
            ' are checked.
            Socket_Tray_Number = 8
        End If

        ' There are three fields: tray name, the text of Socket_Tray_03_ComboBoxEdit, and the tray
        ' number.
        Socket_Tray_Properties = Socket_Tray_Name_TextEdit.Text &
                                 "_2" & Socket_Tray_03_ComboBoxEdit.Text &
                                 "_2" & Socket_Tray_Number.ToString

        ' rm must be assigned before the form closes, because both message strings come from it.
        Dim result As Boolean = MessageBox.Show(Me.rm.GetString("msg_Closing"), Me.rm.GetString("msg_Warning"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK
        ' On OK the close goes ahead with e.Cancel left False. The three property strings were
        ' assigned before the prompt, so they hold the final inputs once the dialog is gone.
        If result Then
            ' Dispose releases the form and its controls. Because of that, every read from the
            ' controls happens above, and nothing after this call touches them.
            MyBase.Dispose()
        Else
            ' Cancelling the close keeps the dialog open, but the three property strings above
            ' keep their new values.
            e.Cancel = True
        End If
    End Sub

#End Region
End Class
