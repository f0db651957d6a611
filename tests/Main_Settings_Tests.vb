Imports System.Data.SQLite
Imports System.Reflection

''' <summary>
''' The settings window as the runtime screen opens it (New Main_Settings(user, role, 2)), working
''' on Settings_Path\Settings.db (docs/DATA_LAYOUT.md 2, the template's tables): the window's add
''' handlers, the save (Store_Database_BackgroundWorker_DoWork, run here on the test's thread) and a
''' second window that reads the rows back.
''' </summary>
Public Class Main_Settings_Tests
    Implements IDisposable

    ''' <summary>
    ''' NonPublic takes in the Friend WithEvents controls and the private handlers and fields that
    ''' the tests reach by name. Static is left out, so only members of an instance are found.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
    ''' <summary>
    ''' Each test object gets its own folder, so no two tests share a database. The path ends in a
    ''' slash because file names are appended to it by plain concatenation here, and the same string
    ''' becomes the window's Settings_Path.
    ''' </summary>
    Private ReadOnly Settings_Folder As String = Path.Combine(Path.GetTempPath(), "Main_Settings_Tests_" & Guid.NewGuid().ToString("N")) & "/"

    Public Sub New()
        Directory.CreateDirectory(Settings_Folder)
        ' Every test starts from the template's Settings.db next to the test assembly. The tables
        ' the window reads therefore exist and hold the template's rows, such as the station row
        ' the station test checks. File.Copy throws if the template is absent.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template", "Settings.db"), Settings_Folder & "Settings.db")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' rm -rf removes the folder with whatever the window and the stores wrote into it.
        ' WaitForExit has no limit, so a hanging rm holds up the end of the test.
        Using Remove As Process = Process.Start(New ProcessStartInfo("rm", "-rf """ & Settings_Folder & """") With {.UseShellExecute = False})
            Remove.WaitForExit()
        End Using
    End Sub

    ''' <summary>A member of the window: a control, a working table or a field.</summary>
    Private Shared Function Member(Form As Object, Name As String) As Object
        ' A designer control declared WithEvents is a property, so properties are looked up first
        ' and anything else is taken as a field. A name that is neither ends in a
        ' NullReferenceException that fails the test.
        Dim Prop = Form.GetType().GetProperty(Name, Flags)
        If Prop IsNot Nothing Then Return Prop.GetValue(Form)
        Return Form.GetType().GetField(Name, Flags).GetValue(Form)
    End Function

    Private Shared Function Call_Member(Form As Object, Name As String, ParamArray Args() As Object) As Object
        ' The method is found by name alone. An exception it throws reaches the test wrapped in a
        ' TargetInvocationException, and an overloaded name throws AmbiguousMatchException.
        Return Form.GetType().GetMethod(Name, Flags).Invoke(Form, Args)
    End Function

    ''' <summary>The window as the runtime screen opens it, reading the test's settings folder, shown (Load ran).</summary>
    Private Function Open_Settings() As TELVIRIX.Main_Settings
        ' Opened hands the window to the guard, which disposes it after the test and stops its
        ' timers and workers when it is disposed.
        Dim Form As TELVIRIX.Main_Settings = Opened(New TELVIRIX.Main_Settings("administrator", "Administrator", 2))
        ' Settings_Path is replaced before Initial_DataTable and Show, so both the working tables
        ' and the load read the test's copy.
        GetType(TELVIRIX.Main_Settings).GetField("Settings_Path", Flags).SetValue(Form, Settings_Folder)
        Call_Member(Form, "Initial_DataTable")
        Form.Show()
        ' Lets the messages posted by the first show be handled before the test reads the
        ' controls.
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>The save as the Save button's worker runs it; returns its result (1 = stored).</summary>
    Private Shared Function Save(Form As TELVIRIX.Main_Settings) As Object
        ' DoWork is called directly with no sender, so the save runs synchronously on the test's
        ' thread and no completion handler of the worker runs. The handler leaves its outcome in
        ' Result.
        Dim Work As New System.ComponentModel.DoWorkEventArgs(0)
        Call_Member(Form, "Store_Database_BackgroundWorker_DoWork", Nothing, Work)
        Return Work.Result
    End Function

    ''' <summary>
    ''' Runs any statement on the test's copy and returns each row as its columns' text joined with
    ''' a bar. For example, Job_ID 1, Job_Name Job_A, 2, 2 gives "1|Job_A|2|2". A NULL becomes an
    ''' empty part, and an INSERT gives an empty list, which is how the tests that seed rows use it.
    ''' </summary>
    Private Function Rows(Sql As String) As List(Of String)
        Dim Result As New List(Of String)
        Using Connection As New SQLiteConnection("Data Source=" & Settings_Folder & "Settings.db")
            Connection.Open()
            Using Reader = New SQLiteCommand(Sql, Connection).ExecuteReader()
                While Reader.Read()
                    Result.Add(String.Join("|", Enumerable.Range(0, Reader.FieldCount).Select(Function(i) Reader(i).ToString)))
                End While
            End Using
        End Using
        Return Result
    End Function

    ''' <summary>Job 1 "Job_A" with Steps steps through the add-job panel and Insert Step, shown as the delay timer shows it.</summary>
    Private Function Add_Job(Form As Object, Steps As Integer) As DevExpress.XtraTreeList.TreeList
        CType(Member(Form, "Add_Job_Number_TextEdit"), Control).Text = "1"
        CType(Member(Form, "Add_Job_Name_TextEdit"), Control).Text = "Job_A"
        Call_Member(Form, "Add_Job_Confirm_SimpleButton_Click", Nothing, EventArgs.Empty)
        Dim Tree = CType(Member(Form, "Job_Overview_TreeList"), DevExpress.XtraTreeList.TreeList)
        ' Each insert is made with the job node, the first root, focused. With Steps = 0 the job
        ' is added without steps.
        For Step_Number = 1 To Steps
            Tree.FocusedNode = Tree.Nodes(0)
            Call_Member(Form, "Insert_Step_BarButtonItem_ItemClick", Nothing, Nothing)
        Next
        ' Called by hand so the tree and the editors show the job at once, without waiting for the
        ' timer.
        Call_Member(Form, "Job_Node_Change_Delay_Timer_Elapsed", Nothing, Nothing)
        Return Tree
    End Function

    ''' <summary>
    ''' Two steps give Navigation_Steps and Job_Step_Count of 2, plus Step rows 1 and 2 with the
    ''' zero finish delay. The save also writes Job.ini beside the database.
    ''' </summary>
    <Fact>
    Public Sub A_New_Job_With_Two_Steps_Is_Saved_And_Read_Back()
        Using Form = Open_Settings()
            Add_Job(Form, 2)
            Assert.Equal(1, Save(Form))
        End Using
        ' Read only after the window is disposed, from the file the save wrote.
        Assert.Equal({"1|Job_A|2|2"}, Rows("SELECT Job_ID, Job_Name, Navigation_Steps, Job_Step_Count FROM Job"))
        Assert.Equal({"1|1|00:00:00", "1|2|00:00:00"}, Rows("SELECT Job_ID, Step_ID, Step_Finish_Delay FROM Step ORDER BY Step_ID"))
        Assert.True(File.Exists(Settings_Folder & "Job.ini"))

        ' A second window built from the saved file has the job, both step rows and both step
        ' nodes under the job node.
        Using Again = Open_Settings()
            Dim Jobs = CType(Member(Again, "Settings_Job_DataTable"), DataTable)
            Assert.Equal("Job_A", Jobs.Rows(0)("Job_Name").ToString)
            Assert.Equal(2, CType(Member(Again, "Settings_Step_DataTable"), DataTable).Rows.Count)
            Assert.Equal(2, CType(Member(Again, "Job_Overview_TreeList"), DevExpress.XtraTreeList.TreeList).Nodes(0).Nodes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub The_Job_Tree_Is_Built_Again_While_A_Job_Is_Shown()
        Using Form = Open_Settings()
            Dim Tree = Add_Job(Form, 1)
            ' As the reload builds it: the tree is cleared and the first job appended takes the focus from no node.
            Call_Member(Form, "Display_Job_Data")
            ' The rebuild runs while the job is focused; the first job appended must take the
            ' focus and keep its one step node.
            Assert.Same(Tree.Nodes(0), Tree.FocusedNode)
            Assert.Single(Tree.Nodes(0).Nodes)
        End Using
    End Sub

    <Fact>
    Public Sub A_Job_Saved_From_The_Window_Is_Found_By_The_Runtime_Under_Its_Barcode_Rule_ID()
        ' Seeds rule 1 before the window opens, so that its load finds the rule in Barcode_Rule.
        Rows("INSERT INTO Barcode_Rule (ID, Name) VALUES (1, 'QR')")
        Using Form = Open_Settings()
            Dim Tree = Add_Job(Form, 1)
            ' The identification combo as the window's load fills it from Barcode_Rule: blank, then rule 1.
            Dim Code = CType(Member(Form, "Job_Identification_Code_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit)
            Code.SelectedIndex = 1
            ' The popup's CloseUp handler takes the combo's choice into the job's data.
            Call_Member(Form, "Job_Barcode_Settings_PopupControlContainer_CloseUp", Nothing, EventArgs.Empty)
            ' Leaving the job node stores the job's editors again (BeforeFocusNode).
            Tree.FocusedNode = Tree.Nodes(0).Nodes(0)
            Assert.Equal(1, Save(Form))
        End Using
        Dim Jobs As New DataTable
        Using Connection As New SQLiteConnection("Data Source=" & Settings_Folder & "Settings.db")
            Call New SQLiteDataAdapter("SELECT * FROM Job", Connection).Fill(Jobs)
        End Using
        ' The saved selection has twelve parts separated by semicolons, and Job_Type is "0,". The
        ' runtime search below reads these columns.
        Assert.Equal(12, Jobs.Rows(0)("Job_Barcode_Selection").ToString.Split(";"c).Length)
        Assert.Equal("0,", Jobs.Rows(0)("Job_Type").ToString)
        ' The runtime screen's job search, given the ID of the rule the scanned barcode matched.
        Dim Screen = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(TELVIRIX.Standard_Runtime))
        ' GetUninitializedObject builds the runtime screen without running any constructor or
        ' field initializer, so no handle or timer is made. The search gets only the Job table and
        ' rule ID 1, and must return job 1 alone.
        Assert.Equal({1}, CType(Call_Member(Screen, "Read_Job_ID_From_DT", Jobs, 1), Integer()))
    End Sub

    <Fact>
    Public Sub Leaving_A_Step_Keeps_Its_Screen_Message_Work_Time_And_Finish_Delay()
        Using Form = Open_Settings()
            Dim Tree = Add_Job(Form, 1)
            ' The step's values are written straight into its data row. Focusing the step node and
            ' then the job node leaves the step, and the values must come back unchanged after
            ' that leave.
            Dim Step_Row = CType(Member(Form, "Settings_Step_DataTable"), DataTable).Rows(0)
            Step_Row("Step_Screen_Message") = "Fit the cover"
            Step_Row("Step_Work_Time") = "00:00:30,0"
            Step_Row("Step_Finish_Delay") = "00:00:01"
            Tree.FocusedNode = Tree.Nodes(0).Nodes(0)
            Tree.FocusedNode = Tree.Nodes(0)
            ' Work time is compared only up to its comma, so "00:00:30,0" counts as "00:00:30"
            ' whatever follows.
            Assert.Equal({"Fit the cover", "00:00:30", "00:00:01"},
                         {Step_Row("Step_Screen_Message").ToString, Step_Row("Step_Work_Time").ToString.Split(","c)(0), Step_Row("Step_Finish_Delay").ToString})
        End Using
    End Sub

    <Fact>
    Public Sub A_Device_And_A_User_Added_In_Their_Panels_Are_Saved()
        Using Form = Open_Settings()
            Dim Type_List = CType(Member(Form, "Add_Hardware_Type_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit)
            ' Type index 3 is saved as the Device row 1|3|IO_Box_1 and also gives an IO_Box row
            ' under the device's name. The first user added is saved with User_ID 1.
            Type_List.SelectedIndex = 3
            CType(Member(Form, "Add_Hardware_Name_TextEdit"), Control).Text = "IO_Box_1"
            Call_Member(Form, "Add_Hardware_Confirm_SimpleButton_Click", Nothing, EventArgs.Empty)
            CType(Member(Form, "Add_User_FlyoutPanel_User_Name_TextEdit"), Control).Text = "Operator_B"
            CType(Member(Form, "Add_User_FlyoutPanel_User_Role_ComboBoxEdit"), Control).Text = "admin"
            Call_Member(Form, "Add_User_FlyoutPanel_Confirm_SimpleButton_Click", Nothing, EventArgs.Empty)
            Assert.Equal(1, Save(Form))
        End Using
        Assert.Equal({"1|3|IO_Box_1"}, Rows("SELECT * FROM Device"))
        Assert.Equal({"IO_Box_1"}, Rows("SELECT Name FROM IO_Box"))
        Assert.Equal({"1|Operator_B|admin"}, Rows("SELECT User_ID, User_Name, User_Role FROM Users"))
        ' The station row the template holds is written back as it was read.
        Assert.Equal({"0|Station"}, Rows("SELECT ID, Station_Name FROM Station"))
    End Sub

    <Fact>
    Public Sub The_Store_Replaces_The_Rows_And_Leaves_Out_Columns_The_Table_Lacks()
        Using Form = Open_Settings()
            ' After_Settings_Path is pointed at the test's folder too, so the store writes into
            ' the copy.
            GetType(TELVIRIX.Main_Settings).GetField("After_Settings_Path", Flags).SetValue(Form, Settings_Folder)
            Dim Rules As New DataTable
            Rules.Columns.Add("RowID", GetType(Long))
            Rules.Columns.Add("ID", GetType(Integer))
            Rules.Columns.Add("Name", GetType(String))
            Rules.Rows.Add(7, 1, "Rule_1")
            ' The first store writes rule 1. The second, after that row is deleted and rule 2
            ' added, must leave only rule 2: a store replaces the table's rows, and the RowID
            ' column the table lacks is left out without failing.
            Assert.True(CBool(Call_Member(Form, "Store_Settings_Table", "Barcode_Rule", Rules)))
            Rules.Rows(0).Delete()
            Rules.Rows.Add(8, 2, "Rule_2")
            Assert.True(CBool(Call_Member(Form, "Store_Settings_Table", "Barcode_Rule", Rules)))
            Assert.Equal({"2|Rule_2"}, Rows("SELECT ID, Name FROM Barcode_Rule"))
            ' Rows no column of the table can hold are refused; an empty table of them stores nothing.
            Dim Unknown As New DataTable
            Unknown.Columns.Add("Nothing_Like_It")
            Assert.True(CBool(Call_Member(Form, "Store_Settings_Table", "Barcode_Rule", Unknown)))
            Unknown.Rows.Add("x")
            ' One row with only an unknown column makes the store return False.
            Assert.False(CBool(Call_Member(Form, "Store_Settings_Table", "Barcode_Rule", Unknown)))
        End Using
    End Sub

    <Fact>
    Public Sub A_Tower_Light_Change_Is_Stored_With_All_Its_Values()
        ' The record table of the store's INSERT, in the folder's CopyDB.db (Pub_Log.ReadString without a Parameters.ini).
        Dim Names As New List(Of String) From {"Ip_Address", "User_Name", "Supply_Name", "Enable_Red", "Enable_Yellow", "Enable_Green", "Enable_Buzzer"}
        ' The 7 leading columns, 3 for each of the 6 states and the 4 trailing ones make 29
        ' columns, the count checked below.
        For Each State In {"Init", "Working", "Pause", "NoProduct", "Alarm", "StandBy"}
            Names.AddRange({State & "_Red", State & "_Yellow", State & "_Green"})
        Next
        Names.AddRange({"ModifyTime", "Modify_Mode", "status", "historyID"})
        Using Connection As New SQLiteConnection("Data Source=" & Settings_Folder & "CopyDB.db")
            Connection.Open()
            Call New SQLiteCommand("CREATE TABLE TL_Color_Change_Record_Table (" & String.Join(",", Names) & ")", Connection).ExecuteNonQuery()
        End Using
        Dim Change As New DataTable
        Names.ForEach(Sub(Name) Change.Columns.Add(Name))
        ' Each cell holds its own column index as text, "0" to "28", so a value written into the
        ' wrong column shows in the comparison.
        Change.Rows.Add(Names.Select(Function(Name, i) CObj(i.ToString)).ToArray())
        Using Form = Open_Settings()
            GetType(TELVIRIX.Main_Settings).GetField("After_Settings_Path", Flags).SetValue(Form, Settings_Folder)
            Assert.True(CBool(Call_Member(Form, "Store_Tower_Light_Data_To_Database", Change)))
        End Using
        Using Connection As New SQLiteConnection("Data Source=" & Settings_Folder & "CopyDB.db")
            Connection.Open()
            Using Reader = New SQLiteCommand("SELECT * FROM TL_Color_Change_Record_Table", Connection).ExecuteReader()
                Assert.True(Reader.Read())
                Assert.Equal(Enumerable.Range(0, 29).Select(Function(i) i.ToString), Enumerable.Range(0, Reader.FieldCount).Select(Function(i) Reader(i).ToString))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub A_Barcode_Rule_Added_In_The_Job_Barcode_Window_Is_Saved()
        Using Form = Open_Settings()
            ' As Job_Barcode_Settings_SimpleButton_Click opens it, with the window's rule table.
            Using Dialog As New TELVIRIX.Barcode_Overview_Settings(CType(Member(Form, "Settings_Barcode_DataTable"), DataTable))
                ' Show lays the dialog out. The button panel must have a height and leave room for
                ' the rest of the client area.
                Dialog.Show()
                Dim Panel = CType(Member(Dialog, "windowsUIButtonPanel"), DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel)
                Assert.True(Panel.Height > 0 AndAlso Dialog.ClientSize.Height > Panel.Height)
                ' The panel's first button adds a rule row, which is named QR next.
                Call_Member(Dialog, "windowsUIButtonPanel_ButtonClick", Panel, New DevExpress.XtraBars.Docking2010.ButtonEventArgs(Panel.Buttons(0)))
                Dialog.Barcode_After_DataTable.Rows(0)("Name") = "QR"
                ' The window's rule table is replaced by the dialog's After table before the
                ' dialog is disposed.
                GetType(TELVIRIX.Main_Settings).GetField("Settings_Barcode_DataTable", Flags).SetValue(Form, Dialog.Barcode_After_DataTable)
            End Using
            ' Read_Barcode_Name lists each rule as its ID and name separated by a space: ID 1 with
            ' name QR gives "1 QR".
            Assert.Equal({"1 QR"}, CType(Call_Member(Form, "Read_Barcode_Name", Member(Form, "Settings_Barcode_DataTable")), String()))
            Assert.Equal(1, Save(Form))
        End Using
        Assert.Equal({"1|QR"}, Rows("SELECT ID, Name FROM Barcode_Rule"))
    End Sub

    ''' <summary>Answers the message boxes that one step of the window shows with Yes.</summary>
    Private Shared Function Answer_Yes() As Dialog_Answerer
        ' With Every_Turn, each modal message box is answered at every 100 ms tick until it
        ' closes, so boxes a step shows one after another all get Yes. Other forms are left alone.
        ' Disposing the answerer fails the test if an answer threw or a box outlived the limit.
        Return New Dialog_Answerer(Sub(Box)
                                       If Box.Modal AndAlso Is_Message_Box(Box) Then Box.DialogResult = DialogResult.Yes
                                   End Sub, Every_Turn:=True)
    End Function

    <Fact>
    Public Sub The_Station_Page_Shows_And_Stores_The_Station_Language()
        Using Form = Open_Settings()
            ' The template's station row holds language 1 (en-US); 0 (zh-CN) is picked and left.
            Dim Language = CType(Member(Form, "Station_Language_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit)
            ' The template's station row loads as index 1. After index 0 is picked, the Leave
            ' handler takes it into the station data and the save writes 0.
            Assert.Equal(1, Language.SelectedIndex)
            Language.SelectedIndex = 0
            Call_Member(Form, "Station_Language_ComboBoxEdit_Leave", Language, EventArgs.Empty)
            Assert.Equal(1, Save(Form))
        End Using
        Assert.Equal({"0"}, Rows("SELECT Station_Language_Type FROM Station"))
    End Sub

    <Fact>
    Public Sub Add_Job_Offers_The_Next_Free_Number_Each_Time()
        Using Form = Open_Settings()
            ' Job 1 without steps takes number 1, so the add button offers 2. After job 2 is
            ' confirmed, the list holds only 3, the next free number.
            Add_Job(Form, 0)
            Dim Number = CType(Member(Form, "Add_Job_ID_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit)
            Call_Member(Form, "Add_Job_BarButtonItem_ItemClick", Nothing, Nothing)
            Assert.Equal("2", Number.Text)
            Call_Member(Form, "Add_Job_Confirm_SimpleButton_Click", Nothing, EventArgs.Empty)
            Call_Member(Form, "Add_Job_BarButtonItem_ItemClick", Nothing, Nothing)
            Assert.Equal({"3"}, Number.Properties.Items.Cast(Of Object).Select(Function(Item) Item.ToString))
        End Using
    End Sub

    <Fact>
    Public Sub Copy_Job_And_Delete_Job_From_A_Step_Take_The_Job_Of_The_Tree_Node()
        Using Form = Open_Settings()
            Dim Tree = Add_Job(Form, 1)
            Tree.FocusedNode = Tree.Nodes(0)
            ' The copy is made from the job node and confirmed with the panel's defaults. The
            ' delete is then asked for from the step of the first job node, and the answer Yes
            ' lets it through. Only the copy, job 2 with its one step, is saved.
            Call_Member(Form, "Copy_Job_BarButtonItem_ItemClick", Nothing, Nothing)
            Call_Member(Form, "Copy_Job_Confirm_SimpleButton_Click", Nothing, EventArgs.Empty)
            Tree.FocusedNode = Tree.Nodes(0).Nodes(0)
            Using Answer_Yes()
                Call_Member(Form, "Delete_Job_BarButtonItem_ItemClick", Nothing, Nothing)
            End Using
            Assert.Equal(1, Save(Form))
        End Using
        Assert.Equal({"2|1"}, Rows("SELECT Job_ID, Job_Step_Count FROM Job"))
        Assert.Equal({"2|1"}, Rows("SELECT Job_ID, Step_ID FROM Step"))
    End Sub

    <Fact>
    Public Sub Copy_Step_Puts_The_Copy_After_Its_Step_And_Counts_It()
        Using Form = Open_Settings()
            Dim Tree = Add_Job(Form, 2)
            Tree.FocusedNode = Tree.Nodes(0).Nodes(0)
            Using Answer_Yes()
                ' Copying step 1 of two under Yes gives three steps. Step_ID 1 and 2 are both
                ' named 1, the old step 2 moves to ID 3 with its name 2, and the count becomes 3.
                Call_Member(Form, "Copy_Step_BarButtonItem_ItemClick", Nothing, Nothing)
            End Using
            Assert.Equal(1, Save(Form))
        End Using
        Assert.Equal({"3"}, Rows("SELECT Job_Step_Count FROM Job"))
        Assert.Equal({"1|1", "2|1", "3|2"}, Rows("SELECT Step_ID, Step_Name FROM Step ORDER BY Step_ID"))
    End Sub

    ''' <summary>Types a value into an editor of the window and leaves it, as the operator does.</summary>
    Private Shared Sub Type_And_Leave(Form As Object, Name As String, Value As String)
        CType(Member(Form, Name), Control).Text = Value
        ' OnLeave raises the editor's Leave, whose handler stores the text as it does when the
        ' operator moves on.
        GetType(Control).GetMethod("OnLeave", Flags).Invoke(Member(Form, Name), {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub The_Database_Pages_Store_What_Is_Typed_Where_The_Runtime_Reads_It()
        Using Form = Open_Settings()
            ' Local type 1 starts the runtime's upload; remote type 1 its Open Protocol server.
            Type_And_Leave(Form, "Local_Database_Type_ComboBoxEdit", "1")
            Type_And_Leave(Form, "Local_Database_Server_Address_ButtonEdit", "sql-host")
            Type_And_Leave(Form, "Local_Database_TableName_ComboBoxEdit", "VALTAB")
            Type_And_Leave(Form, "Remote_Database_Type_ComboBoxEdit", "1")
            Type_And_Leave(Form, "Remote_Database_Server_Address_TextEdit", "op-host")
            Type_And_Leave(Form, "Remote_Database_Name_TextEdit", "OpDB")
            Assert.Equal(1, Save(Form))
        End Using
        ' Each page writes one row with ID 0. A second window reading the file shows the typed
        ' values again in its editors.
        Assert.Equal({"0|1|sql-host|VALTAB"}, Rows("SELECT UniqueIdentifier, Type, Location, Table_Name FROM Local_DataBase"))
        Assert.Equal({"0|1|op-host|OpDB"}, Rows("SELECT ID, Database_Type, Data_Source, Initial_Catalog FROM Remote_DataBase"))
        Using Again = Open_Settings()
            Assert.Equal({"1", "sql-host", "op-host", "OpDB"}, {"Local_Database_Type_ComboBoxEdit", "Local_Database_Server_Address_ButtonEdit", "Remote_Database_Server_Address_TextEdit", "Remote_Database_Name_TextEdit"}.Select(Function(Name) CType(Member(Again, Name), Control).Text))
        End Using
    End Sub

    <Fact>
    Public Sub The_Job_Abort_List_Opens_The_Abort_Dialog_And_Its_Choice_Is_Saved()
        Using Form = Open_Settings()
            Dim Tree = Add_Job(Form, 0)
            Tree.FocusedNode = Tree.Nodes(0)
            Dim Abort = CType(Member(Form, "Job_External_Abort_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit)
            Abort.SelectedIndex = 4
            ' The dialog's time page gets 30 s and is closed; its confirm box is answered OK.
            Dim Closed As New HashSet(Of Form)
            ' The abort window gets 30 in its time box and is closed on its first turn only, since
            ' Closed remembers it. Each modal message box is answered OK.
            Using New Dialog_Answerer(Sub(Open)
                                          If TypeOf Open Is TELVIRIX.Job_External_Abort_Settings Then
                                              If Closed.Add(Open) Then
                                                  CType(Member(Open, "Time_Abort_SpinEdit"), DevExpress.XtraEditors.SpinEdit).Value = 30
                                                  Open.Close()
                                              End If
                                          ElseIf Open.Modal AndAlso Is_Message_Box(Open) Then
                                              Open.DialogResult = DialogResult.OK
                                          End If
                                      End Sub, Every_Turn:=True)
                ' Buttons(1) is the combo's second button; its click opens the abort settings
                ' window on the test's thread.
                Call_Member(Form, "Job_External_Abort_ComboBoxEdit_ButtonClick", Abort, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(Abort.Properties.Buttons(1)))
            End Using
            ' Exactly one abort window was seen, so the click opened it once.
            Assert.Single(Closed)
            Call_Member(Form, "Job_External_Abort_ComboBoxEdit_Leave", Abort, EventArgs.Empty)
            Assert.Equal(1, Save(Form))
        End Using
        ' The stored properties begin with index 4 and the 30 typed into the dialog.
        Assert.Equal({"4,30,秒,-1"}, Rows("SELECT Job_External_Abort_Properties FROM Job"))
    End Sub

    ''' <summary>Adds a device of the add panel's type Type_Index, deletes it from the hardware grid, saves, and checks the Device table is empty.</summary>
    Private Sub Add_And_Delete_Device(Type_Index As Integer, Name As String)
        Using Form = Open_Settings()
            CType(Member(Form, "Add_Hardware_Type_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = Type_Index
            CType(Member(Form, "Add_Hardware_Name_TextEdit"), Control).Text = Name
            Call_Member(Form, "Add_Hardware_Confirm_SimpleButton_Click", Nothing, EventArgs.Empty)
            ' The added device is at row 0 of the hardware grid, and its delete confirmation is
            ' answered Yes.
            CType(Member(Form, "Hardware_Data_GridView"), DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 0
            Using Answer_Yes()
                Call_Member(Form, "Delete_Hardware_BarButtonItem_ItemClick", Nothing, Nothing)
            End Using
            Assert.Equal(1, Save(Form))
        End Using
        ' After the save the Device table holds no row; the callers also check the type's own
        ' table.
        Assert.Empty(Rows("SELECT * FROM Device"))
    End Sub

    <Fact>
    Public Sub A_Protocol_Module_Named_With_An_Apostrophe_Is_Deleted_With_Its_Device()
        ' A quote in the name must not keep the Protocol row of type 4 from being deleted with its
        ' device.
        Add_And_Delete_Device(4, "Line's PLC")
        Assert.Empty(Rows("SELECT Name FROM Protocol"))
    End Sub

    <Fact>
    Public Sub Add_Pset_Refuses_A_Taken_Name_With_An_Apostrophe_And_Adds_Nothing_Without_An_ID()
        Using Form = Open_Settings()
            Dim Pset_ID = CType(Member(Form, "Add_Pset_ID_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit)
            Dim Pset_Name = CType(Member(Form, "Add_Pset_Name_TextEdit"), Control)
            CType(Member(Form, "Add_Pset_Type_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 1
            ' ID 1 adds "Operator's set". ID 2 with the same name is refused with a warning
            ' answered OK. An empty ID adds "Other set" nowhere. So only the first row is saved.
            For Each ID In {"1", "2", ""}
                Pset_ID.Text = ID
                Pset_Name.Text = If(ID = "", "Other set", "Operator's set")
                ' The taken name is refused with a warning.
                Using New Dialog_Answerer(Sub(Box)
                                              If Box.Modal AndAlso Is_Message_Box(Box) Then Box.DialogResult = DialogResult.OK
                                          End Sub, Every_Turn:=True)
                    Call_Member(Form, "Add_Pset_Confirm_SimpleButton_Click", Nothing, EventArgs.Empty)
                End Using
            Next
            Assert.Equal(1, Save(Form))
        End Using
        Assert.Equal({"1|Operator's set"}, Rows("SELECT Pset_ID, Pset_Name FROM Pset"))
    End Sub

    <Fact>
    Public Sub A_Pset_Name_Cleared_In_The_Grid_Is_Refused_And_An_Unchanged_One_Is_Kept()
        ' Seeds one parameter set, which the window's load puts in row 0 of the grid.
        Rows("INSERT INTO Pset (Pset_ID, Pset_Name, Pset_Type) VALUES (1, 'Tighten M6', 1)")
        Using Form = Open_Settings()
            Dim View = CType(Member(Form, "Pset_Data_GridView"), DevExpress.XtraGrid.Views.Grid.GridView)
            Dim Alerts As Integer = 0
            Dim Seen As New List(Of String)
            Using New Dialog_Answerer(Sub(Box)
                                          If Box.Modal AndAlso Is_Message_Box(Box) Then Alerts += 1 : Box.DialogResult = DialogResult.OK
                                      End Sub, Every_Turn:=True)
                ' The operator edits the focused row's name cell (CellValueChanging), then leaves it with Value.
                For Each Value In {"", "Tighten M6"}
                    ' The changing handler runs before the value is set, with column 2 passed as
                    ' the edited column.
                    Call_Member(Form, "Pset_Data_GridView_CellValueChanging", View, New DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs(0, View.Columns(2), Value))
                    View.SetRowCellValue(0, "Pset_Name", Value)
                    ' Records the alert count with the name the row holds after each edit. The
                    ' empty name raises one alert and gets the old name back, and the unchanged
                    ' name adds none, so both read "1 Tighten M6".
                    Seen.Add(Alerts & " " & View.GetRowCellValue(0, "Pset_Name").ToString)
                Next
            End Using
            ' The cleared name gets the alert and the old name back; the unchanged one is kept without one.
            Assert.Equal({"1 Tighten M6", "1 Tighten M6"}, Seen)
        End Using
    End Sub

    <Fact>
    Public Sub A_Measure_Module_Asked_For_With_The_ID_Prefix_Is_Found_By_Its_Name()
        Using Form = Open_Settings()
            Dim Table As New DataTable
            Table.Columns.Add("Name")
            Table.Columns.Add("Properties")
            Table.Rows.Add("Gauge", "COM3")
            ' The requested name carries an "ID#" prefix. The row is still found by the part after
            ' it, and its Name and Properties are returned.
            Assert.Equal({"Gauge", "COM3"}, Call_Member(Form, "Read_Measure_Module_Data_From_DT", Table, "ID#Gauge"))
        End Using
    End Sub

    <Fact>
    Public Sub Renaming_A_Camera_Named_With_An_Apostrophe_Renames_It_In_Its_Parameter_Sets()
        Using Form = Open_Settings()
            Dim Psets = CType(Member(Form, "Settings_Pset_DataTable"), DataTable)
            Dim Pset = Psets.NewRow()
            Pset("Pset_ID") = 1
            Pset("Handling_Device") = "Line's camera"
            Psets.Rows.Add(Pset)
            ' A rename changes Handling_Device in the in-memory parameter-set rows, even with an
            ' apostrophe in the old name.
            Call_Member(Form, "Pset_Vision_Name_Change", "Line's camera", "Camera_B")
            Assert.Equal("Camera_B", Pset("Handling_Device"))
        End Using
    End Sub

    <Fact>
    Public Sub A_Measure_Module_Is_Deleted_With_Its_Device()
        ' Type index 7 adds a measuring module, whose Measure_Module row must go with the device.
        Add_And_Delete_Device(7, "Gauge")
        Assert.Empty(Rows("SELECT Name FROM Measure_Module"))
    End Sub

    <Fact>
    Public Sub A_Measure_Module_Named_With_An_Apostrophe_Is_Deleted_With_Its_Device()
        Add_And_Delete_Device(7, "Line's gauge")
        Assert.Empty(Rows("SELECT Name FROM Measure_Module"))
    End Sub

    <Fact>
    Public Sub An_Asd_Module_Is_Deleted_With_Its_Device()
        ' Type index 9 fills the ASD table, and its row must go too.
        Add_And_Delete_Device(9, "Driver")
        Assert.Empty(Rows("SELECT Name FROM ASD"))
    End Sub

    <Fact>
    Public Sub A_Camera_Is_Deleted_With_Its_Device()
        ' Type index 10 is a camera with a Vision row.
        Add_And_Delete_Device(10, "Camera")
        Assert.Empty(Rows("SELECT Name FROM Vision"))
    End Sub

    <Fact>
    Public Sub An_Add_Job_Without_A_Number_Stores_Nothing()
        Using Form = Open_Settings()
            CType(Member(Form, "Add_Job_Number_TextEdit"), Control).Text = ""
            CType(Member(Form, "Add_Job_Name_TextEdit"), Control).Text = "Job_A"
            Call_Member(Form, "Add_Job_Confirm_SimpleButton_Click", Nothing, EventArgs.Empty)
            ' Without a number the confirm adds no job row.
            Assert.Equal(0, CType(Member(Form, "Settings_Job_DataTable"), DataTable).Rows.Count)
        End Using
    End Sub

End Class
