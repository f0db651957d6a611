' The constructor of Barcode_Detail_Settings: it runs the designer's InitializeComponent.
Partial Class Barcode_Detail_Settings

    ''' <summary>Opened from Barcode_Overview_Settings (details button).</summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
End Class
