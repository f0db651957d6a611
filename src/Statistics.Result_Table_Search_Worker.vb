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

    ''' <summary>
    ''' Runs on the worker thread. It reads the master job results and seven Pset detail tables with
    ''' the same filter, relates each detail table to the master by PROCESS_ID, then hands the
    ''' DataSet to the UI thread.
    ''' </summary>
    Private Sub Search_DataTable_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Search_DataTable_BackgroundWorker.DoWork
        ' The job results the filters pick (Result.db / Job_Process_Detail, one row a step) and the
        ' Pset detail rows of those steps, one table a Pset type (docs/DATA_LAYOUT.md 3.1, 3.2).
        Dim Search_Query As Result_Query = CType(e.Argument, Result_Query)

        Dim All_Tables As System.Data.DataTable()
        ' Eight slots: 0 holds the master rows and 1 to 7 hold the detail tables, in Detail_Tables
        ' order.
        ReDim All_Tables(7)

        All_Tables(0) = Read_Job_Result_Data_From_DB(Search_Query)

        UpdateText(All_Tables(0), "TELVIRIX_Job_Result")

        ' Relation names follow Detail_Tables order through Detail_Index - 1. For example,
        ' Detail_Index 1 reads Pset01_Detail_Data and labels it with the first name here.
        Dim Detail_Names As String() = {"Job_Inspection_Result_Supervisor_Information", "Inspection_QC_Result_Analysis", "Inspection_Physical_Inspection_Results", "Inspection_Lightup_Inspection_Results", "Lightup_Inspection_Results_Analysis", "Inspection_Lightup_Inspection_Results_Analysis", "TELVIRIX_QC_Group_Settings_relation"}
        For Detail_Index As Integer = 1 To 7
            ' Detail_Query reuses the master's Where text and its parameter dictionary, so the
            ' same @p names bind the same values. Text_Key makes the detail key column text so the
            ' relation types can match.
            All_Tables(Detail_Index) = Text_Key(Read_Job_Result_Data_From_DB(Detail_Query(Search_Query, Detail_Index - 1)))
            UpdateText(All_Tables(Detail_Index), Detail_Names(Detail_Index - 1))
        Next

        Dim TELVIRIX_DataSet As System.Data.DataSet
        TELVIRIX_DataSet = New DataSet()

        TELVIRIX_DataSet.Tables.AddRange(New DataTable() {All_Tables(0), All_Tables(1), All_Tables(2), All_Tables(3).Copy, All_Tables(4), All_Tables(5), All_Tables(6).Copy, All_Tables(7)})

        ' createConstraints is False in every relation, so no unique constraint is put on
        ' PROCESS_ID and no foreign key constraint on the detail keys.
        Dim relations(6) As System.Data.DataRelation

        ' Master column 9 is PROCESS_ID, the tenth column of Job_Process_Detail. Column 0 of each
        ' detail table holds the step's ID.
        relations(0) = New DataRelation("Job_Inspection_Result_Supervisor_Information", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(1).Columns(0), False)

        relations(1) = New DataRelation("Inspection_QC_Result_Analysis", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(2).Columns(0), False)

        relations(2) = New DataRelation("Inspection_Physical_Inspection_Results", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(3).Columns(0), False)

        relations(3) = New DataRelation("Inspection_Lightup_Inspection_Results", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(4).Columns(0), False)

        relations(4) = New DataRelation("Lightup_Inspection_Results_Analysis", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(5).Columns(0), False)

        relations(5) = New DataRelation("Inspection_Lightup_Inspection_Results_Analysis", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(6).Columns(0), False)

        relations(6) = New DataRelation("TELVIRIX_QC_Group_Settings_relation", TELVIRIX_DataSet.Tables(0).Columns(9), TELVIRIX_DataSet.Tables(7).Columns(0), False)

        TELVIRIX_DataSet.Relations.AddRange(relations)

        ' Invoke blocks until DataTable_Display has finished on the UI thread, which receives the
        ' DataSet as its sender.
        Invoke(New EventHandler(AddressOf DataTable_Display), New Object() {TELVIRIX_DataSet})

    End Sub

    ''' <summary>
    ''' Runs once DoWork ends, whether it returns or throws, so the panel is hidden and the button
    ''' re-enabled even after a failed search.
    ''' </summary>
    Private Sub Search_DataTable_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Search_DataTable_BackgroundWorker.RunWorkerCompleted
        LoadingPanel.Visible = False
        ' The search button was disabled when the search began; the next search may start.
        Start_Search_BarButtonItem.Enabled = True

    End Sub


End Class
