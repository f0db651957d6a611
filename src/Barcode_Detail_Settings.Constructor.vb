' The constructor of Barcode_Detail_Settings: its designer part has InitializeComponent but nothing calls it.
Partial Class Barcode_Detail_Settings

    ''' <summary>Opened from Barcode_Overview_Settings (details button).</summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
End Class
