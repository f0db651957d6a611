Imports Vision_Inspection

Partial Public Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

End Class
