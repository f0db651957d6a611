Partial Class Tool_Calibration_Data
    Inherits DevExpress.XtraEditors.XtraForm

End Class
