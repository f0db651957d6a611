' Charts daily yield counts and opens a curve viewer for rows picked in a grid. Double-clicking
' the grid gathers values from up to ten selected rows, or from the focused row, and shows them in
' a modal Torque_Curve_Display. The yield search runs in a BackgroundWorker: DoWork reads two
' result tables from the database and copies each into a table with a string Date and an integer
' Count. It then posts both tables as one DataSet to the UI thread, where Yield_Analysis_Display
' binds them to the chart's series. RunWorkerCompleted hides the loading panel and re-enables the
' search button.
Imports TELVIRIX_Logger
Imports System.Data.SQLite
Imports System.Management
Imports Newtonsoft.Json
Imports HslCommunication
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Statistics
    Inherits XtraForm


    Private Sub Pset01_GridView_DoubleClick(sender As Object, e As EventArgs)
        Dim aGrdView As GridView = CType(sender, GridView)

        Dim selectedRows() As Integer = aGrdView.GetSelectedRows()
        Dim Com As String()
        Dim Has_Selected_Rows As Boolean = selectedRows.Length > 0
        If Has_Selected_Rows Then
            Dim count As Short = 0
            ' The selection is capped at ten values; with 15 rows selected, count is 10, so only
            ' the first ten entries of selectedRows are read.
            Dim isFrom10 As Boolean = selectedRows.Length > 10
            If isFrom10 Then
                count = 10
            Else
                count = CShort(selectedRows.Length)
            End If
            Com = New String(count - 1) {}

            For index As Integer = 0 To count - 1
                ' A null cell throws on ToString and is swallowed, so that entry stays Nothing and
                ' the loop continues.
                Try
                    Com(index) = aGrdView.GetRowCellValue(selectedRows(index), m_Language.Strings.Torque_Curve_Display.Com).ToString()
                Catch ex As Exception
                End Try
            Next
        Else
            ' With no selection, the array has one slot, filled from the focused row.
            Com = New String(0) {}
            Try
                Com(0) = aGrdView.GetRowCellValue(aGrdView.FocusedRowHandle, m_Language.Strings.Torque_Curve_Display.Com).ToString()
            Catch ex As Exception
            End Try
        End If

        Dim frm As New Torque_Curve_Display(Com, 0, Nothing)
        ' ShowDialog blocks until the viewer closes, and only then is the form disposed.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub Search_Yield_Analysis_BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Search_Yield_Analysis_BackgroundWorker.DoWork
        ' The passed steps by day, then the failed ones (Yield_Analysis_Query), each Date and Count.
        Dim ID As Result_Query() = CType(e.Argument, Result_Query())
        Dim totalData As DataTable = Read_Job_Result_Data_From_DB(ID(0))
        totalData.TableName = "Job_Result"
        Dim Torque As DataTable = Read_Job_Result_Data_From_DB(ID(1))
        Torque.TableName = Con_NAME.TELVIRIX_Torque
        Dim result As DataTable
        Dim torqueResult As DataTable
        Dim Equal As Boolean = (totalData.Rows.Count >= 0)
        If Equal Then
            ' Clone copies only the schema, so the column types can still be changed before any
            ' rows are added.
            result = totalData.Clone()
            result.Columns(0).DataType = GetType(String)
            result.Columns(1).DataType = GetType(Integer)
            For Each tableRow As DataRow In totalData.Rows
                Dim collectionRow As DataRow = result.NewRow()
                collectionRow("Date") = tableRow("Date")
                collectionRow("Count") = CInt(tableRow("Count"))
                result.Rows.Add(collectionRow)
            Next
        End If
        Dim hasTorque As Boolean = (Torque.Rows.Count >= 0)
        If hasTorque Then
            torqueResult = Torque.Clone()
            torqueResult.Columns(0).DataType = GetType(String)
            torqueResult.Columns(1).DataType = GetType(Integer)
            For Each torqueRow As DataRow In Torque.Rows
                Dim collectionRow As DataRow = torqueResult.NewRow()
                collectionRow("Date") = torqueRow("Date")
                collectionRow("Count") = CInt(torqueRow("Count"))
                torqueResult.Rows.Add(collectionRow)
            Next
        End If
        Dim tolPage As New DataSet()
        tolPage.Tables.AddRange(New DataTable() {result.Copy(), torqueResult.Copy()})
        ' DoWork runs off the UI thread, so the chart update is posted with BeginInvoke and the
        ' DataSet travels as the handler's sender.
        Me.BeginInvoke(New EventHandler(AddressOf Me.Yield_Analysis_Display), New Object() {tolPage})
    End Sub

    Private Sub Search_Yield_Analysis_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Search_Yield_Analysis_BackgroundWorker.RunWorkerCompleted
        Me.Loading_Panel.Visible = False
        Start_Search_BarButtonItem.Enabled = True
    End Sub

    Private Sub Yield_Analysis_Display(ByVal sender As Object, ByVal e As EventArgs)
        Dim results As DataSet = CType(sender, DataSet)
        Dim tabPage As XtraTabPage = Me.XtraTabPage22
        ' Find searches nested controls, and found(0) expects the chart to be present on that tab
        ' page.
        Dim found As Control() = tabPage.Controls.Find("Yield_Analysis_ChartControl", True)
        Dim chart As ChartControl = CType(found(0), ChartControl)
        ' The series are crossed: Series(0) shows the second table and Series(1) shows the first,
        ' each using column 0 as argument and column 1 as value.
        chart.Series(0).DataSource = results.Tables(1)
        chart.Series(0).ArgumentDataMember = results.Tables(1).Columns(0).ColumnName
        chart.Series(0).ValueDataMembers(0) = results.Tables(1).Columns(1).ColumnName
        chart.Series(1).DataSource = results.Tables(0)
        chart.Series(1).ArgumentDataMember = results.Tables(0).Columns(0).ColumnName
        chart.Series(1).ValueDataMembers(0) = results.Tables(0).Columns(1).ColumnName
    End Sub
End Class
