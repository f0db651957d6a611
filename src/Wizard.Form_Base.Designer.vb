Partial Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

End Class
