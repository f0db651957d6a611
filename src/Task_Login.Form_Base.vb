Partial Public Class Task_Login
    Inherits DevExpress.XtraEditors.XtraForm
End Class
