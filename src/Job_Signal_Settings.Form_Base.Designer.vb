Partial Class Job_Signal_Settings
	Inherits DevExpress.XtraEditors.XtraForm

End Class
