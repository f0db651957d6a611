Partial Public Class Tower_Light_Test
    Inherits DevExpress.XtraEditors.XtraForm

End Class
