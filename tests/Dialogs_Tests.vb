Imports System.Reflection
Imports TELVIRIX

<CollectionDefinition("Dialogs", DisableParallelization:=True)>
Public Class Dialogs_Collection
End Class

''' <summary>
''' The runtime screens' dialogs, created as their callers create them, checked for
''' what the caller reads back. The start's folders point at the test's; message boxes get answers;
''' the timers and links of the dialogs a test opened (Opened) are stopped after it.
''' </summary>
<Collection("Dialogs")>
Public Class Dialogs_Tests
    Inherits Station_Folder

    Private Const F As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static

    Public Sub New()
        MyBase.New("Dialogs_Tests")
    End Sub

    Private Shared Function [Get](Owner As Object, Name As String) As Object
        Return Owner.GetType().GetProperty(Name, F).GetValue(Owner)
    End Function

    Private Shared Sub Click(Owner As Object, Optional Name As String = Nothing)
        GetType(Control).GetMethod("OnClick", F).Invoke(If(Name Is Nothing, Owner, [Get](Owner, Name)), {EventArgs.Empty})
    End Sub

    ''' <summary>Answers with Result the message boxes that the step inside its Using opens on the test's thread; another form fails the test.</summary>
    Private Shared Function Answer(Result As DialogResult) As Dialog_Answerer
        Return New Dialog_Answerer(Sub(Box)
                                       If Not Is_Message_Box(Box) Then Throw New InvalidOperationException("not a message box of the step")
                                       Box.DialogResult = Result
                                   End Sub)
    End Function

    ' A table of text columns ("Name:Type" for others) holding Rows.
    Private Shared Function Table_Of(Columns As String, ParamArray Rows()() As Object) As DataTable
        Dim Table As New DataTable
        For Each Column As String In Columns.Split(","c)
            Table.Columns.Add(Column.Split(":"c)(0), If(Column.Contains(":"), Type.GetType("System." & Column.Split(":"c)(1)), GetType(String)))
        Next
        For Each Row As Object() In Rows
            Table.Rows.Add(Row)
        Next
        Return Table
    End Function

    Private Shared Function Job_Table() As DataTable
        Return Table_Of("Job_ID:Int32,Job_Name", {1, "Front cover"}, {2, "Rear cover"}, {3, "Rear cover B"})
    End Function

#Region "Barcode dialogs"
    <Fact>
    Public Sub Manual_Barcode_Refuses_A_Blank_Entry_And_Hands_Back_The_Barcode()
        Using Dialog As Manual_Barcode = Opened(New Manual_Barcode("", 0))
            Dim Handle As IntPtr = Dialog.Handle
            Using Answer(DialogResult.OK)
                Click(Dialog, "Confirm_Barcode_SimpleButton")
            End Using
            Assert.False(Dialog.Finish_Signal)
            [Get](Dialog, "Barcoder_MemoEdit").Text = "  SN-0001 "
            Click(Dialog, "Confirm_Barcode_SimpleButton")
            Assert.True(Dialog.Finish_Signal)
            Assert.Equal("SN-0001", Dialog.New_Barcode)
        End Using
    End Sub

    <Fact>
    Public Sub Manual_Barcode_Confirms_A_Pushed_Barcode_Only_When_It_Is_Not_Blank()
        Using Dialog As Manual_Barcode = Opened(New Manual_Barcode("", 0))
            Dim Handle As IntPtr = Dialog.Handle
            Dialog.Input_Barcode("  ", True)
            Dim Watch As Stopwatch = Stopwatch.StartNew()
            Pump_Until(Function() Watch.ElapsedMilliseconds > 1000, "the confirm timer")
            Assert.False(Dialog.Finish_Signal)
            Dialog.Input_Barcode("SN-0002", True)
            Pump_Until(Function() Dialog.Finish_Signal, "the confirmation")
            Assert.Equal("SN-0002", Dialog.New_Barcode)
        End Using
    End Sub

    <Fact>
    Public Sub Multi_Job_Selection_Hands_Back_The_Focused_Job()
        Using Dialog As New Multi_Job_Selection({2, 3, 9}, Job_Table())
            Dim View As Object = [Get](Dialog, "Multi_Job_Selection_List_GridView")
            Assert.Equal(2, View.RowCount)
            View.FocusedRowHandle = 1
            Click(Dialog, "Confirm_SimpleButton")
            Assert.Equal(3, Dialog.Confirmed_ID)
        End Using
    End Sub

    <Fact>
    Public Sub Multi_Job_Selection_Hands_Back_The_Clicked_Job()
        Using Dialog As New Multi_Job_Selection({2, 3, 9}, Job_Table())
            Dim Handle As IntPtr = Dialog.Handle
            ' A click on the second row's cell, as the list's grid reports it
            Dim Grid As DataGridView = GetType(DevExpress.XtraGrid.GridControl).GetField("Grid", F).GetValue([Get](Dialog, "Multi_Job_Selection_List_GridControl"))
            GetType(DataGridView).GetMethod("OnCellClick", F).Invoke(Grid, {New DataGridViewCellEventArgs(0, 1)})
            Assert.Equal(3, Dialog.Confirmed_ID)
        End Using
    End Sub

    ''' <summary>The station's multi barcode list (table Multi_Barcode) shows its names, and Confirm lies on the window.</summary>
    <Fact>
    Public Sub Multi_Barcode_Settings_Shows_Its_Names_With_Confirm_On_The_Window()
        Using Dialog As New Multi_Barcode_Settings()
            GetType(Multi_Barcode_Settings).GetField("Multi_Barcode_DataTable", F).SetValue(Dialog, Table_Of("ID:Int32,Name,Initial_Value", {1, "SN_Part", ""}))
            Dialog.Show()
            Application.DoEvents()
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = [Get](Dialog, "Multi_Barcode_Data_GridView")
            Assert.Equal("SN_Part", View.GetRowCellValue(0, CType([Get](Dialog, "Barcode_Name_GridColumn"), DevExpress.XtraGrid.Columns.GridColumn).FieldName))
            Dim Confirm As Control = [Get](Dialog, "Confirm_SimpleButton")
            Assert.True(Dialog.ClientRectangle.Contains(Dialog.RectangleToClient(Confirm.RectangleToScreen(Confirm.ClientRectangle))))
        End Using
    End Sub

    ''' <summary>Confirm with a settings folder whose Settings.db cannot be opened (the folder is missing) alerts and keeps the dialog open, instead of throwing.</summary>
    <Fact>
    Public Sub Multi_Barcode_Settings_Confirm_Without_Its_Database_Alerts_And_Stays_Open()
        Using Dialog As New Multi_Barcode_Settings()
            GetType(Multi_Barcode_Settings).GetField("Settings_Path", F).SetValue(Dialog, Path.Combine(Work_Folder, "Missing"))
            Using Answer(DialogResult.OK)
                Click(Dialog, "Confirm_SimpleButton")
            End Using
            Assert.False(Dialog.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Multi_Barcode_Enter_Hands_Back_The_Barcodes_And_The_Job()
        Dim Rows As DataTable = Table_Of("ID:Int32,Name,Initial_Value", {1, "Part ID", ""}, {2, "Colour", "Red;Blue"})
        Using Dialog As New Multi_Barcode_Enter(1, Rows, Job_Table())
            Assert.Equal(2, [Get](Dialog, "Barcode_2_ComboBoxEdit").Items.Count)
            Using Answer(DialogResult.OK)
                Click(Dialog, "OK_SimpleButton")
            End Using
            Assert.False(Dialog.Finish_Signal)
            Dialog.Input_Barcode("PID-778")
            Click(Dialog, "OK_SimpleButton")
            Assert.True(Dialog.Finish_Signal)
            Assert.Equal({"PID-778", "Red", "", "", ""}, Dialog.Barcode_Array)
            Assert.Equal(1, Dialog.Job_ID)
        End Using
    End Sub

    <Fact>
    Public Sub Job_Multi_Barcode_Enter_Collects_The_Job_Barcodes()
        ' Field 1 checked by Barcode_Rule 1 (the full code against a template, x any character), its
        ' type blank as the settings window stores it
        Dim Rules As DataTable = Table_Of("ID:Int32,Type,Usage:Int32,Name,Length,Character,Start_Index:Int32,End_Index:Int32,Fixed_Text,Enabled:Int32", {1, "", 0, "Motor", "5", "", 1, 1, "MOTxx", 1})
        Using Dialog As New Job_Multi_Barcode_Enter(3, {1, 0, 0, 0, 0, 0, 0, 0, 0, 0}, "Motor,Cover,,,,,,,,".Split(","c), 1, Rules)
            Dialog.Show()
            Application.DoEvents()
            Using Answer(DialogResult.OK)
                Dialog.Input_Barcode("COV-9")
            End Using
            Assert.Equal("", Dialog.Barcode(0))
            Dialog.Input_Barcode("MOT-1")
            Application.DoEvents()
            Using Answer(DialogResult.OK)
                Dialog.Input_Barcode("COV-2")
            End Using
            Assert.True(Dialog.Finish_Signal)
            Assert.Equal({"MOT-1", "COV-2", ""}, Dialog.Barcode.Take(3).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Job_End_Barcode_Enter_Waits_For_The_Vision_Verdict()
        ' The vision peer on Vision_Inspection's default link, 127.0.0.1:8500; the dialog's link
        ' (its Vision_Inspection) is stopped after the test (Opened)
        Using Vision_Peer As New Peer("vision", 8500)
            Wait_Tcp_Ready(8500, Vision_Peer)
            Using Dialog As Job_End_Barcode_Enter = Opened(New Job_End_Barcode_Enter("SN-0001", 3, 1, 7))
                Dim Layout As Control = [Get](Dialog, "LayoutControl")
                Assert.False(Layout.Enabled)
                Dialog.Show()
                ' Any box (the link's NG or timeout questions) fails the test
                Using New Dialog_Answerer(Sub(Box) Throw New InvalidOperationException("the vision link asked: " & Box.Text & "; " & Vision_Peer.ToString()))
                    Pump_Until(Function() Layout.Enabled, "the vision verdict")
                End Using
                Dialog.Input_Barcode("SN-0001")
                Assert.True(Dialog.Signal)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Order_List_Hands_Back_An_Order_File_Of_The_Data_Folder()
        Directory.CreateDirectory(Path.Combine(Work_Folder, "Data", "Order"))
        File.WriteAllText(Path.Combine(Work_Folder, "Data", "Order", "ORD-1001.Order"), "")
        Using Dialog As New Order_List()
            Assert.Equal(1, [Get](Dialog, "Order_List_GridView").RowCount)
            Click([Get](Dialog, "windowsUIButtonPanel").Controls(0))
            Assert.Equal(1, Dialog.Result)
            Assert.Equal("ORD-1001", Dialog.Order_Name_Output)
        End Using
    End Sub
#End Region

#Region "Step dialogs"
    <Fact>
    Public Sub Enter_Data_Judges_The_Runtime_Table_With_A_Gauge_Reading()
        ' As Standard_Runtime.Select_Pset_Type04 builds it: X upper, Y lower limit, Z value, Value result
        Dim Table As DataTable = Table_Of("Step:Int16,ID,X,Y,Z,Variable,Value,Qty", {1, "Gap", "0.6", "0.4", "0", "mm", "", ""}, {2, "Height", "12.5", "12.1", "0", "mm", "", ""})
        Dim Back As DataTable
        Using Dialog As New Enter_Data(Table, "Gauge", Table_Of("Name,Type,Properties", {"Gauge", "1", "/dev/ttyS99"}))
            Dialog.Show()
            Dim View As Object = [Get](Dialog, "Enter_Data_GridView")
            View.FocusedRowHandle = 0
            View.SetFocusedRowCellValue("Enter_Data_Value_Transfer", "0.72")
            ' h's CodeChanged(1, name, reading) of a gauge line
            GetType(Enter_Data).GetMethod("ReceiveMeasure_CodeChangeCatched", F).Invoke(Dialog, {1, "Gauge", "+12.30"})
            Using Answer(DialogResult.OK)
                Dialog.Close()
            End Using
            Back = Dialog.Enter_Data_DataTable
        End Using
        Assert.Equal("Step,ID,X,Y,Z,Variable,Value,Qty", String.Join(",", Back.Columns.Cast(Of DataColumn).Select(Function(C) C.ColumnName)))
        Assert.Equal({"0.72", "12.3"}, Back.Rows.Cast(Of DataRow).Select(Function(R) CStr(R("Z"))).ToArray())
        Assert.Equal({"Fail", "Pass"}, Back.Rows.Cast(Of DataRow).Select(Function(R) CStr(R("Value"))).ToArray())
    End Sub

    <Fact>
    Public Sub Enter_Data_Keeps_The_Gauge_Formula_In_Its_Row_And_Fails_A_Cleared_Value()
        ' Row 2 doubles its own gauge reading (Qty the formula); row 3 holds a value already entered
        Dim Table As DataTable = Table_Of("Step:Int16,ID,X,Y,Z,Variable,Value,Qty", {1, "Offset", "0.2", "-0.2", "0.1", "mm", "", ""}, {2, "Depth", "30", "20", "", "mm", "", ":2;*2"}, {3, "Height", "12.5", "12.1", "12.3", "mm", "", ""})
        Dim Back As DataTable
        Using Dialog As New Enter_Data(Table, "Gauge", Table_Of("Name,Type,Properties", {"Gauge", "1", "/dev/ttyS99"}))
            Dialog.Show()
            Dim View As Object = [Get](Dialog, "Enter_Data_GridView")
            ' The operator clears the first value, and the focus moves on to the gauge row
            View.FocusedRowHandle = 0
            View.SetFocusedRowCellValue("Enter_Data_Value_Transfer", "")
            GetType(Enter_Data).GetMethod("ReceiveMeasure_CodeChangeCatched", F).Invoke(Dialog, {1, "Gauge", "+12.30"})
            Using Answer(DialogResult.OK)
                Dialog.Close()
            End Using
            Back = Dialog.Enter_Data_DataTable
        End Using
        Assert.Equal({"", "24.6", "12.3"}, Back.Rows.Cast(Of DataRow).Select(Function(R) CStr(R("Z"))).ToArray())
        Assert.Equal({"Fail", "Pass"}, Back.Rows.Cast(Of DataRow).Take(2).Select(Function(R) CStr(R("Value"))).ToArray())
    End Sub

    <Fact>
    Public Sub Check_Table_Exports_A_Signed_PDF_That_The_Viewers_Show()
        Dim Sheet As String = Path.Combine(Work_Folder, "Sheet.rtf")
        File.WriteAllText(Sheet, "{\rtf1\ansi Torque checked\par}")
        Using Dialog As New Check_Table(Sheet, Work_Folder, "administrator", "JOB-01")
            Dialog.Show()
            [Get](Dialog, "BarButtonItem1").GetType().GetMethod("PerformClick", F).Invoke([Get](Dialog, "BarButtonItem1"), {Nothing})
            Using Answer(DialogResult.OK)
                Dialog.Close()
            End Using
        End Using
        Dim Pdf As String = Path.Combine(Work_Folder, "Sheet_JOB-01.pdf")
        Assert.Contains("(administrator " & Now.ToString("yyyy/MM/dd"), File.ReadAllText(Pdf))
        ' The help and check sheet viewers show such files
        Using Viewer As New Pdf_Viewer(Pdf)
            Assert.Equal(Pdf, [Get](Viewer, "PdfViewer1").DocumentFilePath)
        End Using
        Using Viewer As New FileViewer(Sheet)
            Assert.Contains("Torque checked", [Get](Viewer, "RichEditControl1").Text)
        End Using
    End Sub

    ''' <summary>Check_Table_Settings' source file button (its first) opens the file choice and shows the chosen file.</summary>
    <Fact>
    Public Sub Check_Table_Settings_Source_Button_Shows_The_Chosen_File()
        Dim Sheet As String = Path.Combine(Work_Folder, "Sheet.rtf")
        File.WriteAllText(Sheet, "sheet")
        Using Dialog As New Check_Table_Settings("")
            Dim Handle As IntPtr = Dialog.Handle
            Dim Source As DevExpress.XtraEditors.ButtonEdit = [Get](Dialog, "Check_Table_Source_File_ButtonEdit")
            Using Answer_File_Dialog(Sheet)
                Source.PerformClick(Source.Properties.Buttons(0))
            End Using
            Assert.Equal(Sheet, Source.Text)
        End Using
    End Sub

    ''' <summary>The job's Excel output folder dialog (Main_Settings opens it with the stored folder) closes on an existing folder and hands it back.</summary>
    <Fact>
    Public Sub Job_Excel_Output_Settings_Hands_Back_An_Existing_Folder()
        Using Dialog As New Job_Excel_Output_Settings("")
            Dialog.Show()
            [Get](Dialog, "Excel_Path_MemoEdit").Text = Work_Folder
            ' A question that the folder is missing is cancelled, which keeps the dialog open
            Using Answer(DialogResult.Cancel)
                Dialog.Close()
            End Using
            Assert.Equal(Work_Folder, Dialog.Job_Excel_Output_Path)
        End Using
    End Sub

    <Fact>
    Public Sub Count_Confirm_Confirms_A_User_Of_The_Users_Table()
        Execute("INSERT INTO Users (User_ID, User_Name, User_Password) VALUES (1, 'Lead', 'pw-1')")
        Using Dialog As Count_Confirm = Opened(New Count_Confirm("None", 0))
            [Get](Dialog, "Permission_User_Name_TextEdit").Text = "Lead"
            [Get](Dialog, "Permission_Password_TextEdit").Text = "wrong"
            Click(Dialog, "Permission_Confrim_SimpleButton")
            Assert.False(Dialog.Login_Signal)
            [Get](Dialog, "Permission_Password_TextEdit").Text = "pw-1"
            Click(Dialog, "Permission_Confrim_SimpleButton")
            Assert.True(Dialog.Login_Signal)
        End Using
        Assert.Contains("确认状态=1", File.ReadAllText(Path.Combine(Work_Folder, "Settings", "Settings.ini")))
    End Sub

    <Fact>
    Public Sub Continue_Work_Resumes_Only_With_The_Job_Code()
        Using Dialog As Continue_Work = Opened(New Continue_Work(Table_Of("UPDATE_TIME,USER_NAME,JOB_ID,JOB_NAME,JOB_CODE", {"", "Lead", "1", "Front cover", "SN-0001"})))
            Dim Handle As IntPtr = Dialog.Handle
            Click(Dialog, "Continue_Work_Ask_Yes_SimpleButton")
            Dim Memo As Control = [Get](Dialog, "Continue_Work_Barcode_MemoEdit")
            Memo.Text = "SN-0002"
            Using Answer(DialogResult.OK)
                Click(Dialog, "Continue_Work_Barcode_Confirm_SimpleButton")
            End Using
            Assert.Equal(0, Dialog.Result)
            Memo.Text = "SN-0001"
            Click(Dialog, "Continue_Work_Barcode_Confirm_SimpleButton")
            Assert.Equal(1, Dialog.Result)
        End Using
    End Sub

    <Fact>
    Public Sub Continue_Work_Resumes_With_The_Job_Code_Of_Any_Row()
        Using Dialog As Continue_Work = Opened(New Continue_Work(Table_Of("UPDATE_TIME,USER_NAME,JOB_ID,JOB_NAME,JOB_CODE", {"", "Lead", "1", "Front cover", "SN-0001"}, {"", "Lead", "2", "Back cover", "SN-0002"})))
            Assert.True(Dialog.Check_Continue_Job_Code("SN-0001"))
        End Using
    End Sub
#End Region

#Region "Viewers"
    <Fact>
    Public Sub Video_Viewer_Plays_And_Pauses_The_Help_Video()
        ' 2 s of 16x16 YUV4MPEG2 video at 10 frames a second
        Dim Video As String = Path.Combine(Work_Folder, "Help.y4m")
        Dim Frame As Byte() = Text.Encoding.ASCII.GetBytes("FRAME" & vbLf).Concat(New Byte(383) {}).ToArray()
        File.WriteAllBytes(Video, Text.Encoding.ASCII.GetBytes("YUV4MPEG2 W16 H16 F10:1 Ip C420jpeg" & vbLf).Concat(Enumerable.Repeat(Frame, 20).SelectMany(Function(B) B)).ToArray())
        Using Dialog As New Video_Viewer(Video)
            Dim Player As VlcPlayer = GetType(Video_Viewer).GetField("vlc_player", F).GetValue(Dialog)
            Try
                Dialog.Show()
                Assert.Equal(2, [Get](Dialog, "trackBar1").Maximum)
                Click(Dialog, "VideoViewer_Control_Pause_Button")
                Assert.False(CBool(GetType(Video_Viewer).GetField("is_playinig", F).GetValue(Dialog)))
                ' Stop after the pause stops the player too (a later Pause would resume the old media)
                Click(Dialog, "VideoViewer_Control_Stop_Button")
                Assert.Equal("Stopped", GetType(VlcPlayer).GetField("Player", F).GetValue(Player).State.ToString())
            Finally
                ' The viewer never releases its player, whose threads draw into the viewer's window: its
                ' clock stops, then the player (Stop returns when libvlc's input and video output have
                ' ended), before the window goes; the player is released after.
                Stop_Screen(Dialog)
                Player.Stop()
                Dialog.Close()
                Player.Dispose()
            End Try
        End Using
    End Sub
#End Region

End Class
