' Keeps the delay input for each of outputs 7 to 16 enabled or disabled to match the mode chosen
' in that output's selector. Each selector's TextChanged event runs its own handler. The handler
' reads the selector's SelectedIndex and toggles only the layout item holding that output's delay
' spin editor. The handlers share no state and need no call order, since each one touches one
' selector and one layout item. Because the event follows the text, the delay item tracks the
' selection whether the user picks an entry or the text is set from code.
Imports DevExpress.XtraEditors

Partial Public Class DIO_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Output Select ComboBoxEditのテキストが変わった時に遅延時間入力の有無を操作する"
    ''' <summary>
    ''' The handler only flips Enabled and never writes the delay value, so a delay entered earlier
    ''' stays in the spin editor while it is disabled.
    ''' </summary>
    Private Sub Output7_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output7_Select_ComboBoxEdit.TextChanged
        ' DirectCast throws instead of returning Nothing when sender is not a ComboBoxEdit; for
        ' events raised through the Handles clause, sender is Output7's selector.
        Dim Output7_ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        ' SelectedIndex is the position of the current text among the combo items, or -1 when the
        ' text matches no item.
        Dim Output7_ComboBoxEdit_SelectIndex As Integer = Output7_ComboBoxEdit.SelectedIndex
        Select Case Output7_ComboBoxEdit_SelectIndex
            Case 2 'OFF
                ' Example: picking the third item gives index 2, which turns the delay entry on.
                Me.Output7_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3 'ON,Flash
                Me.Output7_Delay_SpinEdit_LayoutControlItem.Enabled = False
            ' Index -1 or any index above 3 lands here and leaves Enabled untouched, so the item
            ' keeps the state set by the last recognised selection.
            Case Else
        End Select
        Return
    End Sub
    ''' <summary>
    ''' Uses the same index mapping as output 7, applied to output 8's selector and delay item; the
    ''' ten handlers are independent copies, so any change to the mapping must be repeated in each
    ''' one.
    ''' </summary>
    Private Sub Output8_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output8_Select_ComboBoxEdit.TextChanged
        Dim Output8_ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Dim Output8_ComboBoxEdit_SelectIndex As Integer = Output8_ComboBoxEdit.SelectedIndex
        Select Case Output8_ComboBoxEdit_SelectIndex
            Case 2 'OFF
                Me.Output8_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3 'ON,Flash
                Me.Output8_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case Else
        End Select
        Return
    End Sub
    ''' <summary>
    ''' Output 9 follows the same rule: index 2 enables the delay item, and 0, 1 or 3 disable it.
    ''' </summary>
    Private Sub Output9_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output9_Select_ComboBoxEdit.TextChanged
        Dim Output9_ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Dim Output9_ComboBoxEdit_SelectIndex As Integer = Output9_ComboBoxEdit.SelectedIndex
        Select Case Output9_ComboBoxEdit_SelectIndex
            Case 2 'OFF
                Me.Output9_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3 'ON,Flash
                Me.Output9_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case Else
        End Select
        Return
    End Sub
    ''' <summary>
    ''' Here the layout item is reached without Me, which refers to the same form member as the
    ''' qualified form used in other handlers.
    ''' </summary>
    Private Sub Output10_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output10_Select_ComboBoxEdit.TextChanged
        Dim Output10_ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Dim Output10_ComboBoxEdit_SelectIndex As Integer = Output10_ComboBoxEdit.SelectedIndex
        Select Case Output10_ComboBoxEdit_SelectIndex
            Case 2 'OFF
                Output10_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3 'ON,Flash
                Output10_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case Else
        End Select
        Return
    End Sub
    ''' <summary>
    ''' Output 11 reads its own selector only, so changing another output's mode never affects this
    ''' delay item.
    ''' </summary>
    Private Sub Output11_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output11_Select_ComboBoxEdit.TextChanged
        Dim Output11_ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Dim Output11_ComboBoxEdit_SelectIndex As Integer = Output11_ComboBoxEdit.SelectedIndex
        Select Case Output11_ComboBoxEdit_SelectIndex
            Case 2 'OFF
                Output11_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3 'ON,Flash
                Output11_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case Else
        End Select
        Return
    End Sub


    ''' <summary>
    ''' Output 12 repeats the mapping; an index of -1 after the text is cleared keeps the previous
    ''' enabled state.
    ''' </summary>
    Private Sub Output12_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output12_Select_ComboBoxEdit.TextChanged
        Dim Output12_ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Dim Output12_ComboBoxEdit_SelectIndex As Integer = Output12_ComboBoxEdit.SelectedIndex
        Select Case Output12_ComboBoxEdit_SelectIndex
            Case 2 'OFF
                Me.Output12_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3 'ON,Flash
                Me.Output12_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case Else
        End Select
        Return
    End Sub
    ''' <summary>
    ''' Output 13 uses the same switch, with index 2 as the only value that enables its delay entry.
    ''' </summary>
    Private Sub Output13_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output13_Select_ComboBoxEdit.TextChanged
        Dim Output13_ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Dim Output13_ComboBoxEdit_SelectIndex As Integer = Output13_ComboBoxEdit.SelectedIndex
        Select Case Output13_ComboBoxEdit_SelectIndex
            Case 2 'OFF
                Output13_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3 'ON,Flash
                Output13_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case Else
        End Select
        Return
    End Sub
    ''' <summary>
    ''' Output 14 disables its delay item for indices 0, 1 and 3.
    ''' </summary>
    Private Sub Output14_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output14_Select_ComboBoxEdit.TextChanged
        Dim Output14_ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Dim Output14_ComboBoxEdit_SelectIndex As Integer = Output14_ComboBoxEdit.SelectedIndex
        Select Case Output14_ComboBoxEdit_SelectIndex
            Case 2 'OFF
                Output14_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3 'ON,Flash
                Output14_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case Else
        End Select
        Return
    End Sub
    ''' <summary>
    ''' Output 15 follows the same rule as outputs 7 to 14.
    ''' </summary>
    Private Sub Output15_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output15_Select_ComboBoxEdit.TextChanged
        Dim Output15_ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Dim Output15_ComboBoxEdit_SelectIndex As Integer = Output15_ComboBoxEdit.SelectedIndex
        Select Case Output15_ComboBoxEdit_SelectIndex
            Case 2 'OFF
                Me.Output15_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3 'ON,Flash
                Me.Output15_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case Else
        End Select
        Return
    End Sub
    ''' <summary>
    ''' Output 16 is the last of the ten handlers; its unmatched indices also fall through without
    ''' any change.
    ''' </summary>
    Private Sub Output16_Select_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Output16_Select_ComboBoxEdit.TextChanged
        Dim Output16_ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Dim Output16_ComboBoxEdit_SelectIndex As Integer = Output16_ComboBoxEdit.SelectedIndex
        Select Case Output16_ComboBoxEdit_SelectIndex
            Case 2 'OFF
                Me.Output16_Delay_SpinEdit_LayoutControlItem.Enabled = True
            Case 0, 1, 3 'ON,Flash
                Me.Output16_Delay_SpinEdit_LayoutControlItem.Enabled = False
            Case Else
        End Select
        Return
    End Sub
#End Region
End Class
