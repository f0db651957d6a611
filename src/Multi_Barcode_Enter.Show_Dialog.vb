Partial Public Class Multi_Barcode_Enter

    ''' <summary>
    ''' With no barcode rows or no jobs the constructor shows its message and disposes the form
    ''' (Finish_Signal stays False); the caller's ShowDialog then returns Cancel instead of throwing.
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        If Me.IsDisposed Then
            Return DialogResult.Cancel
        End If
        Return MyBase.ShowDialog()
    End Function
End Class
