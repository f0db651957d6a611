Imports System.Globalization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Partial Public Class Permission
    Inherits DevExpress.XtraEditors.XtraForm

End Class
