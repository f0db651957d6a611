Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Reflection
Imports System.Threading.Tasks

''' <summary>
''' The multi runtime as Program.Main opens it when the station's main view is 1, on the
''' template Settings.db with trial rows, in folders of the test's own (Program's Friend folders).
''' </summary>
<Collection("Login")>
Public Class Multi_Runtime_Tests
    Inherits Station_Folder


    ''' <summary>Two tools of the stand-in driver, a rule per barcode family, job A on rule 1, jobs B1 and B2 on rule 2.</summary>
    Private Const Trial_Rows As String =
        "UPDATE Station SET Station_Main_View = 1, Station_Start_Select_Mode = 1;" &
        "INSERT INTO Device VALUES (1, 0, 'Tool_A'), (2, 0, 'Tool_B');" &
        "INSERT INTO Tool VALUES ('Tool_A', 1, 'Default', 'SA01', '127.0.0.1', 0, 0, 0, '', '0', ''), ('Tool_B', 2, 'Default', 'SB01', '127.0.0.1', 0, 0, 0, '', '0', '');" &
        "INSERT INTO Barcode_Rule VALUES (1, '', 0, 'Rule A', '6', '', 1, 6, 'AAXXXX', 1), (2, '', 0, 'Rule B', '6', '', 1, 6, 'BBXXXX', 1);" &
        "INSERT INTO Job (Job_ID, Job_Name, Job_Cycle_Mode, Job_Step_Count, Job_Barcode_Selection) VALUES (1, 'Job A', 0, 1, '1#1'), (2, 'Job B1', 0, 1, '2#1'), (3, 'Job B2', 0, 1, '2#1');" &
        "INSERT INTO Step (Job_ID, Step_ID, Step_Name, Step_Properties) VALUES (1, 1, 'Tighten A', 1), (2, 1, 'Tighten B', 2), (3, 1, 'Tighten B', 2);" &
        "INSERT INTO Hotspot (Pset_ID, Hotspot_ID, Hotspot_Tool_Name, Hotspot_Size) VALUES (1, 1, 'Tool_A', '30'), (2, 1, 'Tool_B', '30');"

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so the trial rows are written again
    ''' before every test opens a runtime. Tests in the same "Login" collection never run in
    ''' parallel.
    ''' </summary>
    Public Sub New()
        MyBase.New("Multi_Runtime_Tests")
        Execute(Trial_Rows)
    End Sub

    ''' <summary>Job A tightens: Tool_A's type is a copy of the stand-in driver (rooted), Pset 1 names it.</summary>
    Private Sub Tightening_Rows()
        ' The path has no extension. The copy below adds ".dll", and the same bare path goes into
        ' Tool_Type and Handling_Device, so the runtime finds the copied driver under that name.
        Dim Driver As String = Path.Combine(Work_Folder, "Default")
        ' The trailing separator is trimmed so that DirectoryInfo names the last folder instead of
        ' an empty one. For a test output of ...\bin\Debug\net48\, Parent.Name gives "Debug", the
        ' build configuration.
        Dim Config As String = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)).Parent.Name
        ' Goes four levels up from the test output to the src project's build of the same
        ' configuration. File.Copy without overwrite throws if the target exists, so
        ' Tightening_Rows can run only once per test folder.
        File.Copy(Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "bin", Config, "net48", "Tool_Driver", "Default.dll")), Driver & ".dll")
        ' The Step and Hotspot updates have no WHERE, so they change every row. The limits the
        ' tool-parameter test expects in the log come from the Hotspot_Properities string written
        ' here.
        Execute("UPDATE Tool SET Tool_Type = '" & Driver & "' WHERE Tool_Name = 'Tool_A';" &
                "UPDATE Step SET Step_Work_Time = '00:00:30', Step_Finish_Delay = '00:00:01', Step_Data_Export_Signal = 0;" &
                "INSERT INTO Pset (Pset_ID, Pset_Name, Pset_Type, Object_Finder, Handling_Device, Model_Count, Turn_On_Off_Device_Name) VALUES (1, 'Pset A', 0, '0', '" & Driver & "', 1, '3,0,0,0,,0,0');" &
                "UPDATE Hotspot SET Hotspot_Size = '100,100,60,60', Hotspot_Parameter_ID = 1, Hotspot_Properities = '1,1,10,12,8,1,30,40,20,1,1', Hotspot_Oval_Type = 0," &
                " Hotspot_Pset_Check = 0, Hotspot_Torque_Value_Unit = 0, Hotspot_Starting_Condition_All_Signal = 0;")
    End Sub

    ''' <summary>Runs the form's timers and invokes until the condition holds (20 s at most).</summary>
    Private Shared Function Wait(Condition As Func(Of Boolean)) As Boolean
        ' The twenty seconds are counted from the first call, however long each condition check
        ' takes.
        Dim Deadline As Date = Date.Now.AddSeconds(20)
        Do
            ' The form's timers and invoked callbacks run on the test thread. Without DoEvents
            ' they would never fire while this loop waits.
            Application.DoEvents()
            Try
                ' An IOException counts as "not yet" and the loop goes round again. This covers a
                ' log file still open for writing by the driver. Any other exception leaves Wait
                ' and fails the test.
                If Condition() Then Return True
            Catch ex As IOException
            End Try
            Threading.Thread.Sleep(50)
        Loop While Date.Now < Deadline
        ' At the deadline the caller gets False, so its Assert.True fails instead of the test
        ' hanging.
        Return False
    End Function

    Private Shared Function Open_Runtime() As TELVIRIX.Multi_Runtime
        ' Every test opens its runtime through this one call, so all of them run under the same
        ' login arguments.
        Return Opened(New TELVIRIX.Multi_Runtime("administrator", "Administrator", "", 9, "1234", "", "", ""))
    End Function

    Private Shared Function Member(Form As Object, Name As String) As Object
        ' A field is tried first, then a property of that name. If the name is neither,
        ' GetProperty returns Nothing and the call after it throws, which fails the test.
        Dim Field As FieldInfo = Form.GetType().GetField(Name, Flags)
        If Field IsNot Nothing Then Return Field.GetValue(Form)
        Return Form.GetType().GetProperty(Name, Flags).GetValue(Form)
    End Function

    ''' <summary>
    ''' This setter reaches fields only. Every name passed to it in these tests is a field.
    ''' </summary>
    Private Shared Sub Member(Form As Object, Name As String, Value As Object)
        Form.GetType().GetField(Name, Flags).SetValue(Form, Value)
    End Sub

    ''' <summary>The barcode search as the scan starts it, then its completion on the form.</summary>
    Private Shared Function Scan(Form As Object, Barcode As String) As Object
        ' The DoWork arguments are built with Nothing, so the barcode reaches the search only
        ' through this field.
        Member(Form, "Current_Barcode", Barcode)
        Dim Work As New DoWorkEventArgs(Nothing)
        ' The handler runs synchronously on the test thread, with no worker thread, and leaves its
        ' answer in Work.Result.
        Form.GetType().GetMethod("Search_Barcode_BackgroundWorker_DoWork", Flags).Invoke(Form, {Nothing, Work})
        ' The completion handler gets the same result, with no error and not cancelled, the way a
        ' finished BackgroundWorker reports it. The caller sees the job ID on a match (1 for
        ' "AA1234") and -1 when no rule matches.
        Form.GetType().GetMethod("Search_Barcode_BackgroundWorker_RunWorkerCompleted", Flags).Invoke(Form, {Nothing, New RunWorkerCompletedEventArgs(Work.Result, Nothing, False)})
        Return Work.Result
    End Function

    <Fact>
    Public Sub Runtime_Reads_The_Settings_Tables()
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            Assert.Equal("Station", CStr(Member(Form, "Station_Name")))
            Assert.Equal(1, CInt(Member(Form, "Station_Start_Select_Mode")))
            ' There are three rows, one for each Job insert in Trial_Rows.
            Assert.Equal(3, CType(Member(Form, "Job_DataTable"), DataTable).Rows.Count)
            ' One search row per job's rule.
            Assert.Equal(3, CType(Member(Form, "Job_Barcode_Select_DataTable"), DataTable).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub A_Scanned_Barcode_Opens_Its_Job_In_A_Task_Panel()
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            ' "AA1234" has the six characters of Rule A's 'AAXXXX' pattern, so the search returns
            ' 1, Job A's ID.
            Assert.Equal(1, CInt(Scan(Form, "AA1234")))
            Dim View As Object = Member(Form, "WidgetView")
            ' View is late-bound as Object, so Documents and Tag are resolved at run time.
            Assert.Equal(1, CInt(View.Documents.Count))
            Assert.Equal(1, CInt(View.Documents(0).Tag))
            ' The claimed scan is kept in Data_Path\order_data.db.
            Using Connection As New SQLiteConnection("Data Source=" & Path.Combine(Work_Folder, "Data", "order_data.db"))
                Connection.Open()
                Using Command As New SQLiteCommand("SELECT fnr FROM order_data", Connection)
                    ' ExecuteScalar returns the fnr of the first row, so this checks that exactly
                    ' the scanned code was stored first.
                    Assert.Equal("AA1234", CStr(Command.ExecuteScalar()))
                End Using
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub A_Barcode_Matching_No_Rule_Gets_The_Codes_Answer()
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            ' Same length as the rules but other fixed letters, then a length no rule has.
            Assert.Equal(-1, CInt(Scan(Form, "ZZ1234")))
            ' Seven characters miss both six-character rules even with the right "AA" prefix.
            Assert.Equal(-1, CInt(Scan(Form, "AA12345")))
            ' After two misses no panel is open, the barcode box is emptied and the bottom message
            ' turns yellow.
            Assert.Equal(0, CInt(Member(Form, "WidgetView").Documents.Count))
            Assert.Equal("", CType(Member(Form, "Barcode_ButtonEdit"), Control).Text)
            Assert.Equal(Color.Yellow, Member(Form, "Bottom_Message_LabelControl").Appearance.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Job_Results_Are_Stored_In_Result_Db()
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            Dim Results As New DataTable("Job_Process_Detail")
            ' The columns are named C0 to C28, names Result.db does not have. The values must
            ' therefore be taken by position.
            For Column As Integer = 0 To 28
                Results.Columns.Add("C" & Column)
            Next
            Results.Rows.Add(Enumerable.Range(0, 29).Select(Function(i) CObj("v" & i)).ToArray())
            ' The method returns True once the row is stored.
            Assert.True(CBool(Form.GetType().GetMethod("Store_Job_Process_Detail_Data_To_Database", Flags).Invoke(Form, {Results})))
        End Using
        ' The database is read only after the form's Using has disposed it. This shows the row was
        ' written to disk, not held by the form.
        Using Connection As New SQLiteConnection("Data Source=" & Path.Combine(Work_Folder, "Data", "Result", "Result.db"))
            Connection.Open()
            Using Command As New SQLiteCommand("SELECT USER_NAME || JOB_CODE || EXTRA_CODE_10 FROM Job_Process_Detail", Connection)
                ' The three concatenated columns show the mapping: column 1 goes to USER_NAME,
                ' column 4 to JOB_CODE and column 28 to EXTRA_CODE_10.
                Assert.Equal("v1v4v28", CStr(Command.ExecuteScalar()))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub A_Started_Task_Sends_Its_Hotspot_Parameters_To_The_Tool()
        Tightening_Rows()
        ' The driver for device 1 logs to a daily file under Log, named with today's date as
        ' yyyyMMdd.
        Dim Log As String = Path.Combine(Work_Folder, "Log", "Tool_Driver_1_" & Date.Now.ToString("yyyyMMdd") & ".log")
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            ' Show starts the form's timers, and through them the driver's connection, which the
            ' log then reports.
            Form.Show()
            Try
                ' The scan waits for "Connected", so the started step finds the tool ready to take
                ' parameters.
                Assert.True(Wait(Function() File.Exists(Log) AndAlso File.ReadAllText(Log).Contains("Connected")))
                Assert.Equal(1, CInt(Scan(Form, "AA1234")))
                ' The step starts: the task takes Tool_A and sends it the hotspot's limits.
                Assert.True(Wait(Function() File.ReadAllText(Log).Contains("Transfer_Parameter Pset 1 App 1 torque 8..12 angle 20..40")))
            Finally
                ' This runs even when an assert fails, so Tool_A's work is always stopped before
                ' the form is disposed.
                Member(Form, "Store_Sqlite_Signal", False)
                ' Index 0 of Tool_Object is the tool at place 0, Tool_A, the only tool given the
                ' copied driver.
                CType(Member(Form, "Tool_Object"), Object())(0).Stop_Work()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A_Closed_Task_Panel_Ends_Its_Task_And_The_Next_Scan_Claims_The_Tool_Again()
        Tightening_Rows()
        Dim Log As String = Path.Combine(Work_Folder, "Log", "Tool_Driver_1_" & Date.Now.ToString("yyyyMMdd") & ".log")
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            Form.Show()
            Try
                Assert.True(Wait(Function() File.Exists(Log) AndAlso File.ReadAllText(Log).Contains("Connected")))
                Dim View As Object = Member(Form, "WidgetView")
                Assert.Equal(1, CInt(Scan(Form, "AA1234")))
                ' Tool_In_Used is indexed by tool place and holds the ID of the task using it.
                ' Here place 0 (Tool_A) is held by task 1.
                Assert.True(Wait(Function() CType(Member(Form, "Tool_In_Used"), Integer())(0) = 1))
                ' X and Yes on the panel: its FormClose. The tool is free, then the panel and its slot.
                View.Documents(0).Control.FormClose()
                ' Release of the tool is checked without Wait, so FormClose frees it
                ' synchronously. Removing the panel is waited for.
                Assert.Equal(0, CType(Member(Form, "Tool_In_Used"), Integer())(0))
                Assert.True(Wait(Function() View.Documents.Count = 0))
                ' Slot 0 of Task_ID_In_Used belongs to task 1, and it is free again once the panel
                ' is gone.
                Assert.False(CType(Member(Form, "Task_ID_In_Used"), Boolean())(0))
                ' The next scan opens task 1 again, which claims Tool_A again.
                Assert.Equal(1, CInt(Scan(Form, "AA1234")))
                ' The freed slot is reused, so the new panel is task 1 again, not task 2.
                Assert.Equal(1, CInt(View.Documents(0).Tag))
                Assert.True(Wait(Function() CType(Member(Form, "Tool_In_Used"), Integer())(0) = 1))
            Finally
                Member(Form, "Store_Sqlite_Signal", False)
                CType(Member(Form, "Tool_Object"), Object())(0).Stop_Work()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A_Starting_Condition_Passes_Without_A_Box_And_Fails_On_A_Box_The_Station_Lacks()
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            Assert.Equal(1, CInt(Scan(Form, "AA1234")))
            Dim Panel As Object = Member(Form, "WidgetView").Documents(0).Control
            Dim Detect As MethodInfo = Panel.GetType().GetMethod("Starting_Condition_Detect", Flags)
            ' Bits(15) gives sixteen zeros, and the same array is passed for both bit arguments.
            Dim Bits(15) As Integer
            ' No device named: the hotspot has no starting condition and the tool may get ready.
            Assert.True(CBool(Detect.Invoke(Panel, {"", Bits, Bits})))
            ' A named I/O box the station does not have: its inputs are never read, so no start.
            Assert.False(CBool(Detect.Invoke(Panel, {"Box_1", Bits, Bits})))
        End Using
    End Sub

    <Fact>
    Public Sub A_Jobs_Excel_Output_Reaches_Its_Task_Panel()
        Dim Folder As String = Path.Combine(Work_Folder, "Excel")
        ' The value is a signal number and a folder, joined by a comma. The folder is not created
        ' here.
        Execute("UPDATE Job SET Job_Excel_Output = '3," & Folder & "' WHERE Job_ID = 1;")
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            Assert.Equal(1, CInt(Scan(Form, "AA1234")))
            Dim Panel As Object = Member(Form, "WidgetView").Documents(0).Control
            Assert.Equal(3, CInt(Member(Panel, "Current_Job_Excel_Output_Signal")))
            Assert.Equal(Folder, CStr(Member(Panel, "Current_Job_Excel_Output_Path")))
            ' The folder did not exist before the runtime opened, so opening the job's panel
            ' created it.
            Assert.True(Directory.Exists(Folder))
        End Using
    End Sub

    <Fact>
    Public Sub A_Users_Row_Switches_In_And_A_Wrong_Password_Is_Refused()
        ' The new user's password is '5678' and card number 'C001'.
        Execute("INSERT INTO Users VALUES (1, 'worker', '5678', 'C001', 'Operator', 1, 'Worker One', '1,1', '1,1');")
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            ' The re-login as Change_User opens it, on the screen's user table (its close timer runs after the right login).
            Using Login As TELVIRIX.Task_Login = Opened(New TELVIRIX.Task_Login(Nothing, CType(Member(Form, "User_DataTable"), DataTable), "", CType(Member(Form, "Card_Reader_DataTable"), DataTable), -1, Nothing))
                Dim OK As MethodInfo = GetType(TELVIRIX.Task_Login).GetMethod("OK_SimpleButton_Click", Flags)
                Member(Login, "User_ID_TextEdit").Text = "worker"
                Member(Login, "User_Pwd_TextEdit").Text = "1111"
                ' "1111" is not the stored password, so the login stays off and the bottom caption
                ' turns red.
                OK.Invoke(Login, {Nothing, EventArgs.Empty})
                Assert.False(Login.Login_Signal)
                Assert.Equal(Color.Red, Member(Login, "Bottom_EmptySpaceItem").AppearanceItemCaption.ForeColor)
                Member(Login, "User_Pwd_TextEdit").Text = "5678"
                ' The same dialog accepts a second attempt. The card number is then taken from the
                ' matching Users row.
                OK.Invoke(Login, {Nothing, EventArgs.Empty})
                Assert.True(Login.Login_Signal)
                Assert.Equal("C001", Login.User_Card_No)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub A_Closed_Barcode_Window_Opens_No_Task()
        ' With start mode 4, confirming a picked job first asks for a barcode.
        Execute("UPDATE Station SET Station_Start_Select_Mode = 4;")
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            ' Start mode 4 asks for the barcode before the picked job starts; the window closed without one (Alt+F4).
            Using New Dialog_Answerer(Sub(Box) If TypeOf Box Is TELVIRIX.Manual_Barcode Then Box.DialogResult = DialogResult.Cancel)
                Form.GetType().GetMethod("Confirm_Select_Job_SimpleButton_Click", Flags).Invoke(Form, {Nothing, EventArgs.Empty})
            End Using
            Assert.Equal(0, CInt(Member(Form, "WidgetView").Documents.Count))
            ' Task slot 0 is never claimed, so a cancelled start leaves nothing to free.
            Assert.False(CType(Member(Form, "Task_ID_In_Used"), Boolean())(0))
        End Using
    End Sub

    <Fact>
    Public Sub A_Code_Entered_By_Hand_In_The_Barcode_Box_Opens_Its_Job()
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            ' Double-click on the barcode box, the code typed and confirmed: start mode 1 searches it.
            Using New Dialog_Answerer(Sub(Box)
                                          ' Other dialogs are left alone. Only the barcode box
                                          ' gets the code typed in and confirmed.
                                          If TypeOf Box IsNot TELVIRIX.Manual_Barcode Then Return
                                          Member(Box, "Barcoder_MemoEdit").Text = "AA1234"
                                          Box.GetType().GetMethod("Confirm_Barcode_SimpleButton_Click", Flags).Invoke(Box, {Nothing, EventArgs.Empty})
                                      End Sub)
                ' The double-click opens Manual_Barcode, which the answerer above fills and
                ' confirms while it is open.
                Form.GetType().GetMethod("Barcode_ButtonEdit_DoubleClick", Flags).Invoke(Form, {Nothing, EventArgs.Empty})
            End Using
            ' The panel may be added later through the message loop, so the count is waited for,
            ' not read at once.
            Assert.True(Wait(Function() Member(Form, "WidgetView").Documents.Count = 1))
            Assert.Equal(1, CInt(Member(Form, "WidgetView").Documents(0).Tag))
        End Using
    End Sub

    <Fact>
    Public Sub A_User_Confirmed_In_The_Change_User_Flyout_Becomes_The_Screens_User()
        Execute("INSERT INTO Users VALUES (1, 'worker', '5678', 'C001', 'Operator', 1, 'Worker One', '1,1', '1,1');")
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            ' The flyout's grid shows the user list (its fields); worker is listed, picked and confirmed (button tag 1).
            Form.GetType().GetMethod("Add_User_List_Transfer", Flags).Invoke(Form, {False, "worker", "Worker One", "Operator", "C001"})
            ' The grid is bound here by hand, so row 0 is the user just added.
            Member(Form, "Change_User_GridControl").DataSource = Member(Form, "User_List_DataTable")
            Member(Form, "Change_User_GridView").FocusedRowHandle = 0
            ' The button's tag 1 marks it as the confirm button.
            Dim Confirm As New DevExpress.Utils.FlyoutPanelButtonClickEventArgs(New DevExpress.Utils.PeekFormButton("OK", 1))
            Form.GetType().GetMethod("Change_User_FlyoutPanel_ButtonClick", Flags).Invoke(Form, {Nothing, Confirm})
            Assert.Equal("worker", CStr(Member(Form, "User_Name")))
            Assert.Equal("Operator", CStr(Member(Form, "User_Role")))
            ' The switch's alert closes itself after its 2 s.
            Assert.True(Wait(Function() Not Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Any(Function(Open) Open.GetType() Is GetType(System.Windows.Forms.Form))))
        End Using
    End Sub

    <Fact>
    Public Sub A_Passed_Result_Cell_Is_Not_Painted_As_A_Failure()
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            Assert.Equal(1, CInt(Scan(Form, "AA1234")))
            Dim Panel As Object = Member(Form, "WidgetView").Documents(0).Control
            For Each Handler As String In {"Pset_Type01_Result_GridView_RowCellStyle", "Show_Job_Result_Pset_Type01_GridView_RowCellStyle"}
                ' Row 0, no column and the cell value "Pass" are what the handlers get for a
                ' passed result.
                Dim Cell As New DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs(0, Nothing, "Pass")
                Panel.GetType().GetMethod(Handler, Flags).Invoke(Panel, {Nothing, Cell})
                ' Both handlers are fed the same kind of cell, and each must leave it GreenYellow.
                Assert.Equal(Color.GreenYellow, Cell.Appearance.BackColor)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Tool_3_Starting_Conditions_Reach_The_Panel_Of_Its_Place()
        Using Form As TELVIRIX.Multi_Runtime = Open_Runtime()
            Assert.Equal(1, CInt(Scan(Form, "AA1234")))
            ' Task 1 uses the tool at place 2 (tool 3); its panel shows the limits the tool reports.
            Member(Form, "Tool_In_Used", New Integer() {0, 0, 1})
            ' The place (2) and tool number (3) come first, then the six limit strings.
            Form.GetType().GetMethod("Tool_3_Starting_Conditions_Finished_Display", Flags).Invoke(Form, {New Object() {2, 3, Nothing, New String() {"8", "12", "10", "20", "40", "30"}, ""}, EventArgs.Empty})
            Dim Panel As Object = Member(Form, "WidgetView").Documents(0).Control
            ' The first limit, "8", is expected on the panel's minimum-torque item.
            Assert.Equal("8", CStr(Member(Panel, "Pset_Type01_Min_Torque_EmptySpaceItem").Text))
        End Using
    End Sub

End Class
