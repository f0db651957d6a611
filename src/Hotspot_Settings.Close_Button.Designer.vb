Partial Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents Hotspot_Settings_Close_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
