Imports DevExpress.XtraCharts
Imports DevExpress.Utils

Partial Class Job_Signal_Settings
    Inherits DevExpress.XtraEditors.XtraForm

End Class
