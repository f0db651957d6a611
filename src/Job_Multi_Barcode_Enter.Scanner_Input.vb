Partial Public Class Job_Multi_Barcode_Enter
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' A barcode from the scanner (Multi_Runtime, receive status 105): it goes into the field that
    ''' has the focus, or the first field, and is taken as if Enter was pressed there.
    ''' </summary>
    Public Sub Input_Barcode(ByVal Barcode As String)
        If Me.IsDisposed Then Exit Sub
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of String)(AddressOf Input_Barcode), Barcode)
            Exit Sub
        End If
        If Current_Enter_Index < 0 Then
            Current_Enter_Index = 0
        End If
        Dim Target As DevExpress.XtraEditors.ButtonEdit = Temp_Edit(Current_Enter_Index)
        Target.Text = Barcode
        Barcode_TextEdit_KeyPress(Target, New KeyPressEventArgs(Chr(13)))
    End Sub
End Class
