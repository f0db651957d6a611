Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

End Class
