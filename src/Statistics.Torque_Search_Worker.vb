' Runs a torque search on a background worker. DoWork reads the query's rows, copies them into a
' table typed for display, and hands that table to Torque_Analysis_Display on the UI thread
' through Invoke. RunWorkerCompleted then enables the ribbon and the search button whether or not
' rows were found.
Imports System.ComponentModel

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Search_Torque_Analysis_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Search_Torque_Analysis_BackgroundWorker.DoWork
        Dim Cmd As String
        Dim Data_Table As DataTable
        Dim Need_Read_DB As Boolean
        Dim New_DataTable As DataTable
        Dim DR As DataRow
        Dim New_Row As DataRow

        ' The tightenings of Torque_Analysis_Query: time, eight values, three states.
        Dim Query As Result_Query = CType(e.Argument, Result_Query)
        Cmd = Query.Text

        Data_Table = Read_Job_Result_Data_From_DB(Query)
        ' An empty result ends DoWork without calling the display, but RunWorkerCompleted still
        ' runs afterwards.
        Need_Read_DB = (Data_Table.Rows.Count > 0)

        If Not Need_Read_DB Then
            Exit Sub
        End If

        ' Clone copies only the schema and no rows, so the column types can still be changed here.
        ' Changing the type of a column that already holds rows throws.
        New_DataTable = Data_Table.Clone()
        New_DataTable.Columns(0).DataType = GetType(String)
        New_DataTable.Columns(1).DataType = GetType(Single)
        New_DataTable.Columns(2).DataType = GetType(Single)
        New_DataTable.Columns(3).DataType = GetType(Single)
        New_DataTable.Columns(4).DataType = GetType(Single)
        New_DataTable.Columns(5).DataType = GetType(Single)
        New_DataTable.Columns(6).DataType = GetType(Single)
        New_DataTable.Columns(7).DataType = GetType(Single)
        New_DataTable.Columns(8).DataType = GetType(Single)
        New_DataTable.Columns(9).DataType = GetType(String)
        New_DataTable.Columns(10).DataType = GetType(String)
        New_DataTable.Columns(11).DataType = GetType(String)

        ' The values are stored as text: a blank or non-numeric one (a tool that reports no
        ' limit) is left empty instead of ending the search.
        For Each DR In Data_Table.Rows
            New_Row = New_DataTable.NewRow()
            New_Row(0) = CStr(DR(0))
            For Column_Index As Integer = 1 To 8
                ' For example, the text "12.5" becomes 12.5, while a blank cell fails IsNumeric
                ' and stays DBNull.
                If IsNumeric(DR(Column_Index)) Then New_Row(Column_Index) = CSng(DR(Column_Index))
            Next
            For Column_Index As Integer = 9 To 11
                New_Row(Column_Index) = DR(Column_Index).ToString()
            Next
            New_DataTable.Rows.Add(New_Row)
        Next

        ' Invoke runs the display on the UI thread and blocks this worker until the display
        ' returns.
        Invoke(New EventHandler(AddressOf Torque_Analysis_Display), New_DataTable)
    End Sub

    Private Sub Search_Torque_Analysis_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Search_Torque_Analysis_BackgroundWorker.RunWorkerCompleted
        ' This runs after DoWork ends, including the early exit on no rows, so both controls are
        ' enabled again on every outcome.
        Me.RibbonControl.Enabled = True
        Start_Search_BarButtonItem.Enabled = True
    End Sub
End Class
