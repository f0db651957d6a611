Partial Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

End Class
