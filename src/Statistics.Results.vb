Imports System.Data.SQLite
Imports DevExpress.XtraEditors

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Result queries (docs/DATA_LAYOUT.md 3.1, 3.2)"

    ''' <summary>
    ''' A query on Data_Path\Result\Result.db and the values of its parameters: the statistics
    ''' searches pass one to their workers, Read_Job_Result_Data_From_DB runs it.
    ''' </summary>
    Private Class Result_Query
        Public Text As String
        Public Where As String = ""
        Public ReadOnly Parameters As Dictionary(Of String, Object)

        Public Sub New(ByVal Text As String, Optional ByVal Parameters As Dictionary(Of String, Object) = Nothing)
            Me.Text = Text
            Me.Parameters = If(Parameters, New Dictionary(Of String, Object))
        End Sub

        ''' <summary>A parameter holding the value; its name goes into the SQL.</summary>
        Public Function Value(ByVal Item As Object) As String
            Dim Name As String = "@p" & Parameters.Count.ToString()
            Parameters(Name) = Item
            Return Name
        End Function

        ''' <summary>"Column IN (@p0, @p1, ...)" for the values given.</summary>
        Public Function In_List(ByVal Column As String, ByVal Values As IEnumerable(Of String)) As String
            Return Column & " IN (" & String.Join(", ", Values.Select(Function(Item) Value(Item))) & ")"
        End Function

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>UPDATE_TIME as the writer stores it (yyyy/MM/dd-HH:mm:ss) made comparable with "yyyy/MM/dd HH:mm:ss".</summary>
    Private Const Update_Time_Column As String = "(substr(UPDATE_TIME, 1, 10) || ' ' || substr(UPDATE_TIME, 12))"

    ''' <summary>A tightening's time, yyyy-MM-dd HH:mm:ss, from its stored date and time of day.</summary>
    Private Const Tightening_Time_Column As String = "(Tightening_Date || ' ' || Tightening_Hour_Time)"

    ''' <summary>
    ''' The Pset detail tables of a step and the column that holds the step's PROCESS_ID: the
    ''' writers put the result ID first (Pset01 Merge_Result_ID), the search relates each table's
    ''' first column to the master's tenth (PROCESS_ID).
    ''' </summary>
    Private Shared ReadOnly Detail_Tables As String(,) = {
        {"Pset01_Detail_Data", "Merge_Result_ID"}, {"Pset02_Detail_Data", "Key"}, {"Pset03_Detail_Data", "Lot_No"},
        {"Pset04_Detail_Data", "Tray_Code"}, {"Pset05_Detail_Data", "Pset05_Date"}, {"Pset06_Detail_Data", "Job_Identify_Num"},
        {"PSET07_DETAIL", "Detail_RID"}}

    ''' <summary>The values of the ticked items of a filter list.</summary>
    Private Shared Function Checked_Values(ByVal Edit As CheckedComboBoxEdit) As List(Of String)
        Dim Values As New List(Of String)
        For Each Item As DevExpress.XtraEditors.Controls.CheckedListBoxItem In Edit.Properties.Items
            If Item.CheckState = CheckState.Checked AndAlso Item.Value IsNot Nothing Then Values.Add(Item.Value.ToString().Trim())
        Next
        Return Values
    End Function

    ''' <summary>The job results (one row a step) that the result table filters pick.</summary>
    Private Function Result_Table_Query() As Result_Query
        Dim Query As New Result_Query("")
        Query.Where = DataTable_Search_String(Query).Trim()
        ' With the date filter off, the expression begins with the "and" of the next filter.
        If Query.Where.StartsWith("and ", StringComparison.OrdinalIgnoreCase) Then Query.Where = Query.Where.Substring(4).Trim()
        Query.Text = "SELECT * FROM Job_Process_Detail" & If(Query.Where <> "", " WHERE " & Query.Where, "")
        Return Query
    End Function

    ''' <summary>The rows of one Pset detail table that belong to the steps the master query picks.</summary>
    Private Shared Function Detail_Query(ByVal Master As Result_Query, ByVal Index As Integer) As Result_Query
        Return New Result_Query("SELECT * FROM " & Detail_Tables(Index, 0) & " WHERE " & Detail_Tables(Index, 1) &
                                " IN (SELECT PROCESS_ID FROM Job_Process_Detail" & If(Master.Where <> "", " WHERE " & Master.Where, "") & ")", Master.Parameters)
    End Function

    ''' <summary>
    ''' A relation needs the same type on both sides: a detail table whose first column is not text
    ''' (PSET07_DETAIL's INTEGER Detail_RID) gets it as text.
    ''' </summary>
    Private Shared Function Text_Key(ByVal Table As DataTable) As DataTable
        If Table.Columns.Count = 0 OrElse Table.Columns(0).DataType Is GetType(String) Then Return Table
        Dim Text_Table As DataTable = Table.Clone()
        Text_Table.Columns(0).DataType = GetType(String)
        For Each Row As DataRow In Table.Rows
            Text_Table.ImportRow(Row)
        Next
        Return Text_Table
    End Function

    ''' <summary>
    ''' The tightenings the torque filters pick, in the twelve columns the torque worker converts
    ''' (time, eight values, three states), from the Pset01_Detail_Data columns the runtime stores
    ''' them in. The table has no torque or angle limits, so those four stay empty (the capability
    ''' then has limits 0). Tightenings without a torque are left out.
    ''' </summary>
    Private Function Torque_Analysis_Query() As Result_Query
        Dim Query As New Result_Query("")
        Query.Where = "Final_Torque <> ''"
        Dim Filter As String = Torque_Analysis_Search_String(Query)
        If Filter <> "1=1" Then Query.Where &= " AND " & Filter
        Query.Text = "SELECT " & Tightening_Time_Column & " AS Data_Time, Final_Torque AS Torque, '' AS Max_Torque, " &
                     "'' AS Min_Torque, Final_Target_Torque AS Target_Torque, Final_Angle AS Angle, '' AS Max_Angle, " &
                     "'' AS Min_Angle, Target_Angle, Torque_Status, Angle_Status, Tightening_Status " &
                     "FROM Pset01_Detail_Data WHERE " & Query.Where & " ORDER BY 1"
        Return Query
    End Function

    ''' <summary>
    ''' The yield by day of the steps the yield filters pick: the passed steps ("PASS") and the
    ''' failed ones, each as Date and Count.
    ''' </summary>
    Private Function Yield_Analysis_Query(ByVal Passed As Boolean) As Result_Query
        Dim Query As New Result_Query("")
        Dim Conditions As New List(Of String)
        Conditions.Add(If(Passed, "PROCESS_STATUS = 'PASS'", "PROCESS_STATUS <> 'PASS' AND PROCESS_STATUS <> ''"))
        If CType(Statistics_View_Yield_Analysis_Date_AccordionControlElement.ContextButtons(0), DevExpress.Utils.CheckContextButton).Checked Then
            Conditions.Add("substr(UPDATE_TIME, 1, 10) BETWEEN " & Query.Value(Format(Statistics_View_Yield_Analysis_Start_DateEdit.DateTime, "yyyy/MM/dd")) &
                           " AND " & Query.Value(Format(Statistics_View_Yield_Analysis_End_DateEdit.DateTime, "yyyy/MM/dd")))
        End If
        If CType(Statistics_View_Yield_Analysis_Job_Name_AccordionControlElement.ContextButtons(0), DevExpress.Utils.CheckContextButton).Checked Then
            Conditions.Add(Query.In_List("JOB_NAME", Checked_Values(Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit)))
        End If
        Query.Where = String.Join(" AND ", Conditions)
        Query.Text = "SELECT substr(UPDATE_TIME, 1, 10) AS Date, COUNT(*) AS Count FROM Job_Process_Detail WHERE " & Query.Where &
                     " GROUP BY substr(UPDATE_TIME, 1, 10) ORDER BY 1"
        Return Query
    End Function

    ''' <summary>The first column of a filter list's table, the one its items show and stand for.</summary>
    Private Shared Function List_Member(ByVal Table As DataTable) As String
        Return If(Table.Columns.Count > 0, Table.Columns(0).ColumnName, "")
    End Function

#End Region

End Class
