Imports HslCommunication
Imports DevExpress.Charts.Native
Imports DevExpress.Mvvm.DataAnnotations
Imports DevExpress.DocumentServices.ServiceModel.Reports
Imports System.Drawing.Text
Imports Newtonsoft.Json
Imports DevExpress.XtraPdfViewer.Commands
Imports DevExpress.XtraPrintingLinks
Imports Newtonsoft.Json.Linq
Imports DevExpress.XtraRichEdit.Model
Imports TELVIRIX_Logger
Imports Sygole.HFReader


Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    '========================================"WIP DATA VIEW"========================================
    ' 新的生产数据
    Private Sub New_Pset02_Detail_Data_View()

    End Sub
    Private Sub New_Pset03_Detail_Data_View()

    End Sub
    Private Sub New_Pset04_Detail_Data_View()

    End Sub
    Private Sub New_Pset05_Detail_Data_View()

    End Sub
    Private Sub New_Pset06_Detail_Data_View()

    End Sub
    Private Sub New_Pset07_Detail_Data_View()

    End Sub

End Class
