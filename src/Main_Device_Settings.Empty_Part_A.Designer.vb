Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

End Class
