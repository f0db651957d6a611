Partial Class ASD_Statistics
    Inherits DevExpress.XtraEditors.XtraForm

End Class
