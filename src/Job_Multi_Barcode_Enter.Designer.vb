Partial Class Job_Multi_Barcode_Enter
    Inherits DevExpress.XtraEditors.XtraForm

End Class
