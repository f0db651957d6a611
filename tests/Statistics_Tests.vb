Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Reflection

''' <summary>
''' The statistics window as the runtime opens it (New Statistics) on a Result.db holding two
''' jobs' steps and tightenings in the writers' columns; its searches run their workers' DoWork on
''' the test's thread.
''' </summary>
<Collection("Login")>
Public Class Statistics_Tests
    Implements IDisposable

    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public
    ''' <summary>
    ''' Each test gets its own folder, because the constructor runs once per test. Result.db and the
    ''' other databases the tests create all sit under it, and Dispose deletes the whole tree.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "Statistics_Tests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The day is read once, so the rows the tests insert and the dates their assertions expect use
    ''' the same string.
    ''' </summary>
    Private ReadOnly Today As String = Format(Now, "yyyy/MM/dd")
    Private ReadOnly Form As TELVIRIX.Statistics

    ''' <summary>
    ''' Builds a fresh Result.db from the template and fills it before the form is created, because
    ''' the form reads the database when it is built.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "Result"))
        Dim Result_DB As String = Path.Combine(Folder, "Result", "Result.db")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template", "Result.db"), Result_DB)
        ' Job 1 passed yesterday and failed today (12.6 above its 12.0 maximum); job 2 passed today.
        Using Connection As New SQLiteConnection("Data Source=" & Result_DB)
            Connection.Open()
            ' There are three steps. W-1 (yesterday, Wheel, PASS) has two torques. W-2 (today,
            ' Wheel, FAIL) has three. D-1 (today, Door, PASS) has one. That makes six tightenings,
            ' four of them dated today.
            Step_Row(Connection, Format(Now.AddDays(-1), "yyyy/MM/dd"), "Wheel", "W-1", "PASS", "P1", {10.1, 9.9})
            Step_Row(Connection, Today, "Wheel", "W-2", "FAIL", "P2", {10.4, 9.6, 12.6})
            Step_Row(Connection, Today, "Door", "D-1", "PASS", "P3", {5.0})
        End Using
        ' Program.Data_Path is pointed at Folder before the form is built, so the form finds
        ' Folder\Result\Result.db rather than the station's real data.
        GetType(TELVIRIX.Statistics).Assembly.GetType("TELVIRIX.Program").GetField("Data_Path", BindingFlags.Static Or Flags).SetValue(Nothing, Folder)
        Form = New TELVIRIX.Statistics()
        ' Reading Handle creates the form's window without showing it. The value itself is never
        ' used.
        Dim Handle As IntPtr = Form.Handle
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is stopped and disposed first. ClearAllPools then releases the SQLite files
        ' that pooled connections still hold open, and only after that can Directory.Delete remove
        ' them.
        Stop_Screen(Form)
        Form.Dispose()
        SQLiteConnection.ClearAllPools()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>A step of Job_Process_Detail and its tightenings, in the columns the runtime stores them in.</summary>
    Private Shared Sub Step_Row(Connection As SQLiteConnection, Day As String, Job As String, Code As String, Status As String, ID As String, Torques As Double())
        Using Command As New SQLiteCommand("INSERT INTO Job_Process_Detail (UPDATE_TIME, USER_NAME, JOB_NAME, JOB_CODE, PROCESS_STATUS, PROCESS_ID) VALUES (@t, 'administrator', @j, @c, @s, @i)", Connection)
            Command.Parameters.AddWithValue("@t", Day & "-08:00:00") : Command.Parameters.AddWithValue("@j", Job)
            Command.Parameters.AddWithValue("@c", Code) : Command.Parameters.AddWithValue("@s", Status) : Command.Parameters.AddWithValue("@i", ID)
            Command.ExecuteNonQuery()
        End Using
        For Each Torque In Torques
            ' Each torque becomes one tightening whose Merge_Result_ID is the step's PROCESS_ID,
            ' which is how a step finds its detail rows. Tightening_Date uses dashes instead of
            ' slashes.
            Using Command As New SQLiteCommand("INSERT INTO Pset01_Detail_Data (Merge_Result_ID, Tightening_Date, Tightening_Hour_Time, Tool_Serial_Number, Final_Target_Torque, Final_Torque, Torque_Status, Tightening_Status) VALUES (@i, @t, '08:00:00', 'TS-1', '10.5', @q, @s, @s)", Connection)
                Command.Parameters.AddWithValue("@i", ID) : Command.Parameters.AddWithValue("@t", Day.Replace("/", "-"))
                ' The torque is written with the invariant culture, so 10.1 never becomes "10,1".
                ' Both status columns take OK up to 12 and NG above it, so only 12.6 is NG.
                Command.Parameters.AddWithValue("@q", Torque.ToString(Globalization.CultureInfo.InvariantCulture)) : Command.Parameters.AddWithValue("@s", If(Torque <= 12, "OK", "NG"))
                Command.ExecuteNonQuery()
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Args reaches Invoke as the handler's parameter list. Call_Private("X") passes an empty list,
    ''' while Call_Private("X", Nothing, e) passes sender and e. A Sub returns Nothing.
    ''' </summary>
    Private Function Call_Private(Name As String, ParamArray Args As Object()) As Object
        Return GetType(TELVIRIX.Statistics).GetMethod(Name, Flags).Invoke(Form, Args)
    End Function

    ''' <summary>
    ''' CType throws if the member holds a different type than T.
    ''' </summary>
    Private Function Field(Of T)(Name As String) As T
        ' WithEvents fields are properties.
        Return CType(GetType(TELVIRIX.Statistics).GetProperty(Name, Flags).GetValue(Form), T)
    End Function

    ''' <summary>
    ''' Checking the element's first context button switches that filter on for the next
    ''' Result_Table_Query. The cast fails if that button is not a CheckContextButton.
    ''' </summary>
    Private Sub Check_Filter(Element As String)
        CType(Field(Of DevExpress.XtraBars.Navigation.AccordionControlElement)(Element).ContextButtons(0), DevExpress.Utils.CheckContextButton).Checked = True
    End Sub

    ''' <summary>
    ''' The result table: the job list comes from the stored steps; today's date and the job
    ''' Wheel pick its one step of today, with that step's three tightenings as its detail rows.
    ''' </summary>
    <Fact>
    Public Sub Result_Table_Lists_The_Steps_The_Date_And_Job_Filters_Pick()
        ' The job list holds only the jobs of the stored steps, Wheel and Door. Door is unchecked
        ' below, so Wheel is the only job left.
        Dim Jobs = Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)("Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit")
        Assert.Equal({"Wheel", "Door"}, Jobs.Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem).Select(Function(i) i.Value.ToString()).ToArray())
        Jobs.Properties.Items(1).CheckState = CheckState.Unchecked
        Check_Filter("Statistics_View_DataTable_Job_Name_AccordionControlElement")
        Check_Filter("Statistics_View_DataTable_Date_AccordionControlElement")
        ' With the date and job filters on, W-1 drops out as yesterday's and D-1 drops out as a
        ' Door step, which leaves W-2.
        Field(Of DevExpress.XtraEditors.ComboBoxEdit)("Statistics_View_DataTable_Date_Type_ComboBoxEdit").SelectedIndex = 0

        ' Result_Table_Query builds the query on the test's thread. It becomes the argument of
        ' DoWork, which then runs synchronously with no sender, just as the worker would run it.
        Call_Private("Search_DataTable_BackgroundWorker_DoWork", Nothing, New DoWorkEventArgs(Call_Private("Result_Table_Query")))

        ' Controls.Find searches every nested control. Indexing with (0) throws if the grid is
        ' missing.
        Dim Grid = CType(Form.Controls.Find("Statistics_View_DataTable_GridControl", True)(0), DevExpress.XtraGrid.GridControl)
        Dim Master As DataTable = CType(Grid.DataSource, DataTable)
        Assert.Equal({"W-2"}, Master.Rows.Cast(Of DataRow).Select(Function(r) r("JOB_CODE").ToString()).ToArray())
        ' W-2's three tightenings (10.4, 9.6 and 12.6) are linked to it through the named
        ' relation.
        Assert.Equal(3, Master.Rows(0).GetChildRows("Job_Inspection_Result_Supervisor_Information").Length)
    End Sub

    ''' <summary>The barcode filter: a barcode typed into its grid picks just the steps of that barcode.</summary>
    <Fact>
    Public Sub Barcode_Filter_Picks_The_Steps_Of_The_Typed_Barcode()
        ' The barcode grid hosts exactly one DataGridView (Single throws otherwise), and its first
        ' row already exists. The code typed into column 1 becomes the barcode condition.
        Field(Of DevExpress.XtraGrid.GridControl)("Statistics_View_DataTable_Job_Barcode_GridControl").Controls.OfType(Of DataGridView)().Single().Rows(0).Cells(1).Value = "W-2"
        Check_Filter("Statistics_View_DataTable_Job_Barcode_AccordionControlElement")

        ' Only the barcode filter is on, so W-2 must be the only step returned.
        Call_Private("Search_DataTable_BackgroundWorker_DoWork", Nothing, New DoWorkEventArgs(Call_Private("Result_Table_Query")))

        Dim Grid = CType(Form.Controls.Find("Statistics_View_DataTable_GridControl", True)(0), DevExpress.XtraGrid.GridControl)
        Assert.Equal({"W-2"}, CType(Grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("JOB_CODE").ToString()).ToArray())
    End Sub

    ''' <summary>The barcode filter editor's buttons: the first adds a row, the second deletes the focused one.</summary>
    <Fact>
    Public Sub Barcode_Filter_Rows_Are_Added_And_Deleted_By_Its_Editor_Buttons()
        ' The grid starts with one row. Two clicks on button 0 make three rows, indexes 0 to 2,
        ' which are named B-0 to B-2 below.
        Dim Edit = Field(Of DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)("Statistics_View_DataTable_Job_Barcode_RepositoryItemButtonEdit")
        Dim Grid = Field(Of DevExpress.XtraGrid.GridControl)("Statistics_View_DataTable_Job_Barcode_GridControl")
        ' Rows is the live collection of the table behind the grid, so it also shows the deletion
        ' made by button 1.
        Dim Rows = CType(Grid.DataSource, DataTable).Rows
        Edit.RaiseButtonClick(Nothing, Edit.Buttons(0))
        Edit.RaiseButtonClick(Nothing, Edit.Buttons(0))
        For i = 0 To 2
            Rows(i)("Condition_Value") = "B-" & i
        Next

        ' Focusing row 1 makes B-1 the row that button 1 deletes, which leaves B-0 and B-2.
        CType(Grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 1
        Edit.RaiseButtonClick(Nothing, Edit.Buttons(1))

        Assert.Equal({"B-0", "B-2"}, Rows.Cast(Of DataRow).Select(Function(r) r("Condition_Value").ToString()).ToArray())
    End Sub

    ''' <summary>
    ''' Export: the format picked in the export panel stays picked when a navigation group refills the
    ''' view list beside it; CSV writes the rows the result table shows (the save dialog answered).
    ''' </summary>
    <Fact>
    Public Sub Export_Writes_The_Shown_Rows_In_The_Format_Picked_Beside_The_View()
        ' No filter is checked, so the search returns all three steps. The export should then hold
        ' W-1, W-2 and D-1 in that order.
        Call_Private("Search_DataTable_BackgroundWorker_DoWork", Nothing, New DoWorkEventArgs(Call_Private("Result_Table_Query")))
        Dim Format_List = Field(Of DevExpress.XtraEditors.ComboBoxEdit)("Export_Data_Format_ComboBox")
        ' IndexOf returns -1 if "CSV" is missing, which would leave no format selected.
        Format_List.SelectedIndex = Format_List.Properties.Items.IndexOf("CSV")
        Dim Groups = Field(Of DevExpress.XtraNavBar.NavBarControl)("Statistics_View_NavBarControl")
        ' Switching to group 1 and back to group 0 refills the view list beside the format list.
        ' The export must still use CSV afterwards.
        Groups.ActiveGroup = Groups.Groups(1)
        Groups.ActiveGroup = Groups.Groups(0)
        Dim Csv_File As String = Path.Combine(Folder, "Export.csv")

        ' The file dialog is answered with Csv_File only while the export button's handler runs.
        Using Answer_File_Dialog(Csv_File)
            Call_Private("Export_Data_Format_Confirm_SimpleButton_Click", Nothing, EventArgs.Empty)
        End Using

        Dim Lines = File.ReadAllLines(Csv_File)
        ' The header is searched for JOB_CODE rather than using a fixed index. A plain comma split
        ' is enough because no stored value contains a comma.
        Dim Code As Integer = Array.IndexOf(Lines(0).Split(","c), "JOB_CODE")
        Assert.Equal({"W-1", "W-2", "D-1"}, Lines.Skip(1).Select(Function(l) l.Split(","c)(Code)).ToArray())
    End Sub

    ''' <summary>A search with no match lists nothing (an empty table, no error).</summary>
    <Fact>
    Public Sub Result_Search_Without_A_Match_Shows_An_Empty_Table()
        ' The barcode filter is on, but no barcode has been typed, so no step matches. The grid
        ' must still get a DataTable, just an empty one.
        Check_Filter("Statistics_View_DataTable_Job_Barcode_AccordionControlElement")
        Dim Query As Object = Call_Private("Result_Table_Query")
        Call_Private("Search_DataTable_BackgroundWorker_DoWork", Nothing, New DoWorkEventArgs(Query))
        Dim Grid = CType(Form.Controls.Find("Statistics_View_DataTable_GridControl", True)(0), DevExpress.XtraGrid.GridControl)
        Assert.Equal(0, CType(Grid.DataSource, DataTable).Rows.Count)
    End Sub

    ''' <summary>
    ''' The torque analysis of a new torque page: the figures of the stored torques (six
    ''' tightenings, target 10.5; Pset01_Detail_Data keeps no limits).
    ''' </summary>
    <Fact>
    Public Sub Torque_Analysis_Shows_The_Capability_Of_The_Stored_Torques()
        ' Tab index 2 is selected and New_Page is given the same index before the torque query is
        ' built.
        Field(Of DevExpress.XtraTab.XtraTabControl)("Statistics_View_XtraTabControl").SelectedTabPageIndex = 2
        Call_Private("New_Page", 2)

        Call_Private("Search_Torque_Analysis_BackgroundWorker_DoWork", Nothing, New DoWorkEventArgs(Call_Private("Torque_Analysis_Query")))

        Dim Label = Function(Name As String) Form.Controls.Find(Name, True)(0).Text
        ' The expected mean comes from the program's own CPK class, fed with the same six torques
        ' and limits 0 and 0, so the check compares the label's text against that class's result.
        Dim Expected As New TELVIRIX.CPK
        Expected.Populate_Analysis({10.1, 9.9, 10.4, 9.6, 12.6, 5.0}, 0, 0)
        ' The six torques are 2 + 3 + 1 across the steps, with a maximum of 12.6 and a minimum of
        ' 5.0, which CStr shows as "5".
        Assert.Equal("6", Label("SPG_PageCount"))
        Assert.Equal({CStr(Expected.Mean), "12.6", "5"}, {Label("Statistics_View_Torque_Mean_label"), Label("Statistics_View_Torque_Max_label"), Label("Statistics_View_Torque_Min_label")})
        ' The target is 10.5, and the limits show as 0 - 0 because the stored rows carry none.
        Assert.Equal("10.5 (0 - 0)", Label("Statistics_View_Torque_Limits_label"))
    End Sub
    ''' <summary>
    ''' Upload: the job synchronizer picks the rows not yet synced; with no SQL Server to take them
    ''' the round fails and they stay pending; marking sets exactly the picked rows synced.
    ''' </summary>
    <Fact>
    Public Sub Job_Synchronizer_Picks_The_Unsynced_Rows_And_Marks_Only_Those()
        Dim DB As String = Path.Combine(Folder, "Sync.db")
        Dim Columns As String = "ProcessStartTime, SN, WorkID, JobProcessKey, ProcessOP, ProcessID, AssignTime, ProcessEndTime, LineCode, AssignKey, ProcessName, ModelName, ShiftName, PackStr, ProcessRunTime, Remark, ResultFlag, RetryCount, ProcessState, PackTime, StationName, StationIP, Operator, WorkState, Reserve1, Reserve2, Reserve3"
        Using Connection As New SQLiteConnection("Data Source=" & DB)
            Connection.Open()
            ' Rows A and C are unsynced (Synced = 0) and B is synced (1). Only ID, SN and Synced
            ' are filled.
            Using Command As New SQLiteCommand("CREATE TABLE JobProcess (ID INTEGER PRIMARY KEY, " & Columns & ", Synced INTEGER); INSERT INTO JobProcess (ID, SN, Synced) VALUES (1, 'A', 0), (2, 'B', 1), (3, 'C', 0);", Connection)
                Command.ExecuteNonQuery()
            End Using
        End Using
        Dim Sync As New TELVIRIX.JobProcessSynchronizer(DB, "Data Source=127.0.0.1,1;Connect Timeout=1;User ID=x;Password=y")
        ' Invoke takes 1000 as the batch limit. Both unsynced rows fit, so A and C come back and B
        ' does not.
        Dim Pending As DataTable = CType(GetType(TELVIRIX.JobProcessSynchronizer).GetMethod("LoadPendingFromSqlite", Flags).Invoke(Sync, {1000}), DataTable)
        Assert.Equal({"A", "C"}, Pending.Rows.Cast(Of DataRow).Select(Function(r) r("SN").ToString()).ToArray())

        Assert.ThrowsAny(Of Exception)(Sub() Sync.SyncOnce())
        ' The flags are read in ID order, so "0,1,0" maps to rows A, B and C.
        Dim Synced = Function() As String
                         Using Connection As New SQLiteConnection("Data Source=" & DB)
                             Connection.Open()
                             Return CStr(New SQLiteCommand("SELECT group_concat(Synced) FROM (SELECT Synced FROM JobProcess ORDER BY ID)", Connection).ExecuteScalar())
                         End Using
                     End Function
        ' The failed round changed no flag, so A and C are still pending.
        Assert.Equal("0,1,0", Synced())

        ' Only the rows in Pending are marked, so B's flag of 1 is left as it was.
        GetType(TELVIRIX.JobProcessSynchronizer).GetMethod("MarkRowsUploadedInSqlite", Flags).Invoke(Sync, {Pending})
        Assert.Equal("1,1,1", Synced())
    End Sub
    ''' <summary>
    ''' Curve upload: a round picks at most its batch of the pending curve rows, with their ErrorId,
    ''' turns their integer version into the server's 8-byte row version, and marks exactly the picked
    ''' rows uploaded (SqlRowUpdatedAt = RowUpdatedAt).
    ''' </summary>
    <Fact>
    Public Sub Curve_Synchronizer_Uploads_A_Batch_Of_Pending_Rows_And_Marks_Only_Those()
        Dim DB As String = Path.Combine(Folder, "Curve.db")
        Using Connection As New SQLiteConnection("Data Source=" & DB)
            Connection.Open()
            ' Rows whose RowUpdatedAt differs from SqlRowUpdatedAt, or whose SqlRowUpdatedAt is
            ' NULL, are pending: S1 (5 vs NULL), S3 (9 vs 4) and S4 (2 vs NULL). S2 (6 vs 6) is
            ' not.
            Using Command As New SQLiteCommand("CREATE TABLE CurveData (SequenceId TEXT, VisionId INTEGER, CommandType TEXT, Content TEXT, Remark TEXT, ErrorId INTEGER, TestTime TEXT, TestDate TEXT, field1 TEXT, field2 INTEGER, RowCreatedAt INTEGER, RowUpdatedAt INTEGER, SqlRowUpdatedAt INTEGER); " &
                                              "INSERT INTO CurveData (SequenceId, ErrorId, TestDate, RowUpdatedAt, SqlRowUpdatedAt) VALUES ('S1', 7, '2024-05-01 08:00:00', 5, NULL), ('S2', 8, '2024-05-01 08:00:01', 6, 6), ('S3', 9, '2024-05-01 08:00:02', 9, 4), ('S4', 3, '2024-05-01 08:00:03', 2, NULL);", Connection)
                Command.ExecuteNonQuery()
            End Using
        End Using
        Dim Sync As New TELVIRIX.CurveDataSynchronizer(DB, "Data Source=127.0.0.1,1;Connect Timeout=1;User ID=x;Password=y")
        ' The batch of 2 takes S1 and S3 out of the three pending rows, together with their
        ' ErrorId, and leaves S4 out.
        Dim Pending As DataTable = CType(GetType(TELVIRIX.CurveDataSynchronizer).GetMethod("LoadPendingFromSqlite", Flags).Invoke(Sync, {2}), DataTable)
        Assert.Equal({"S1:7", "S3:9"}, Pending.Rows.Cast(Of DataRow).Select(Function(r) r("SequenceId").ToString() & ":" & r("ErrorId").ToString()).ToArray())

        ' The copy for the server is built before the bulk copy needs its connection (none here).
        Dim Thrown As Exception = Record.Exception(Sub() GetType(TELVIRIX.CurveDataSynchronizer).GetMethod("InsertRowsToSqlServer_ByBulkCopy", Flags).Invoke(Sync, {Pending, Nothing, Nothing}))
        ' Invoke wraps the method's own exception in a TargetInvocationException, so its inner
        ' exception is the one checked. Because Record.Exception returns Nothing when nothing is
        ' thrown, the call is also required to fail.
        Assert.IsNotType(Of InvalidCastException)(Thrown.InnerException)

        ' After marking, S1 holds 5 and S3 holds 9, each copied from its RowUpdatedAt. S2 keeps 6,
        ' and S4 stays NULL, shown as empty.
        GetType(TELVIRIX.CurveDataSynchronizer).GetMethod("MarkRowsUploadedInSqlite", Flags).Invoke(Sync, {Pending})
        Using Connection As New SQLiteConnection("Data Source=" & DB)
            Connection.Open()
            Assert.Equal("S1=5,S2=6,S3=9,S4=", CStr(New SQLiteCommand("SELECT group_concat(SequenceId || '=' || IFNULL(SqlRowUpdatedAt, ''), ',') FROM (SELECT * FROM CurveData ORDER BY SequenceId)", Connection).ExecuteScalar()))
        End Using
    End Sub
    ''' <summary>
    ''' The curves of a result as the result table's double-click opens them: the step's PROCESS_ID
    ''' picks its Curve_Data rows, whose angle and torque values become the curve's points.
    ''' </summary>
    <Fact>
    Public Sub Curve_Viewer_Plots_The_Stored_Curve_Of_A_Result()
        Dim Curve_DB As String = Path.Combine(Folder, "Result", "Curve_Data.db")
        ' The curve database is placed under Folder\Result, beside the Result.db that Data_Path
        ' leads to.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template", "Curve_Data.db"), Curve_DB)
        Using Connection As New SQLiteConnection("Data Source=" & Curve_DB)
            Connection.Open()
            ' P2's angle and torque lists pair up by position. P1's row must not appear in the
            ' chart.
            Using Command As New SQLiteCommand("INSERT INTO Curve_Data (Result_ID, Curve_Data, Curve_Type) VALUES ('P2', '0,10,20', 'Angle'), ('P2', '0,4.5,9.6', 'Torque'), ('P1', '0,5', 'Angle')", Connection)
                Command.ExecuteNonQuery()
            End Using
        End Using
        Using Viewer As New TELVIRIX.Torque_Curve_Display({"P2"}, 0, Nothing)
            Dim Run = Sub(Name As String, Args As EventArgs) GetType(TELVIRIX.Torque_Curve_Display).GetMethod(Name, Flags).Invoke(Viewer, {Nothing, Args})
            ' DoWork runs first and RunWorkerCompleted second, both on the test's thread, as the
            ' worker would call them.
            Run("Chart_Display_BackgroundWorker_DoWork", New DoWorkEventArgs(Nothing))
            Run("Chart_Display_BackgroundWorker_RunWorkerCompleted", New RunWorkerCompletedEventArgs(Nothing, Nothing, False))
            Dim Chart = CType(Viewer.Controls.Find("Torque_Curve_ChartControl", True)(0), DevExpress.XtraCharts.ChartControl)
            Dim Points = CType(Chart.Series(0).DataSource, DataTable)
            ' The pairs come out as (0, 0), (10, 4.5) and (20, 9.6). The torque is formatted with
            ' the invariant culture.
            Assert.Equal({"0:0", "10:4.5", "20:9.6"}, Points.Rows.Cast(Of DataRow).Select(Function(r) r("Angle").ToString() & ":" & CDbl(r("Torque")).ToString(Globalization.CultureInfo.InvariantCulture)).ToArray())
        End Using
    End Sub
    ''' <summary>
    ''' Yield analysis: the passed and failed steps by day go to the yield chart's two series; with
    ''' 32767 more passed steps today, a count past a Short's range.
    ''' </summary>
    <Theory>
    <InlineData(0)>
    <InlineData(32767)>
    Public Sub Yield_Analysis_Counts_Passed_And_Failed_Steps_By_Day(More_Passed As Integer)
        Using Connection As New SQLiteConnection("Data Source=" & Path.Combine(Folder, "Result", "Result.db"))
            Connection.Open()
            ' N counts from 1 to @n. With @n = 0 the anchor row 1 would still be produced, and
            ' WHERE @n > 0 removes it, so nothing is inserted.
            Using Command As New SQLiteCommand("WITH RECURSIVE N(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM N WHERE i < @n) " &
                                               "INSERT INTO Job_Process_Detail (UPDATE_TIME, PROCESS_STATUS) SELECT @t, 'PASS' FROM N WHERE @n > 0", Connection)
                ' With 32767, today's passed count becomes 1 (D-1) + 32767 = 32768, one more than
                ' Short.MaxValue.
                Command.Parameters.AddWithValue("@n", More_Passed) : Command.Parameters.AddWithValue("@t", Today & "-09:00:00")
                Command.ExecuteNonQuery()
            End Using
        End Using
        Field(Of DevExpress.XtraTab.XtraTabControl)("Statistics_View_XtraTabControl").SelectedTabPageIndex = 1
        Call_Private("New_Page", 1)
        ' The array is typed with the query object's runtime type and not as Object(). Index 0
        ' holds Yield_Analysis_Query(True) and index 1 holds Yield_Analysis_Query(False).
        Dim Queries As Array = Array.CreateInstance(Call_Private("Yield_Analysis_Query", True).GetType(), 2)
        Queries.SetValue(Call_Private("Yield_Analysis_Query", True), 0) : Queries.SetValue(Call_Private("Yield_Analysis_Query", False), 1)
        Call_Private("Search_Yield_Analysis_BackgroundWorker_DoWork", Nothing, New DoWorkEventArgs(Queries))
        ' Queued window messages are processed before the chart's series are read.
        Application.DoEvents()
        Dim Chart = CType(Form.Controls.Find("Yield_Analysis_ChartControl", True)(0), DevExpress.XtraCharts.ChartControl)
        Dim Counts = Function(Series As Integer) String.Join(" ", CType(Chart.Series(Series).DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("Date").ToString() & "=" & r("Count").ToString()))
        ' Series 1 holds the passed steps: W-1 yesterday, and D-1 plus the added rows today.
        Assert.Equal(Format(Now.AddDays(-1), "yyyy/MM/dd") & "=1 " & Today & "=" & (1 + More_Passed), Counts(1))
        ' Series 0 holds the failed steps, which is only W-2 today.
        Assert.Equal(Today & "=1", Counts(0))
    End Sub
    ''' <summary>The tightening search (the runtime's button) lists the stored tightenings of its date range.</summary>
    <Fact>
    Public Sub Tightening_Search_Lists_The_Tightenings_Of_The_Date_Range()
        Using Search As New TELVIRIX.Tightening_Data_Search()
            Try
                ' Reading Handle creates the search window without showing it.
                Dim Handle As IntPtr = Search.Handle
                Dim Member = Function(Name As String) GetType(TELVIRIX.Tightening_Data_Search).GetProperty(Name, Flags).GetValue(Search)
                Member("DateEdit1").EditValue = Now.Date
                Member("DateEdit2").EditValue = Now.Date
                GetType(TELVIRIX.Tightening_Data_Search).GetMethod("Search_Button_Click", Flags).Invoke(Search, {Nothing, EventArgs.Empty})
                Dim Grid = CType(Member("GridControl"), DevExpress.XtraGrid.GridControl)
                ' Pump_Until waits for the rows from the search, so DataSource must be set before
                ' the count is read.
                Pump_Until(Function() Grid.DataSource IsNot Nothing, "the search's rows")
                ' Today's tightenings number four: W-2's three and D-1's one. W-1's two
                ' tightenings are yesterday's.
                Assert.Equal(4, CType(Grid.DataSource, DataTable).Rows.Count)
            Finally
                Stop_Screen(Search) ' its search worker
            End Try
        End Using
    End Sub
End Class
