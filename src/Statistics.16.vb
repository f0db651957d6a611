Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports System.Net.Sockets
Imports System.Threading
Imports TELVIRIX.Vision_Inspection
Imports DevExpress.Analytics.Parameters
Imports DevExpress.Data.Utils
Imports DevExpress.Office.Utils
Imports DevExpress.Pdf.Native
Imports DevExpress.Utils.StructXml
Imports DevExpress.XtraCharts
Imports DevExpress.XtraRichEdit.Layout
Imports HslCommunication
Imports HslCommunication.Enthernet
Imports HslCommunication.Profinet
Imports Microsoft.VisualBasic.ApplicationServices
Imports MyHotspot
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Sygole.HFReader.UHF
Imports Sygole.HFReader.WF9802

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Search_DataTable_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Search_DataTable_BackgroundWorker.DoWork
        Dim Search_Unit_ID As String = e.Argument.ToString

        Dim All_Tables As System.Data.DataTable()
        ReDim All_Tables(7)

        All_Tables(0) = Read_Job_Result_Data_From_DB(Search_Unit_ID)

        UpdateText(All_Tables(0), "TELVIRIX_Job_Result")

        Dim Search_String As String = Search_Unit_ID.Replace("'", "''")

        Threading.Thread.Sleep(50)

        Dim Search_Unit_Job_Result As String = "Select * from TELVIRIX_Job_Result WHERE Unit_ID ='" & Search_String & "'"
        All_Tables(1) = Read_Job_Result_Data_From_DB(Search_Unit_Job_Result)

        UpdateText(All_Tables(1), "Job_Inspection_Result_Supervisor_Information")
        Threading.Thread.Sleep(50)

        Dim Search_Unit_Job_Physical_Result As String = "Select * from TELVIRIX_Job_Result_Physical WHERE Unit_ID ='" & Search_String & "'"
        All_Tables(2) = Read_Job_Result_Data_From_DB(Search_Unit_Job_Physical_Result)

        UpdateText(All_Tables(2), "Inspection_QC_Result_Analysis")
        Threading.Thread.Sleep(50)

        Dim Search_Unit_Job_Analysis_Result As String = "Select * from TELVIRIX_Job_Result_Analysis WHERE Unit_ID ='" & Search_String & "'"
        All_Tables(3) = Read_Job_Result_Data_From_DB(Search_Unit_Job_Analysis_Result)

        UpdateText(All_Tables(3), "Inspection_Physical_Inspection_Results")
        Threading.Thread.Sleep(50)

        Dim Search_Lightup_Job_Result As String = "Select * from TELVIRIX_Job_Result_Lightup WHERE Unit_Aging_ID ='" & Search_String & "'"
        All_Tables(4) = Read_Job_Result_Data_From_DB(Search_Lightup_Job_Result)

        UpdateText(All_Tables(4), "Inspection_Lightup_Inspection_Results")
        Threading.Thread.Sleep(50)

        Dim Search_Lightup_Job_Analysis_Result As String = "Select * from TELVIRIX_Job_Result_Lightup_Analysis WHERE Unit_Aging_ID ='" & Search_String & "'"
        All_Tables(5) = Read_Job_Result_Data_From_DB(Search_Lightup_Job_Analysis_Result)

        UpdateText(All_Tables(5), "Lightup_Inspection_Results_Analysis")
        Threading.Thread.Sleep(50)

        Dim Search_Recipe_Settings As String = "Select * from TELVIRIX_Recipe_Settings WHERE Unit_ID ='" & Search_String & "'"
        All_Tables(6) = Read_Job_Result_Data_From_DB(Search_Recipe_Settings)

        UpdateText(All_Tables(6), "Inspection_Lightup_Inspection_Results_Analysis")
        Threading.Thread.Sleep(50)

        Dim Search_Retest_Result_Settings As String = "Select * from TELVIRIX_Retest_Result_Analysis WHERE Unit_ID ='" & Search_String & "'"
        All_Tables(7) = Read_Job_Result_Data_From_DB(Search_Retest_Result_Settings)

        UpdateText(All_Tables(7), "TELVIRIX_QC_Group_Settings_relation")

        Dim TELVIRIX_DataSet As System.Data.DataSet
        TELVIRIX_DataSet = New DataSet()

        TELVIRIX_DataSet.Tables.AddRange(New DataTable() {All_Tables(0), All_Tables(1), All_Tables(2), All_Tables(3).Copy, All_Tables(4), All_Tables(5), All_Tables(6).Copy, All_Tables(7)})

        Dim relations(6) As System.Data.DataRelation

        relations(0) = New DataRelation("Job_Inspection_Result_Supervisor_Information", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(1).Columns(0), False)

        relations(1) = New DataRelation("Inspection_QC_Result_Analysis", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(2).Columns(0), False)

        relations(2) = New DataRelation("Inspection_Physical_Inspection_Results", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(3).Columns(0), False)

        relations(3) = New DataRelation("Inspection_Lightup_Inspection_Results", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(4).Columns(0), False)

        relations(4) = New DataRelation("Lightup_Inspection_Results_Analysis", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(5).Columns(0), False)

        relations(5) = New DataRelation("Inspection_Lightup_Inspection_Results_Analysis", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(6).Columns(0), False)

        relations(6) = New DataRelation("TELVIRIX_QC_Group_Settings_relation", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(7).Columns(0), False)

        TELVIRIX_DataSet.Relations.AddRange(relations)

        Invoke(New EventHandler(AddressOf DataTable_Display), New Object() {TELVIRIX_DataSet})

    End Sub

    Private Sub Search_DataTable_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Search_DataTable_BackgroundWorker.RunWorkerCompleted
        LoadingPanel.Visible = True

    End Sub


End Class
