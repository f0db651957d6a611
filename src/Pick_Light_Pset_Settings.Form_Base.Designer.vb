Partial Class Pick_Light_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

End Class
