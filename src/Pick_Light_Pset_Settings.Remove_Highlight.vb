' The helper Pick_Light_Pset_Settings calls to take the focus off its editors.
Partial Public Class Pick_Light_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>Takes the highlight off the form's editors before it closes (no control stays focused).</summary>
    Private Sub RemoveHilightRequest(Form As Form)
        Form.ActiveControl = Nothing
    End Sub
End Class
