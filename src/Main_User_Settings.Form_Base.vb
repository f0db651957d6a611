Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports TELVIRIX_Logger

Partial Public Class Main_User_Settings
    Inherits DevExpress.XtraEditors.XtraForm

End Class
