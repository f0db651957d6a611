Partial Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


End Class
