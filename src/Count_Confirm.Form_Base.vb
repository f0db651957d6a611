Imports System.Timers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SQLite
Imports TELVIRIX_Logger

Partial Public Class Count_Confirm
    Inherits XtraForm

End Class
