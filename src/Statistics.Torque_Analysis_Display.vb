' Shows a torque analysis on the selected tab page and reads the result rows it can be fed from an
' SQLite database. The display routine takes a DataTable as its sender and counts its rows by
' status into a two-column table. It binds the table's columns to the summary chart and the counts
' to the count chart, then fills nine figure labels from a CPK object, or blanks them when the
' table is empty. The read routine opens Result.db, runs either plain SQL or a Result_Query with
' its named parameters, and returns the first result table detached from its DataSet.
Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Utils
Imports System.Data.SQLite
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel
Imports DevExpress.Utils.DragDrop
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Model
Imports System.Net.Mail
Imports System.Drawing.Imaging
Imports DevExpress.XtraBars
Imports DevExpress.Export
Imports DevExpress.XtraPrinting
Imports DevExpress.Printing
Imports DevExpress.XtraReports.UI
Imports TELVIRIX_Logger
Imports HslCommunication
Imports System.Data.Common
Imports System.Security.Cryptography
Imports HslCommunication.MQTT
Imports DevExpress.XtraTab

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private class level variables"

#End Region


    '****************************************************************************************
    'Subroutine:    Torque_Analysis_Display
    'Inputs:        Torque analysis data table (sender)
    'Outputs:       None
    '
    'Purpose: This routine is called for displaying the Torque analysis data for the SPG job.
    'It fills the row count table, binds the charts and sets the CPK labels.
    '
    '****************************************************************************************
    Private Sub Torque_Analysis_Display(sender As Object, e As EventArgs)
        Dim SPG_Table As DataTable
        Dim TabPage As XtraTabPage
        Dim SPG_Count_Table As DataTable
        Dim SPG_PageCount_Rows(), SPG_Demand_Rows(), SPG_CurrentSwitch_Rows(), CCW_Rows(), CW_Rows() As DataRow
        Dim Control1, Control2, Control3, Control4, Control5, Control6, Control7, Control8, Control9, Control10, Control11 As System.Windows.Forms.Control()
        Dim TorqueSPG_Summary_DataChartControl As DevExpress.XtraCharts.ChartControl
        Dim TorqueSPG_PageCount_DataChartControl As DevExpress.XtraCharts.ChartControl
        Dim Torque_Limits As DevExpress.XtraEditors.LabelControl
        Dim Torque_Max As DevExpress.XtraEditors.LabelControl
        Dim Torque_Min As DevExpress.XtraEditors.LabelControl
        Dim SPG_PageCount As DevExpress.XtraEditors.LabelControl
        Dim Torque_Mean As DevExpress.XtraEditors.LabelControl
        Dim Torque_Stdev As DevExpress.XtraEditors.LabelControl
        Dim Torque_Cp As DevExpress.XtraEditors.LabelControl
        Dim Torque_Pp As DevExpress.XtraEditors.LabelControl
        Dim Torque_CPK As DevExpress.XtraEditors.LabelControl
        Dim CPK_Calc As CPK
        Dim analysisData As CPK
        Dim HasData As Boolean

        ' The sender must be a DataTable, or the cast throws InvalidCastException before anything
        ' is shown.
        SPG_Table = CType(sender, DataTable)
        ' Every control below is searched for under the tab page selected now, so this must run
        ' while the page holding the torque charts and labels is selected.
        TabPage = CType(Statistics_View_Torque_Analysis_XtraTabControl.SelectedTabPage, XtraTabPage)

        '
        ' Row count table
        '
        SPG_Count_Table = New DataTable
        ' Two columns: column 0 is the category text (the chart argument) and column 1 is the
        ' count (the chart value), matching the count chart binding further down.
        SPG_Count_Table.Columns.Add("Category", GetType(String))
        SPG_Count_Table.Columns.Add("Count", GetType(Short))

        ' The tightenings counted: all, passed, torque OK, angle OK, failed (the states the
        ' writers store, Torque_Analysis_Query's Tightening_Status, Torque_Status, Angle_Status).
        SPG_PageCount_Rows = SPG_Table.Select()
        ' Select with a filter expression returns only the matching rows; only the array length is
        ' used afterwards.
        SPG_Demand_Rows = SPG_Table.Select("Tightening_Status = 'OK'")
        SPG_CurrentSwitch_Rows = SPG_Table.Select("Torque_Status = 'OK'")
        CCW_Rows = SPG_Table.Select("Angle_Status = 'OK'")
        ' A row whose Tightening_Status is null matches neither 'OK' nor <> 'OK'. Such a row is
        ' counted in the total but not as passed or failed. For example, 10 rows with 7 'OK', 2
        ' 'NOK' and 1 null give 10, 7 and 2.
        CW_Rows = SPG_Table.Select("Tightening_Status <> 'OK'")

        ' Each row pairs the text found under a message key with the length of one row array, in
        ' the order all, passed, torque OK, angle OK, failed, which is the order the rows reach
        ' the count chart.
        SPG_Count_Table.Rows.Add(New Object() {rm.GetString("SPG_PageCount_Msg"), SPG_PageCount_Rows.Length})
        SPG_Count_Table.Rows.Add(New Object() {rm.GetString("SPG_DemandMode_Msg"), SPG_Demand_Rows.Length})
        SPG_Count_Table.Rows.Add(New Object() {rm.GetString("SPG_CurrentSwitch_Msg"), SPG_CurrentSwitch_Rows.Length})
        SPG_Count_Table.Rows.Add(New Object() {rm.GetString("SPG_CCW_Msg"), CCW_Rows.Length})
        SPG_Count_Table.Rows.Add(New Object() {rm.GetString("SPG_CW_Msg"), CW_Rows.Length})

        '
        ' Torque_SPG_Summary Chart
        '
        Control1 = TabPage.Controls.Find("Statistics_View_Torque_SPG_Summary_Chart", True)
        ' Find returns every match; the first is taken without a check, so a missing chart throws
        ' here instead of being skipped.
        TorqueSPG_Summary_DataChartControl = CType(Control1(0), DevExpress.XtraCharts.ChartControl)
        TorqueSPG_Summary_DataChartControl.DataSource = SPG_Table

        ' Series k takes column 0 as its argument and column k+1 as its value, so series 0 to 7
        ' use columns 1 to 8. The table needs at least nine columns and the chart at least eight
        ' series, or the indexing throws.
        TorqueSPG_Summary_DataChartControl.Series(0).DataSource = SPG_Table
        TorqueSPG_Summary_DataChartControl.Series(0).ArgumentDataMember = SPG_Table.Columns(0).ColumnName
        TorqueSPG_Summary_DataChartControl.Series(0).ValueDataMembers(0) = SPG_Table.Columns(1).ColumnName

        TorqueSPG_Summary_DataChartControl.Series(1).DataSource = SPG_Table
        TorqueSPG_Summary_DataChartControl.Series(1).ArgumentDataMember = SPG_Table.Columns(0).ColumnName
        TorqueSPG_Summary_DataChartControl.Series(1).ValueDataMembers(0) = SPG_Table.Columns(2).ColumnName

        TorqueSPG_Summary_DataChartControl.Series(2).DataSource = SPG_Table
        TorqueSPG_Summary_DataChartControl.Series(2).ArgumentDataMember = SPG_Table.Columns(0).ColumnName
        TorqueSPG_Summary_DataChartControl.Series(2).ValueDataMembers(0) = SPG_Table.Columns(3).ColumnName

        TorqueSPG_Summary_DataChartControl.Series(3).DataSource = SPG_Table
        TorqueSPG_Summary_DataChartControl.Series(3).ArgumentDataMember = SPG_Table.Columns(0).ColumnName
        TorqueSPG_Summary_DataChartControl.Series(3).ValueDataMembers(0) = SPG_Table.Columns(4).ColumnName

        TorqueSPG_Summary_DataChartControl.Series(4).DataSource = SPG_Table
        TorqueSPG_Summary_DataChartControl.Series(4).ArgumentDataMember = SPG_Table.Columns(0).ColumnName
        TorqueSPG_Summary_DataChartControl.Series(4).ValueDataMembers(0) = SPG_Table.Columns(5).ColumnName

        TorqueSPG_Summary_DataChartControl.Series(5).DataSource = SPG_Table
        TorqueSPG_Summary_DataChartControl.Series(5).ArgumentDataMember = SPG_Table.Columns(0).ColumnName
        TorqueSPG_Summary_DataChartControl.Series(5).ValueDataMembers(0) = SPG_Table.Columns(6).ColumnName

        TorqueSPG_Summary_DataChartControl.Series(6).DataSource = SPG_Table
        TorqueSPG_Summary_DataChartControl.Series(6).ArgumentDataMember = SPG_Table.Columns(0).ColumnName
        TorqueSPG_Summary_DataChartControl.Series(6).ValueDataMembers(0) = SPG_Table.Columns(7).ColumnName

        TorqueSPG_Summary_DataChartControl.Series(7).DataSource = SPG_Table
        TorqueSPG_Summary_DataChartControl.Series(7).ArgumentDataMember = SPG_Table.Columns(0).ColumnName
        TorqueSPG_Summary_DataChartControl.Series(7).ValueDataMembers(0) = SPG_Table.Columns(8).ColumnName

        '
        ' Row count chart
        '
        Control2 = TabPage.Controls.Find("Statistics_View_Torque_SPG_Count_Chart", True)
        TorqueSPG_PageCount_DataChartControl = CType(Control2(0), DevExpress.XtraCharts.ChartControl)
        ' This chart shows only the status counts built above, not the raw table.
        TorqueSPG_PageCount_DataChartControl.Series(0).DataSource = SPG_Count_Table
        TorqueSPG_PageCount_DataChartControl.Series(0).ArgumentDataMember = SPG_Count_Table.Columns(0).ColumnName
        TorqueSPG_PageCount_DataChartControl.Series(0).ValueDataMembers(0) = SPG_Count_Table.Columns(1).ColumnName

        '
        ' CPK labels
        '
        Control3 = TabPage.Controls.Find("Statistics_View_Torque_Limits_label", True)
        ' Each of the nine labels must exist under the selected page; as with the charts, the
        ' first match is cast directly.
        Torque_Limits = CType(Control3(0), DevExpress.XtraEditors.LabelControl)
        Control4 = TabPage.Controls.Find("Statistics_View_Torque_Max_label", True)
        Torque_Max = CType(Control4(0), DevExpress.XtraEditors.LabelControl)
        Control5 = TabPage.Controls.Find("Statistics_View_Torque_Min_label", True)
        Torque_Min = CType(Control5(0), DevExpress.XtraEditors.LabelControl)
        Control6 = TabPage.Controls.Find("SPG_PageCount", True)
        SPG_PageCount = CType(Control6(0), DevExpress.XtraEditors.LabelControl)
        Control7 = TabPage.Controls.Find("Statistics_View_Torque_Mean_label", True)
        Torque_Mean = CType(Control7(0), DevExpress.XtraEditors.LabelControl)
        Control8 = TabPage.Controls.Find("Statistics_View_Torque_Stdev_label", True)
        Torque_Stdev = CType(Control8(0), DevExpress.XtraEditors.LabelControl)
        Control9 = TabPage.Controls.Find("Statistics_View_Torque_Cp_label", True)
        Torque_Cp = CType(Control9(0), DevExpress.XtraEditors.LabelControl)
        Control10 = TabPage.Controls.Find("Statistics_View_Torque_Pp_label", True)
        Torque_Pp = CType(Control10(0), DevExpress.XtraEditors.LabelControl)
        Control11 = TabPage.Controls.Find("Statistics_View_Torque_CPK_label", True)
        Torque_CPK = CType(Control11(0), DevExpress.XtraEditors.LabelControl)

        CPK_Calc = New CPK
        ' The CPK figures are only computed when there is at least one row, so Populate_Analysis
        ' is never given an empty table.
        HasData = SPG_Table.Rows.Count > 0

        If HasData Then
            CPK_Calc.Populate_Analysis(SPG_Table)
            analysisData = CPK_Calc

            ' Shows the target followed by the range, e.g. Target 12, LSL 10, USL 14 gives "12 (10
            ' - 14)".
            Torque_Limits.Text = analysisData.Target.ToString() & " (" & analysisData.LSL.ToString() & " - " & analysisData.USL.ToString() & ")"
            Torque_Max.Text = CStr(analysisData.Max)
            Torque_Min.Text = CStr(analysisData.Min)
            SPG_PageCount.Text = CStr(analysisData.n)
            Torque_Mean.Text = CStr(analysisData.Mean)
            Torque_Stdev.Text = CStr(analysisData.Stdev)
            Torque_Cp.Text = CStr(analysisData.Cp)
            Torque_Pp.Text = CStr(analysisData.Pp)
            Torque_CPK.Text = CStr(analysisData.CPk)

            analysisData = Nothing
        Else
            ' An empty table clears every label, so figures from a previous display do not stay
            ' next to empty charts.
            Torque_Limits.Text = ""
            Torque_Max.Text = ""
            Torque_Min.Text = ""
            SPG_PageCount.Text = ""
            Torque_Mean.Text = ""
            Torque_Stdev.Text = ""
            Torque_Cp.Text = ""
            Torque_Pp.Text = ""
            Torque_CPK.Text = ""
        End If

    End Sub


#Region "Data Retrieval Statements"
    '****************************************************************************************
    'Subroutine:    Read_Job_Result_Data_From_DB
    'Inputs:        Query (a Result_Query with its parameters, or SQL text)
    'Outputs:       datatable with the query result
    '
    'Purpose: Reads the job result data from the database with the given query
    '
    '****************************************************************************************
    Private Function Read_Job_Result_Data_From_DB(ByVal Search_String As Object) As DataTable
        ' Starts as an empty table with no columns; if the database cannot be opened, this is what
        ' the caller gets back, not Nothing.
        Dim Temp_Table As DataTable = New DataTable
        Dim SqliteCon As SQLiteConnection
        Dim Connection_String As String
        Dim Success As Boolean
        Dim Query_String As String
        Dim sqldata_Adpt As SQLiteDataAdapter
        Dim Result_DataSet As DataSet


        ' The results are Data_Path\Result\Result.db (docs/DATA_LAYOUT.md 3); Data_Path must be set and
        ' must not end in a backslash.
        Connection_String = "Data Source=" & Data_Path & "\Result\Result.db"

        ' A new connection is made on each call and closed at the end, so no connection is shared
        ' between calls.
        SqliteCon = New SQLiteConnection(Connection_String)
        Try
            SqliteCon.Open()
        Catch ex As Exception

        End Try

        ' Open errors are swallowed above, so the connection state is the only sign of success;
        ' every later step is skipped when it is not open.
        Success = (SqliteCon.State = ConnectionState.Open)

        If (Success) Then
            ' For a Result_Query, ToString must give its SQL text; for any other object, its
            ' string form is run as the query.
            Query_String = Search_String.ToString()

            Result_DataSet = New DataSet()

            sqldata_Adpt = New SQLiteDataAdapter

            ' The command is bound to the connection opened above, which must still be open when
            ' the adapter fills.
            sqldata_Adpt.SelectCommand = New SQLiteCommand(Query_String, SqliteCon)
            If TypeOf Search_String Is Result_Query Then
                ' Parameters are added by their key names, so each key must match a named
                ' placeholder in the query text; plain SQL text gets no parameters.
                For Each Parameter In CType(Search_String, Result_Query).Parameters
                    sqldata_Adpt.SelectCommand.Parameters.AddWithValue(Parameter.Key, Parameter.Value)
                Next
            End If

            ' The filled DataSet is read straight after this call, so at least one result table
            ' must be present afterwards.
            Fill_Or_Dispose(sqldata_Adpt, Result_DataSet, SqliteCon)

            ' Only the first result table is returned; a query yielding several result sets loses
            ' the rest.
            Temp_Table = Result_DataSet.Tables(0)
            ' Taken out of the set, so the caller can put it in its own DataSet.
            Result_DataSet.Tables.Remove(Temp_Table)

            ' The command, the adapter and the now emptied DataSet are disposed here; the removed
            ' table stays usable because it no longer belongs to the set.
            sqldata_Adpt.SelectCommand.Dispose()
            sqldata_Adpt.Dispose()
            Result_DataSet.Dispose()

        End If

        ' Close and Dispose run whether or not the connection opened, and any error from them is
        ' ignored so the table is still returned.
        Try
            SqliteCon.Close()
            SqliteCon.Dispose()
        Catch
        End Try

        ' The caller gets either the detached query result or an empty table with no columns and
        ' no rows.
        Return Temp_Table

    End Function
#End Region
End Class
