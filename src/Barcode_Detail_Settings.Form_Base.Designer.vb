Partial Class Barcode_Detail_Settings
    Inherits DevExpress.XtraEditors.XtraForm

End Class
