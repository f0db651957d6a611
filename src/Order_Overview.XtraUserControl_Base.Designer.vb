Partial Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
