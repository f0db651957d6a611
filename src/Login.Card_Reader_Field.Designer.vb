Partial Class Login
    Inherits DevExpress.XtraEditors.XtraForm

    Private Card_Reader As TELVIRIX.Card_Reader
End Class
