Partial Public Class Manual_Barcode

    ''' <summary>
    ''' A barcode from the scanner while the dialog is open (Multi_Runtime, receive status 101 and
    ''' 103): it is shown, and with Close_Signal it is confirmed as Barcode_Display does.
    ''' </summary>
    Public Sub Input_Barcode(ByVal Barcode As String, ByVal Close_Signal As Boolean)
        If Me.IsDisposed Then Exit Sub
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of String, Boolean)(AddressOf Input_Barcode), Barcode, Close_Signal)
            Exit Sub
        End If
        Barcode_Display(Barcode, Close_Signal)
    End Sub
End Class
