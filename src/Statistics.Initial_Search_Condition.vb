' Sets up the search filters of the statistics form and fills them from the result database.
' Initial_Search_Condition does its work only while Data_Display_Signal is false. It collapses the
' navigation pane and the three accordions and resets the start and end date editors. It then
' loads users, job names and tool serials into the checked combo boxes, with every item checked,
' before building the job-barcode table, showing the first page and starting Statistics_Timer.
' Read_User_Name_From_DB supplies the user list from SQLite.
Imports DevExpress.Utils.Filtering.Internal
Imports DevExpress.XtraEditors.CodeCompletion
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit.Model
Imports Newtonsoft.Json
Imports System.Data.SQLite
Imports System.Xml.XPath
Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Initial_Search_Condition()
        '初始化數據，生成工單日期，截止日期
        Dim User_DataTable As DataTable
        Dim job_index As Boolean
        Dim User_Index As Integer
        Dim User_Item_Index As Integer
        Dim Torque_User_Index As Integer
        Dim Job_Item_Index As Integer
        Dim Yield_Job_Item_Index As Integer
        Dim Job_Name_DataTable As DataTable
        Dim jobname_Bool As Boolean
        Dim Job_Barcode_Info_Bool As Boolean
        Dim Tool_Serial_Item_Index As Integer
        Dim Tool_Serial_DataTable As DataTable

        ' Data_Display_Signal is set only at the end of this block, so later calls skip the setup.
        ' If an exception is thrown before that, the flag stays false and the next call repeats
        ' everything.
        If Not Data_Display_Signal Then
            Statistics_NavBarControl.ActiveGroup = Statistics_View_NavBarGroup
            Statistics_NavBarControl.OptionsNavPane.NavPaneState = DevExpress.XtraNavBar.NavPaneState.Collapsed
            Statistics_View_DataTable_AccordionControl.CollapseAll()
            Statistics_View_Yield_Analysis_AccordionControl.CollapseAll()
            Statistics_View_Torque_Analysis_AccordionControl.CollapseAll()
            '清除查詢界面，初始為“全部”
            Statistics_View_DataTable_Start_DateEdit.Text = Format(Now, "") & ""
            Statistics_View_DataTable_End_DateEdit.Text = Format(Now, "") & ""
            Statistics_View_Yield_Analysis_Start_DateEdit.Text = Format(Now, "") & ""
            Statistics_View_Yield_Analysis_End_DateEdit.Text = Format(Now, "") & ""
            Statistics_View_Torque_Analysis_Start_DateEdit.Text = Format(Now, "") & ""
            Statistics_View_Torque_Analysis_End_DateEdit.Text = Format(Now, "") & ""

            User_DataTable = Read_User_Name_From_DB()
            ' Read_User_Name_From_DB returns an empty table rather than Nothing when the database
            ' cannot be opened. With no rows, the three user combos keep whatever they held
            ' before.
            job_index = User_DataTable.Rows.Count > 0
            ' The lists show and stand for the one column their reader selects (the given member
            ' names are hidden, blank).
            If job_index Then
                ' Binding is followed by RefreshEditValue, and then each item in Properties.Items
                ' is checked, so every user starts selected. For example, 3 items are checked at
                ' indices 0 to 2, while 0 items gives a loop from 0 to -1 that does nothing.
                Statistics_View_DataTable_User_CheckedComboBoxEdit.Properties.DataSource = User_DataTable
                Statistics_View_DataTable_User_CheckedComboBoxEdit.Properties.DisplayMember = List_Member(User_DataTable)
                Statistics_View_DataTable_User_CheckedComboBoxEdit.Properties.ValueMember = List_Member(User_DataTable)
                Statistics_View_DataTable_User_CheckedComboBoxEdit.RefreshEditValue()
                For User_Index = 0 To Statistics_View_DataTable_User_CheckedComboBoxEdit.Properties.Items.Count - 1
                    Statistics_View_DataTable_User_CheckedComboBoxEdit.Properties.Items(User_Index).CheckState = CheckState.Checked
                Next

                ' The yield-analysis tab is bound to the same User_DataTable instance as the
                ' data-table tab, with the same all-checked default.
                Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit.Properties.DataSource = User_DataTable
                Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit.Properties.DisplayMember = List_Member(User_DataTable)
                Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit.Properties.ValueMember = List_Member(User_DataTable)
                Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit.RefreshEditValue()
                For User_Item_Index = 0 To Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit.Properties.Items.Count - 1
                    Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit.Properties.Items(User_Item_Index).CheckState = CheckState.Checked
                Next

                ' The torque-analysis tab is the third consumer of the same user table.
                Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit.Properties.DataSource = User_DataTable
                Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit.Properties.DisplayMember = List_Member(User_DataTable)
                Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit.Properties.ValueMember = List_Member(User_DataTable)
                Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit.RefreshEditValue()
                For Torque_User_Index = 0 To Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit.Properties.Items.Count - 1
                    Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit.Properties.Items(Torque_User_Index).CheckState = CheckState.Checked
                Next
            End If

            Job_Name_DataTable = Read_Job_Name_From_DB()
            jobname_Bool = Job_Name_DataTable.Rows.Count > 0
            If jobname_Bool Then
                ' Job names fill only the data-table and yield tabs; the torque tab gets a
                ' tool-serial list instead.
                Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit.Properties.DataSource = Job_Name_DataTable
                Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit.Properties.DisplayMember = List_Member(Job_Name_DataTable)
                Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit.Properties.ValueMember = List_Member(Job_Name_DataTable)
                Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit.RefreshEditValue()
                For Job_Item_Index = 0 To Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit.Properties.Items.Count - 1
                    Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit.Properties.Items(Job_Item_Index).CheckState = CheckState.Checked
                Next

                Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit.Properties.DataSource = Job_Name_DataTable
                Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit.Properties.DisplayMember = List_Member(Job_Name_DataTable)
                Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit.Properties.ValueMember = List_Member(Job_Name_DataTable)
                Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit.RefreshEditValue()
                For Yield_Job_Item_Index = 0 To Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit.Properties.Items.Count - 1
                    Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit.Properties.Items(Yield_Job_Item_Index).CheckState = CheckState.Checked
                Next
            End If

            Tool_Serial_DataTable = Read_Tool_Serial_From_DB()
            Job_Barcode_Info_Bool = Tool_Serial_DataTable.Rows.Count > 0
            If Job_Barcode_Info_Bool Then
                ' Items are cleared first because this list is built by hand rather than through
                ' DataSource, so any earlier entries would otherwise stay.
                Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit.Properties.Items.Clear()
                For Tool_Serial_Item_Index = 0 To Tool_Serial_DataTable.Rows.Count - 1
                    ' Each item's text is the text of column 0 followed by the text of column 1
                    ' when the table has a second column. A single-column table yields column 0
                    ' alone. The True argument adds the item already checked.
                    Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit.Properties.Items.Add(Tool_Serial_DataTable.Rows(Tool_Serial_Item_Index).ItemArray(0).ToString() & "" & If(Tool_Serial_DataTable.Columns.Count > 1, Tool_Serial_DataTable.Rows(Tool_Serial_Item_Index).ItemArray(1).ToString(), ""), True)
                Next
            End If

            '顯示工單信息
            Create_Search_Condition_Job_Barcode_Datatable()
            ' The job-barcode table is built before New_Page(0) shows the first page, and only
            ' then does the timer start.
            New_Page(0)
            Statistics_Timer.Enabled = True
            Data_Display_Signal = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the distinct USER_NAME values of the job results, or an empty table if the database
    ''' cannot be opened; it never returns Nothing, so callers can read Rows.Count directly.
    ''' </summary>
    Private Function Read_User_Name_From_DB() As DataTable
        Dim SearchJobBarcodeDBCN As SQLiteConnection
        Dim SearchConditionConStr As String
        Dim JobBarcodeSQLiteDataAdapter As SQLiteDataAdapter
        Dim JobBarcodeSQL As String
        Dim JobBarcodeDS As DataSet
        Dim User_DataTable As DataTable
        Dim JobName_Tool_Serial As Boolean
        ' The users who stored results (Result.db / Job_Process_Detail, docs/DATA_LAYOUT.md 3.1).
        SearchConditionConStr = "data source= " & Data_Path & DB_File_Name
        SearchJobBarcodeDBCN = New SQLiteConnection(SearchConditionConStr)
        ' Any exception from Open is swallowed; success is judged afterwards from the connection
        ' state.
        Try
            SearchJobBarcodeDBCN.Open()
        Catch ex As Exception
        End Try
        JobName_Tool_Serial = SearchJobBarcodeDBCN.State = ConnectionState.Open
        If JobName_Tool_Serial Then
            JobBarcodeSQL = "SELECT DISTINCT USER_NAME FROM Job_Process_Detail"
            JobBarcodeDS = New DataSet
            JobBarcodeSQLiteDataAdapter = New SQLiteDataAdapter
            JobBarcodeSQLiteDataAdapter.SelectCommand = New SQLiteCommand(JobBarcodeSQL, SearchJobBarcodeDBCN)
            ' Fill_Or_Dispose receives the connection as well as the adapter and data set.
            Fill_Or_Dispose(JobBarcodeSQLiteDataAdapter, JobBarcodeDS, SearchJobBarcodeDBCN)
            ' The filled table is kept by reference, while the command, adapter and data set are
            ' disposed below.
            User_DataTable = JobBarcodeDS.Tables(0)
            JobBarcodeSQLiteDataAdapter.SelectCommand.Dispose()
            JobBarcodeSQLiteDataAdapter.Dispose()
            JobBarcodeDS.Dispose()
        Else
            ' A failed open gives a new, empty table, so callers can check Rows.Count without a
            ' null test.
            User_DataTable = New DataTable
        End If
        ' Close and Dispose run on both branches, inside their own Try, so a failure there does
        ' not escape the function.
        Try
            '可能会有异常，但我们要确保连接关闭
            SearchJobBarcodeDBCN.Close()
            SearchJobBarcodeDBCN.Dispose()
        Catch ex As Exception
        End Try
        ' Assigning to the function name sets the return value.
        Read_User_Name_From_DB = User_DataTable
    End Function
End Class
