Imports System.Data.SQLite
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Main_Device_Settings opened as Main_Settings opens it (ID, name,
''' type, the type's table as read from the settings database, the IO box table, the tool drivers,
''' the sockets); Confirm hands the edited device back in Device_DataTable; the test buttons reach
''' the device peer and, through the driver loading, the stand-in tool driver.
''' </summary>
Public Class Device_Settings_Tests

    Private Shared ReadOnly Output As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Public and NonPublic instance members, so reflection reaches the forms' private controls,
    ''' fields and handlers; static members are not matched.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>A device table with the columns of docs/DATA_LAYOUT.md 2.4 (the template's table).</summary>
    Private Shared Function Layout_Table(Name As String) As DataTable
        Dim Table As New DataTable
        ' Opened read only, so the template is only read. Each call returns a new table whose
        ' columns follow the template's order, which the Rows.Add calls below fill by position.
        Using Connection As New SQLiteConnection("Data Source=" & Path.Combine(Output, "Template", "Settings.db") & ";Read Only=True;")
            Connection.Open()
            Using Adapter As New SQLiteDataAdapter("SELECT * FROM " & Name, Connection)
                Adapter.Fill(Table)
            End Using
        End Using
        Return Table
    End Function

    ''' <summary>A control or field of a form, by name.</summary>
    Private Shared Function Member(Target As Object, Name As String) As Object
        ' VB exposes WithEvents controls as properties, so the property is tried first and other
        ' members are read as fields. A name that is neither makes GetField return Nothing, and
        ' the call throws.
        Dim Prop As PropertyInfo = Target.GetType().GetProperty(Name, Flags)
        Return If(Prop IsNot Nothing, Prop.GetValue(Target), Target.GetType().GetField(Name, Flags).GetValue(Target))
    End Function

    ''' <summary>Raises a control's event (OnClick, OnLeave) to the handler the form joined.</summary>
    Private Shared Sub Raise(Target As Object, Method As String)
        ' The On methods are protected, so they are invoked by reflection. The event reaches the
        ' form's handlers as a user's click or leaving the control would.
        GetType(Control).GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Hands Answer, at every turn until they close, the dialogs that the step opens from now on (Dialog_Answerer).
    ''' </summary>
    Private Shared Function Step_Answerer(Answer As Action(Of Form)) As Dialog_Answerer
        ' A Nothing Answer still yields an answerer, one that leaves every dialog as it is.
        Return New Dialog_Answerer(Sub(Box) If Answer IsNot Nothing Then Answer(Box), Every_Turn:=True)
    End Function

    ''' <summary>
    ''' Opens Form (non-modal, as ShowDialog would, with a UI synchronization context so the workers'
    ''' completions come back to this thread) and runs Body while the dialogs Body opens are handed to
    ''' Answer (Step_Answerer); then closes the window and stops what it started.
    ''' </summary>
    Private Shared Sub With_Form(Form As Main_Device_Settings, Body As Action, Optional Answer As Action(Of Form) = Nothing)
        Dim Saved As SynchronizationContext = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Try
            ' Show instead of ShowDialog keeps this thread free to run Body. The answerer is
            ' disposed when Body returns, before the form is closed.
            Form.Show()
            Using Step_Answerer(Answer)
                Body()
            End Using
        Finally
            Form.Device_Result = 1 ' closes without its question; FormClosed stops the tool driver
            ' Body may already have closed and disposed the form, so Close is called only while it
            ' still exists.
            If Not Form.IsDisposed Then Form.Close()
            Stop_Screen(Form)
            ' Disposed after Stop_Screen; the caller's context is restored last, even when Body
            ' failed.
            Form.Dispose()
            SynchronizationContext.SetSynchronizationContext(Saved)
        End Try
    End Sub

    ''' <summary>Closes a form after the timer's turn (its closing question opens a dialog of its own).</summary>
    Private Shared Sub Close_Later(Open_Form As Form)
        ' BeginInvoke queues Close for the next pump of the form's thread. The answer handler
        ' therefore returns first, and the closing question is met as a new dialog on a later
        ' turn.
        Open_Form.BeginInvoke(New MethodInvoker(AddressOf Open_Form.Close))
    End Sub

    ''' <summary>The text of Mono's message box (MessageBox.Show), Nothing for other forms.</summary>
    Private Shared Function Message_Of(Box As Form) As String
        ' Only a form whose type is named MessageBoxForm yields text, read from its private field
        ' msgbox_text.
        If Box.GetType().Name <> "MessageBoxForm" Then Return Nothing
        Return CStr(Box.GetType().GetField("msgbox_text", Flags).GetValue(Box))
    End Function

    <Fact>
    Public Sub Scanner_Edit_Goes_Back_In_The_Table_Main_Settings_Gave()
        Dim Table As DataTable = Layout_Table("Barcode_Scanner")
        ' Values go in by column position: column 0 is the name, 1 holds 4, and 8 and 9 hold the
        ' IP address and port, the four columns the assertion below reads back.
        Table.Rows.Add("Scanner1", 4, "", "", "", "", "", "0,0", "127.0.0.1", "9103", "0,0")
        Dim Form As New Main_Device_Settings(1, "Scanner1", 1, Table, Layout_Table("IO_Box"), {"Default"}, Nothing)
        With_Form(Form, Sub()
                            Dim Port As Object = Member(Form, "Barcode_Scanner_Port_SpinEdit")
                            ' The spin edit's value arrives as a Decimal through late binding on
                            ' Object.
                            Assert.Equal(9103D, CDec(Port.Value))
                            Port.Value = 9200D
                            ' Leave is raised after the value changes, as a user leaving the box
                            ' would.
                            Raise(Port, "OnLeave")
                            Raise(Member(Form, "Confirm_SimpleButton"), "OnClick")
                            ' Waits for Device_Result to become 1 after Confirm.
                            Pump_Until(Function() Form.Device_Result = 1, "the save")
                        End Sub)
        ' The same DataTable instance comes back, edited in place, not a copy.
        Assert.Same(Table, Form.Device_DataTable)
        Assert.Equal(1, Table.Rows.Count)
        ' Port 9200, set as a Decimal, is read back as the text 9200, next to the unchanged name,
        ' the 4 and the IP address.
        Assert.Equal({"Scanner1", "4", "127.0.0.1", "9200"}, {0, 1, 8, 9}.Select(Function(i) Table.Rows(0)(i).ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub IO_Box_Edit_Updates_Its_Own_Row()
        Dim Table As DataTable = Layout_Table("IO_Box")
        Table.Rows.Add("Box1", 100, 0, "127.0.0.1", "9100", 0, "COM1")
        ' The IO box table is passed both as the device's table and as the IO box table. The save
        ' must therefore update its one row rather than add a second row to the same table.
        Dim Form As New Main_Device_Settings(3, "Box1", 3, Table, Table, {"Default"}, Nothing)
        With_Form(Form, Sub()
                            Raise(Member(Form, "Confirm_SimpleButton"), "OnClick")
                            Pump_Until(Function() Form.Device_Result = 1, "the save")
                        End Sub)
        Assert.Equal(1, Table.Rows.Count)
        ' Confirm without edits keeps the port text 9100.
        Assert.Equal("9100", Table.Rows(0)("Port_No").ToString())
    End Sub

    <Fact>
    Public Sub Scanner_Test_Button_Shows_The_Code_The_Peer_Sent()
        Dim Port As Integer = Free_Tcp_Port()
        Dim Scanner_Peer As New Peer("barcode-tcp", Port)
        Dim Test_Screen As Form = Nothing
        Try
            ' Returns only when this peer's log shows the probe, so the test talks to this peer
            ' and no other.
            Wait_Tcp_Ready(Port, Scanner_Peer)
            Dim Table As DataTable = Layout_Table("Barcode_Scanner")
            Table.Rows.Add("Scanner1", 4, "", "", "", "", "", "0,0", "127.0.0.1", Port.ToString(), "0,0")
            Dim Form As New Main_Device_Settings(1, "Scanner1", 1, Table, Layout_Table("IO_Box"), {"Default"}, Nothing)
            Dim Shown As String = Nothing
            With_Form(Form, Sub() Raise(Member(Form, "Barcode_Scanner_Test_SimpleButton"), "OnClick"),
                      Sub(Open_Form)
                          ' The answer runs on every turn while the test screen is open, so the
                          ' memo is read again and again until the peer's code arrives.
                          If TypeOf Open_Form Is Barcode_Sanner_Test Then
                              Test_Screen = Open_Form
                              Dim Text As String = CType(Member(Open_Form, "Barcoder_Test_MemoEdit"), Control).Text
                              ' The Shown Is Nothing check records the text and queues the close
                              ' only once, on the first turn the memo holds CODE.
                              If Shown Is Nothing AndAlso Text.Contains("CODE") Then Shown = Text : Close_Later(Open_Form)
                          ElseIf Is_Message_Box(Open_Form) Then
                              Open_Form.DialogResult = DialogResult.OK ' the test screen's closing question
                          End If
                      End Sub)
            ' If the screen never showed a code, Shown is still Nothing and this assertion fails.
            Assert.StartsWith("CODE0001", Shown)
        Finally
            ' The screen's closing stopped its scanner; its socket is shut by the stop's worker.
            If Test_Screen IsNot Nothing Then Pump_Until(Function() Not Member(Member(Test_Screen, "Barcode_Scanner"), "Barcode_Scanner_Stop_BackgroundWorker").IsBusy, "the scanner's stop")
            Scanner_Peer.Dispose()
        End Try
    End Sub

    ''' <summary>A protocol module whose stored settings lack their seven fields is shown with the serial defaults.</summary>
    <Fact>
    Public Sub Protocol_Module_With_Incomplete_Settings_Shows_The_Defaults()
        Dim Table As DataTable = Layout_Table("Protocol")
        ' Only four values: the seven protocol fields are absent from the stored settings.
        Table.Rows.Add("Proto1", "TCP", "", "")
        Using Form As New Main_Device_Settings(1, "Proto1", 4, Table, Layout_Table("IO_Box"), {"Default"}, Nothing)
            ' Called directly on a form that was never shown, with the table and the device name
            ' as arguments.
            Form.GetType().GetMethod("Display_Protocol_Module_Data", Flags).Invoke(Form, {Table, "Proto1"})
            ' The default port name is the device name followed by _Undefined, so Proto1 gives
            ' Proto1_Undefined.
            Assert.Equal("Proto1_Undefined", CType(Member(Form, "Protocol_Module_PortName_TextEdit"), Control).Text)
        End Using
    End Sub

    ''' <summary>A device named with an apostrophe, saved twice, stays one row under its own name.</summary>
    <Fact>
    Public Sub A_Name_With_An_Apostrophe_Is_Saved_Once_Under_Its_Own_Name()
        Dim Table As DataTable = Layout_Table("Measure_Module")
        ' The same table serves both rounds, so the second save meets the row the first one added.
        For Each Round As Integer In {1, 2}
            Dim Form As New Main_Device_Settings(1, "Gauge'1", 7, Table, Layout_Table("IO_Box"), {"Default"}, Nothing)
            With_Form(Form, Sub()
                                Raise(Member(Form, "Confirm_SimpleButton"), "OnClick")
                                Pump_Until(Function() Form.Device_Result = 1, "the save")
                            End Sub)
        Next
        ' Exactly one row remains, named Gauge'1 with its apostrophe unchanged.
        Assert.Equal({"Gauge'1"}, Table.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray())
    End Sub

    ''' <summary>
    ''' Position module: type 1 chosen in the window shows its Port box; the test screen reads the
    ''' peer's two sensors (1000 + 0..99, 2000 + 0..99) and closes after its closing question.
    ''' </summary>
    <Fact>
    Public Sub Position_Module_Type_1_Test_Screen_Reads_The_Peer_And_Closes()
        ' Two consecutive free ports, Port and Port + 1, for the peer started with a count of 2.
        Dim Port As Integer = Free_Tcp_Port(2)
        Dim Sensor_Peer As New Peer("position", Port, 2)
        Dim Test_Screen As Form = Nothing
        Try
            ' Readiness is checked on Port + 1, the higher of the two.
            Wait_Tcp_Ready(Port + 1, Sensor_Peer)
            Dim Table As DataTable = Layout_Table("Position_Module")
            Table.Rows.Add("Pos1", 0, "COM1,9600,None,8,One", 2, 0, "", "0,0,0,0")
            Dim Form As New Main_Device_Settings(1, "Pos1", 5, Table, Layout_Table("IO_Box"), {"Default"}, Nothing)
            Dim Readings As Integer() = Nothing
            Dim Asked As Stopwatch = Nothing
            With_Form(Form, Sub()
                                Dim Type_Box As ComboBox = CType(Member(Form, "Position_Module_Type_ComboBoxEdit"), ComboBox)
                                ' Index 1 is chosen and then Leave is raised; the assertion after
                                ' it needs the Port item to be visible Always.
                                Type_Box.SelectedIndex = 1
                                Raise(Type_Box, "OnLeave")
                                Assert.Equal(DevExpress.XtraLayout.Utils.LayoutVisibility.Always, Member(Form, "Position_Module_Port_SpinEdit_LayoutControlItem").Visibility)
                                Member(Form, "Position_Module_IP_TextEdit").Text = "127.0.0.1"
                                Raise(Member(Form, "Position_Module_IP_TextEdit"), "OnLeave")
                                ' The peer's Port, an Integer, is set on the spin edit through
                                ' late binding.
                                Member(Form, "Position_Module_Port_SpinEdit").Value = Port
                                Raise(Member(Form, "Position_Module_Port_SpinEdit"), "OnLeave")
                                Raise(Member(Form, "Position_Module_Test_SimpleButton"), "OnClick")
                            End Sub,
                      Sub(Open_Form)
                          If TypeOf Open_Form Is Position_Module_Test Then
                              Test_Screen = Open_Form
                              Dim E1, E2 As Integer
                              ' Both values must parse as positive integers before they count as
                              ' readings. Until then this turn does nothing, and the next turn
                              ' tries again.
                              If Asked Is Nothing AndAlso Integer.TryParse(Member(Open_Form, "Position_Module_Test_E1_Value_TextEdit").Text, E1) AndAlso E1 > 0 AndAlso
                                 Integer.TryParse(Member(Open_Form, "Position_Module_Test_E2_Value_TextEdit").Text, E2) AndAlso E2 > 0 Then
                                  Readings = {E1, E2}
                                  ' The stopwatch starts when the close is queued and times how
                                  ' long the screen stays open after its closing question.
                                  Asked = Stopwatch.StartNew()
                                  Close_Later(Open_Form)
                              ElseIf Asked IsNot Nothing AndAlso Asked.ElapsedMilliseconds > 15000 Then
                                  ' By this point the assertion on Asked below will fail anyway;
                                  ' disposing here only keeps the wait from hanging.
                                  Open_Form.Dispose() ' still open: ends the test's wait
                              End If
                          ElseIf Is_Message_Box(Open_Form) Then
                              Open_Form.DialogResult = DialogResult.OK ' the test screen's closing question
                          End If
                      End Sub)
            ' Readings stays Nothing if no positive pair was ever shown, and then this line
            ' throws.
            Assert.InRange(Readings(0), 1000, 1099)
            Assert.InRange(Readings(1), 2000, 2099)
            ' Asked keeps running until this line, so the whole close, its question included, must
            ' finish within 15 seconds of the readings.
            Assert.True(Asked.ElapsedMilliseconds < 15000, "the test screen stayed open after its closing question")
        Finally
            ' The closing stopped the screen's module but leaves its timers and sensor sockets (Devices_Tests): stopped before the peer ends.
            If Test_Screen IsNot Nothing AndAlso Member(Test_Screen, "Position_Module") IsNot Nothing Then Devices_Tests.Stop_Position_Module(Member(Test_Screen, "Position_Module"))
            ' The peer ends only after the module's sockets are stopped.
            Sensor_Peer.Dispose()
        End Try
    End Sub

    ''' <summary>Runs the tool page's connection test with a tool of Tool_Type; returns the message shown and the driver loaded.</summary>
    Private Shared Function Tool_Test(Tool_Type As String) As Object()
        Dim Table As DataTable = Layout_Table("Tool")
        Table.Rows.Add("Tool1", 7, Tool_Type, "SN1", "127.0.0.1,4545", 0, 0, 0, "", "", "")
        ' The tool type is also the only entry of the driver list handed to the form.
        Dim Form As New Main_Device_Settings(2, "Tool1", 0, Table, Layout_Table("IO_Box"), {Tool_Type}, Layout_Table("Socket_Data"))
        Dim Message As String = Nothing
        Dim Driver As Object = Nothing
        With_Form(Form, Sub()
                            Raise(Member(Form, "Tool_Test_Connect_SimpleButton"), "OnClick")
                            ' Waits first for the message the test shows, then for the worker to
                            ' finish, so Tool_Object is read only after the connection attempt is
                            ' over.
                            Pump_Until(Function() Message IsNot Nothing, "the test's message")
                            Pump_Until(Function() Not Member(Form, "Tool_Connect_BackgroundWorker").IsBusy, "the connection test's worker")
                            Driver = Member(Form, "Tool_Object")
                        End Sub,
                  Sub(Box)
                      ' Every Mono message box is answered OK. Its text becomes Message, which
                      ' also ends the first wait.
                      If Message_Of(Box) IsNot Nothing Then Message = Message_Of(Box) : Box.DialogResult = DialogResult.OK
                  End Sub)
        ' The message comes first and the driver second; the driver is Nothing when none was
        ' loaded.
        Return {Message, Driver}
    End Function

    <Fact>
    Public Sub Tool_Test_Connection_Starts_The_Stand_In_Driver()
        ' The program loads StartupPath\Tool_Driver\<type>.dll; here the type names a copy of the
        ' stand-in driver built beside the program (a rooted type keeps Path.Combine on it).
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "Device_Settings_Tests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        ' With Output ending in, for example, bin/Debug/net48/, trimming the separator makes net48
        ' the last segment, so Parent.Name is Debug. The driver is then taken from the build of
        ' the same configuration.
        Dim Config As String = New DirectoryInfo(Output.TrimEnd("/"c, "\"c)).Parent.Name
        File.Copy(Path.GetFullPath(Path.Combine(Output, "..", "..", "..", "..", "src", "bin", Config, "net48", "Tool_Driver", "Default.dll")), Path.Combine(Folder, "Default.dll"))
        Try
            ' The type Folder/Default, with .dll added, names the copy made above.
            Dim Result As Object() = Tool_Test(Path.Combine(Folder, "Default"))
            Assert.Equal("device_connection", Result(0))
            Assert.Equal("Tool_Driver.Tool", Result(1).GetType().FullName)
            ' The file's name carries the 7 given as the second value of the tool row.
            Assert.True(File.Exists(Path.Combine(Folder, "7_runs.txt")))
        Finally
            ' Deleted with its contents even when an assertion fails.
            Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Tool_Test_Connection_Without_Its_Driver_Says_No_Hardware()
        Dim Result As Object() = Tool_Test("No_Such_Driver")
        ' With no DLL for the type, the test reports No_Hardware and leaves Tool_Object as
        ' Nothing.
        Assert.Equal("No_Hardware", Result(0))
        Assert.Null(Result(1))
    End Sub

    <Fact>
    Public Sub Scanner_With_An_Empty_Name_Loads_Nothing_Of_Its_Row()
        Dim Table As DataTable = Layout_Table("Barcode_Scanner")
        Table.Rows.Add("", 4, "", "", "", "", "", "0,0", "10.0.0.9", "9103", "0,0")
        Dim Form As New Main_Device_Settings(1, "", 1, Table, Layout_Table("IO_Box"), {"Default"}, Nothing)
        With_Form(Form, Sub()
                            ' An index of -1 means no mode was chosen, so nothing of the row was
                            ' loaded.
                            Assert.Equal(-1, CInt(Member(Form, "Barcode_Scanner_Mode_ComboBoxEdit").SelectedIndex))
                            Assert.Equal("", CType(Member(Form, "Barcode_Scanner_IP_TextEdit"), Control).Text)
                        End Sub)
    End Sub

    ''' <summary>
    ''' Body on the settings window as the runtime opens it, over a template Settings.db holding Rows (with a
    ''' UI synchronization context, so the device window's save comes back to this thread); then the window's
    ''' timers and workers are stopped and it is closed.
    ''' </summary>
    Private Shared Sub With_Settings(Body As Action(Of Main_Settings, String), ParamArray Rows() As String)
        ' The trailing slash lets Folder & Settings.db name the file, both here and in Query, and
        ' also as the form's Settings_Path.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "Device_Settings_Tests_" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(Folder)
        ' Each run works on its own copy, so the template stays untouched and runs share no rows.
        File.Copy(Path.Combine(Output, "Template", "Settings.db"), Folder & "Settings.db")
        Dim Saved As SynchronizationContext = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Try
            ' Rows are inserted before the form exists, so the tables it loads already hold them.
            For Each Sql As String In Rows
                Query(Folder, Sql)
            Next
            Using Form As New Main_Settings("administrator", "Administrator", 2)
                Try
                    ' Settings_Path is looked up on Main_Settings itself and set before
                    ' Initial_DataTable is invoked, so the tables are read from the copy.
                    GetType(Main_Settings).GetField("Settings_Path", Flags).SetValue(Form, Folder)
                    Form.GetType().GetMethod("Initial_DataTable", Flags).Invoke(Form, Nothing)
                    Form.Show()
                    ' Processes the messages that Show queued before Body runs.
                    Application.DoEvents()
                    Body(Form, Folder)
                Finally
                    ' Stops the window's timers and workers before Using disposes it, even when
                    ' Body fails.
                    Stop_Screen(Form)
                End Try
            End Using
        Finally
            SynchronizationContext.SetSynchronizationContext(Saved)
            ' The folder and its copy are deleted in Finally, after the form is disposed.
            Directory.Delete(Folder, True)
        End Try
    End Sub

    Private Shared Function Query(Folder As String, Sql As String) As List(Of String)
        Dim Result As New List(Of String)
        Using Connection As New SQLiteConnection("Data Source=" & Folder & "Settings.db")
            Connection.Open()
            ' Statements that return no rows, such as INSERT, also run here and yield an empty
            ' list.
            Using Reader = New SQLiteCommand(Sql, Connection).ExecuteReader()
                While Reader.Read()
                    ' Each row becomes its values joined by |, so a Device row of 1, 0 and Tool1
                    ' reads 1|0|Tool1; a NULL reads as empty text.
                    Result.Add(String.Join("|", Enumerable.Range(0, Reader.FieldCount).Select(Function(i) Reader(i).ToString())))
                End While
            End Using
        End Using
        Return Result
    End Function

    ''' <summary>Runs a handler (and with Save the save's work) while the dialogs it opens are handed to Answer (Step_Answerer).</summary>
    Private Shared Sub Handle(Form As Main_Settings, Handler As String, Optional Answer As Action(Of Form) = Nothing, Optional Save As Boolean = False)
        Using Step_Answerer(Answer)
            ' Event handlers get Nothing for both sender and e.
            Form.GetType().GetMethod(Handler, Flags).Invoke(Form, {Nothing, Nothing})
            ' DoWork is called directly on this thread rather than through the worker, so the
            ' database is written before Handle returns and the assertions can read it. It runs
            ' inside the Using, so the save's dialogs are answered too.
            If Save Then Form.GetType().GetMethod("Store_Database_BackgroundWorker_DoWork", Flags).Invoke(Form, {Nothing, New System.ComponentModel.DoWorkEventArgs(0)})
        End Using
    End Sub

    Private Shared Sub Add_Device(Form As Main_Settings, Type As Integer, Name As String, Optional Answer As Action(Of Form) = Nothing)
        ' The type index and name are set as a user would enter them, then the confirm handler
        ' runs while Answer handles any dialog.
        Member(Form, "Add_Hardware_Type_ComboBoxEdit").SelectedIndex = Type
        Member(Form, "Add_Hardware_Name_TextEdit").Text = Name
        Handle(Form, "Add_Hardware_Confirm_SimpleButton_Click", Answer)
    End Sub

    <Fact>
    Public Sub A_Tool_Added_And_Edited_Through_The_Settings_Window_Is_Saved_With_Its_Driver()
        With_Settings(Sub(Form, Folder)
                          ' Type 0 with the name Tool1; the assertion below expects it as the only
                          ' Device row, 1|0|Tool1.
                          Add_Device(Form, 0, "Tool1")
                          Dim Edited As Boolean = False
                          Handle(Form, "Edit_Hardware_BarButtonItem_ItemClick", Sub(Dialog)
                                                                                    ' The answerer is called on every turn, so Edited
                                                                                    ' lets only the first Main_Device_Settings dialog be
                                                                                    ' edited and confirmed.
                                                                                    If Edited OrElse Not TypeOf Dialog Is Main_Device_Settings Then Return
                                                                                    Edited = True
                                                                                    ' The Default driver is chosen by text, committed by
                                                                                    ' Leave, then confirmed.
                                                                                    Member(Dialog, "Tool_Type_ComboBoxEdit").Text = "Default"
                                                                                    Raise(Member(Dialog, "Tool_Type_ComboBoxEdit"), "OnLeave")
                                                                                    Raise(Member(Dialog, "Confirm_SimpleButton"), "OnClick")
                                                                                End Sub, Save:=True)
                          Assert.Equal({"1|0|Tool1"}, Query(Folder, "SELECT * FROM Device"))
                          ' The tool's Tool_ID of 1 matches the Device row's ID.
                          Assert.Equal({"Tool1|1|Default"}, Query(Folder, "SELECT Tool_Name, Tool_ID, Tool_Type FROM Tool"))
                      End Sub)
    End Sub

    <Fact>
    Public Sub A_Device_Name_In_Use_Gets_The_Warning_And_Adds_Nothing()
        With_Settings(Sub(Form, Folder)
                          Dim Shown As String = Nothing
                          ' The name has spaces around it and must still count as the Tool1
                          ' already stored.
                          Add_Device(Form, 1, " Tool1 ", Sub(Box)
                                                             ' The warning comes in the program's own
                                                             ' Message_Box_Form, not Mono's message box; its text
                                                             ' is the first Label inside its first control.
                                                             If Box.GetType().Name <> "Message_Box_Form" Then Return
                                                             Shown = Box.Controls(0).Controls.OfType(Of Label)().First().Text
                                                             Box.DialogResult = DialogResult.OK
                                                         End Sub)
                          Assert.StartsWith("Tool1", Shown)
                          ' Only the seeded row remains, and no scanner row was added either.
                          Assert.Equal(1, Member(Form, "Settings_Device_DataTable").Rows.Count)
                          Assert.Equal(0, Member(Form, "Settings_Barcode_Scanner_DataTable").Rows.Count)
                      End Sub, "INSERT INTO Device VALUES (1, 0, 'Tool1')")
    End Sub

    <Fact>
    Public Sub Deleting_A_Tool_Points_Its_Psets_And_Hotspots_At_No_Tool()
        With_Settings(Sub(Form, Folder)
                          ' Every message box is answered Yes, which confirms the delete; Save
                          ' then writes the tables.
                          Handle(Form, "Delete_Hardware_BarButtonItem_ItemClick", Sub(Box) If Is_Message_Box(Box) Then Box.DialogResult = DialogResult.Yes, Save:=True)
                          Assert.Empty(Query(Folder, "SELECT * FROM Device"))
                          Assert.Empty(Query(Folder, "SELECT * FROM Tool"))
                          ' Pset and Hotspot each hold one row, so the cross join gives one line.
                          ' Both of its columns name Modbus_PLC_and_PC instead of Tool1.
                          Assert.Equal({"Modbus_PLC_and_PC|Modbus_PLC_and_PC"}, Query(Folder, "SELECT Handling_Device, Hotspot_Tool_Name FROM Pset, Hotspot"))
                      End Sub, "INSERT INTO Device VALUES (1, 0, 'Tool1')", "INSERT INTO Tool (Tool_Name, Tool_ID) VALUES ('Tool1', 1)",
                      "INSERT INTO Pset (Pset_ID, Pset_Name, Pset_Type, Handling_Device) VALUES (1, 'P1', 0, 'Tool1')", "INSERT INTO Hotspot (Pset_ID, Hotspot_ID, Hotspot_Tool_Name) VALUES (1, 1, 'Tool1')")
    End Sub

    <Fact>
    Public Sub Socket_Add_After_A_Delete_Gives_A_Name_No_Row_Has()
        Dim Table As New DataTable
        For Each Column As String In {"Name", "Description", "Max_Use_Count", "Current_Use_Count", "Index", "Remark"}
            Table.Columns.Add(Column)
        Next
        ' Socket 2 of three was deleted: the count + 1 is the name of the last row.
        Table.Rows.Add("Socket_Default_Name_Key1", "", "5000", "0", "0", "")
        ' With two rows, a name built from the count alone would be Key3, which the second row
        ' already has; the new row must be Key4.
        Table.Rows.Add("Socket_Default_Name_Key3", "", "5000", "0", "0", "")
        Using Form As New Socket_Management(Table, 1, "")
            Form.Show()
            Raise(Member(Form, "Add_Socket_SimpleButton"), "OnClick")
            Assert.Equal({"Socket_Default_Name_Key1", "Socket_Default_Name_Key3", "Socket_Default_Name_Key4"},
                         Form.Socket_DataTable.Rows.Cast(Of DataRow)().Select(Function(Row) CStr(Row("Name"))))
        End Using
    End Sub

    <Fact>
    Public Sub Tower_Light_Settings_Save_The_Outputs_As_The_Runtime_Reads_Them_And_Show_Them_Again()
        Dim Boxes As DataTable = Layout_Table("IO_Box")
        Boxes.Rows.Add("Box1", 100, 0, "127.0.0.1", "9100", 0, "COM1")
        Dim Combos As String() = {"Red_Light", "Red_Light_Type", "Yellow_Light", "Yellow_Light_Type", "Blue_Light", "Blue_Light_Type",
                                  "Green_Light", "Green_Light_Type", "Buzzer", "Buzzer_Type"}
        ' The index chosen for each combo in Combos, in the same order.
        Dim Chosen As Integer() = {2, 1, 3, 0, 4, 1, 5, 0, 6, 1}
        Dim Saved As String
        Using Dialog As New Tower_Light_Settings("", Boxes)
            Dialog.Show()
            Member(Dialog, "Tower_Light_Device_Name_ComboBoxEdit").Text = "Box1"
            For i As Integer = 0 To Combos.Length - 1
                Member(Dialog, Combos(i) & "_ComboBoxEdit").SelectedIndex = Chosen(i)
            Next
            ' The close's question is answered OK; Tower_Light_Properties is read afterwards,
            ' while the dialog is not yet disposed.
            Using Step_Answerer(Sub(Box) Box.DialogResult = DialogResult.OK)
                Dialog.Close()
            End Using
            Saved = CStr(Member(Dialog, "Tower_Light_Properties"))
        End Using
        ' The saved text is the box name followed by the ten indexes in Combos order: Box1, then
        ' 2,1,3,0,4,1,5,0,6,1.
        Assert.Equal("Box1,2,1,3,0,4,1,5,0,6,1", Saved)
        ' Opened again from the saved text alone; every combo must show the index it was given.
        Using Dialog As New Tower_Light_Settings(Saved, Boxes)
            Dialog.Show()
            Assert.Equal(Chosen, Combos.Select(Function(Name) CInt(Member(Dialog, Name & "_ComboBoxEdit").SelectedIndex)).ToArray())
        End Using
    End Sub

End Class
