Partial Class DIO_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

End Class
