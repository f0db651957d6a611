Partial Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents Hide_Status_FlyPanel_Timer As Timers.Timer
End Class
