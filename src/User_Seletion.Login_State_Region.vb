Imports TELVIRIX_Logger
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports HslCommunication

Partial Public Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm

#Region "用户登录状态"
#End Region

End Class
