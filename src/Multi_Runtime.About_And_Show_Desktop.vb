' Handles two buttons on this form: one shows the about box as a modal dialog, the other minimizes
' the form.
Partial Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub About_SimpleButton_Click(sender As Object, e As EventArgs) Handles About_SimpleButton.Click
        ' Using disposes the dialog after ShowDialog returns, because a form shown modally is not
        ' disposed when it closes.
        Using aboutBox1 As New AboutBox()
            aboutBox1.ShowDialog()
        End Using
    End Sub

    Private Sub Show_Desktop_SimpleButton_Click(sender As Object, e As EventArgs) Handles Show_Desktop_SimpleButton.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

End Class
