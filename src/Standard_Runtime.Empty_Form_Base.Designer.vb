Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

End Class
