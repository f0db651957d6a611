' Handles key, focus and button events for up to ten barcode fields on a multi-barcode form. When
' a field gains focus, its Tag becomes the current index. On Enter, the key handler uses that
' index to choose the field's mode from Barcode_Selection, stores the trimmed or checked value in
' Barcode and Temp_Edit, calls Barcode_Enter_Signal_Check, then moves focus on. The focus handler
' must run before key presses, so the index matches the field being typed into.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Configuration
Imports DevExpress.XtraGrid.Editors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Job_Multi_Barcode_Enter
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Barcode_TextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Barcode_1_TextEdit.KeyPress, Barcode_2_TextEdit.KeyPress, Barcode_3_TextEdit.KeyPress, Barcode_4_TextEdit.KeyPress, Barcode_5_TextEdit.KeyPress, Barcode_6_TextEdit.KeyPress, Barcode_7_TextEdit.KeyPress, Barcode_8_TextEdit.KeyPress, Barcode_9_TextEdit.KeyPress, Barcode_10_TextEdit.KeyPress
        Dim Field_TextEdit As TextEdit = sender
        Dim Field_Index As Int16
        Dim Enter_Mode As Boolean
        ' Only the Enter key is acted on; a blank or all-space entry is ignored and focus stays
        ' put.
        If e.KeyChar = Chr(13) And Not Field_TextEdit.Text.Trim = "" Then
            Field_Index = Current_Enter_Index
            ' A selection of 0 stores the text as typed; any other value is passed to
            ' Job_Barcode_Check as the check type.
            Enter_Mode = Barcode_Selection(Field_Index) = 0
            If Enter_Mode Then 'Enter模式，仿回车，焦点向下
                Barcode(Current_Enter_Index) = Field_TextEdit.Text.Trim
                Temp_Edit(Current_Enter_Index).Text = Barcode(Current_Enter_Index)
                Barcode_Enter_Signal_Check()
                ' With Barcode_Scan_Count 3, index 0 moves focus to Temp_Edit(1), while index 2
                ' gives 2 >= 2, so focus stays on the last field.
                Dim Last_Enter As Boolean = Current_Enter_Index >= Barcode_Scan_Count - 1
                If Not Last_Enter Then
                    Temp_Edit(Current_Enter_Index + 1).Focus() '非最后一个输入时，焦点移动到下一个
                End If
            Else
                ' Element 0 of the result is the status, and element 1 is the value stored when
                ' the status is 1.
                Dim Barcode_Check() As String = Job_Barcode_Check(Field_TextEdit.Text.Trim, Barcode_Selection(Field_Index))
                ' Status values other than 0 and 1 fall through, leaving the field and focus
                ' unchanged.
                Select Case CInt(Barcode_Check(0))
                    Case 0 '失败时
                        Dim Msg As New XtraMessageBoxArgs()
                        Msg.Caption = rm.GetString("")
                        Msg.Text = Temp_Obj(Field_Index).Text + "" + rm.GetString("")
                        Msg.Buttons = New DialogResult() {DialogResult.OK}
                        Msg.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                        XtraMessageBox.Show(Msg)
                        ' Clears the rejected text and refocuses the same field so it can be
                        ' rescanned.
                        Field_TextEdit.Text = ""
                        Field_TextEdit.Focus()
                    Case 1
                        Barcode(Current_Enter_Index) = Barcode_Check(1)
                        Temp_Edit(Current_Enter_Index).Text = Barcode(Current_Enter_Index)
                        Barcode_Enter_Signal_Check()
                        Dim Last_Enter As Boolean = Current_Enter_Index >= Barcode_Scan_Count - 1
                        If Not Last_Enter Then
                            Temp_Edit(Current_Enter_Index + 1).Focus() '非最后一个输入时，焦点移动到下一个
                        End If
                End Select
            End If
        End If
    End Sub
    Private Sub Barcode_TextEdit_Enter(sender As Object, e As EventArgs) Handles Barcode_1_TextEdit.Enter, Barcode_2_TextEdit.Enter, Barcode_3_TextEdit.Enter, Barcode_4_TextEdit.Enter, Barcode_5_TextEdit.Enter, Barcode_6_TextEdit.Enter, Barcode_7_TextEdit.Enter, Barcode_8_TextEdit.Enter, Barcode_9_TextEdit.Enter, Barcode_10_TextEdit.Enter
        Dim Field_TextEdit As TextEdit = sender
        Current_Enter_Index = CShort(Field_TextEdit.Tag)
    End Sub
    Private Sub Barcode_TextEdit_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles Barcode_1_TextEdit.ButtonClick, Barcode_9_TextEdit.ButtonClick
        Dim Field_TextEdit As TextEdit = sender
        ' The text is cleared only when this field's Tag is 1.
        Dim Field_Index As Int16 = CShort(Field_TextEdit.Tag)
        If Field_Index = 1 Then
            Field_TextEdit.Text = ""
        End If
    End Sub
End Class
