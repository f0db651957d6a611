Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Public Delegate Sub My_Delegate_Work_Timer()

    Private Enum UploadMode As Integer
        AutoTimer = 0
        ManualClick = 1
    End Enum

    Public Delegate Sub wt(dt As String)
End Class
