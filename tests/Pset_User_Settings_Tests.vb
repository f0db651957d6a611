Imports System.Reflection

''' <summary>
''' Pset and user settings in the settings window: Main_Pset_Settings as Main_Settings' Pset list opens it (type 01
''' with hotspots and Hotspot_Settings, type 03 with its check table and barcode, type 05 with outputs
''' through DIO_Pset_Settings) and Main_User_Settings as the user list opens it (module flags, the
''' password typed twice). Each dialog is created with the working
''' tables Main_Settings passes (docs/DATA_LAYOUT.md 2.3, 2.6, 2.7) and hands its tables back.
''' </summary>
<Collection("Login")>
Public Class Pset_User_Settings_Tests
    Implements IDisposable

#Region "Helpers"
    ''' <summary>
    ''' Covers public and non-public instance members, so the helpers reach designer controls and
    ''' private handlers alike; static members are not matched.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>
    ''' Tries a property first, then a field. When neither exists it throws MissingMemberException
    ''' naming the type and the member, so a renamed control fails with that name rather than with a
    ''' null reference further on.
    ''' </summary>
    Private Shared Function Member_Of(Target As Object, Name As String) As Object
        Dim T As Type = Target.GetType()
        Dim P As PropertyInfo = T.GetProperty(Name, Flags)
        If P IsNot Nothing Then Return P.GetValue(Target)
        If T.GetField(Name, Flags) Is Nothing Then Throw New MissingMemberException(T.FullName, Name)
        Return T.GetField(Name, Flags).GetValue(Target)
    End Function

    ''' <summary>Raises a handler the form joined, as the control's event would.</summary>
    Private Shared Sub Raise(Target As Object, Handler As String, Optional Sender As Object = Nothing, Optional Args As EventArgs = Nothing)
        ' The sender defaults to the form itself and the args to EventArgs.Empty, so a handler
        ' never receives Nothing for either. A handler name that GetMethod cannot find gives
        ' Nothing here, and Invoke on it throws.
        Target.GetType().GetMethod(Handler, Flags).Invoke(Target, {If(Sender, Target), If(Args, EventArgs.Empty)})
    End Sub

    ''' <summary>Raises a ribbon item's handler.</summary>
    Private Shared Sub Item_Click(Target As Object, Handler As String)
        ' Both arguments are Nothing, so this works only for ribbon handlers that never read their
        ' sender or event args.
        Target.GetType().GetMethod(Handler, Flags).Invoke(Target, {Nothing, Nothing})
    End Sub

    ''' <summary>The texts of a box and its controls; Mono's MessageBox paints its text from a field.</summary>
    Private Shared Function All_Text(C As Control) As String
        ' Takes every String field declared on the control's runtime type; fields still holding
        ' Nothing join as empty pieces.
        Dim Fields = C.GetType().GetFields(Flags).Where(Function(Field) Field.FieldType Is GetType(String)).Select(Function(Field) CStr(Field.GetValue(C)))
        ' Recurses through the child controls and joins everything with "|", so tests search the
        ' result with Contains rather than comparing it whole.
        Return C.Text & "|" & String.Join("|", Fields) & "|" & String.Join("|", C.Controls.Cast(Of Control).Select(Function(Child) All_Text(Child)))
    End Function

    ''' <summary>
    ''' Answers the dialogs that one step shows modally (Dialog_Answerer): Act runs once on each dialog of the program
    ''' (to set its controls and close it; it takes its dialog by its type), and each other box is answered with Answer
    ''' and its text kept. A dialog of the program that Act does not take, or that Act fails on, fails the test.
    ''' </summary>
    Private Shared Function Answer_Dialogs(Texts As List(Of String), Optional Act As Action(Of Form) = Nothing, Optional Answer As DialogResult = DialogResult.OK) As Dialog_Answerer
        ' Every_Turn:=True calls the callback again on each turn while a box stays open, so Done
        ' is how the same form is recognised as already handled.
        Dim Done As New HashSet(Of Form)
        Return New Dialog_Answerer(Sub(Box)
                                       ' The form under test is opened with Show rather than
                                       ' modally, so it and any other modeless window are passed
                                       ' over.
                                       If Not Box.Modal Then Return
                                       ' HashSet.Add returns True only the first time a given form
                                       ' is added.
                                       Dim First As Boolean = Done.Add(Box)
                                       ' The program's own dialogs are told apart from message
                                       ' boxes because they come from the same assembly as
                                       ' Main_Pset_Settings.
                                       If Box.GetType().Assembly Is GetType(Main_Pset_Settings).Assembly Then
                                           ' Act must run once per dialog even though the callback
                                           ' keeps firing while that dialog is open.
                                           If Not First Then Return
                                           ' The message names the dialog type, so a failing test
                                           ' shows which of the program's dialogs appeared
                                           ' unexpectedly.
                                           If Act Is Nothing Then Throw New InvalidOperationException("no answer for " & Box.GetType().Name)
                                           Act(Box)
                                       Else
                                           ' Only one text is kept per box, so a test can count
                                           ' the boxes shown (for example Texts.Count = 1) as well
                                           ' as search their wording.
                                           If First Then Texts.Add(All_Text(Box))
                                           ' Setting DialogResult on a modal form closes it with
                                           ' that answer; for example, Yes accepts the delete
                                           ' confirmation.
                                           Box.DialogResult = Answer
                                       End If
                                   End Sub, Every_Turn:=True)
    End Function

    ''' <summary>The working tables Main_Settings hands the Pset dialog (Create_Pset/Hotspot_DataTable), one Pset row.</summary>
    Private Shared Function Pset_Table(Pset_ID As Integer, Pset_Type As Integer, Properties As String) As DataTable
        ' Names ending in _ID, together with Pset_Type, Model_Count, PLC_Reg and PLC_Must, become
        ' Short columns; every other column is a String.
        Dim T As New DataTable
        For Each Name As String In {"PSet_Document_Guid", "Pset_ID", "Station_ID", "Pset_Type", "Handling_Device", "Object_Finder", "Turn_On_Off_Device_Name", "Measure_Device_Name",
                                    "Camera_Device_Name", "Model_Count", "Default_Model_Name", "PLC_Dev", "PLC_Add", "PLC_Reg", "Pset_Name", "PLC_Must"}
            T.Columns.Add(Name, If(Name Like "*_ID" OrElse Name = "Pset_Type" OrElse Name = "Model_Count" OrElse Name = "PLC_Reg" OrElse Name = "PLC_Must", GetType(Short), GetType(String)))
        Next
        Dim Row As DataRow = T.NewRow()
        ' The values follow the order of Main_Pset_Settings.Pset_Columns, not the column list
        ' above. The tests read Pset_Columns(6) back as the properties string (Values(6) =
        ' Properties) and Pset_Columns(4) as the device name (Values(4) = "None").
        Dim Values() As Object = {Pset_ID, "Pset_" & Pset_ID, Pset_Type, "0", "None", 0, Properties, "", 0, 0, "", "", "", "", "", "0"}
        ' The loop runs for Pset_Columns.Length, so Values needs at least that many entries; it
        ' holds 16.
        For i As Integer = 0 To Main_Pset_Settings.Pset_Columns.Length - 1
            Row(Main_Pset_Settings.Pset_Columns(i)) = Values(i)
        Next
        T.Rows.Add(Row)
        Return T
    End Function

    ''' <summary>
    ''' Only the column schema is built and no rows are added; the dialog adds hotspot rows itself,
    ''' as the type 01 tests check.
    ''' </summary>
    Private Shared Function Hotspot_Table() As DataTable
        Dim T As New DataTable
        For Each Name As String In {"Pset_ID", "Hotspot_ID", "Hotspot_Tool_Name", "Hotspot_Size", "Hotspot_Parameter_ID", "Hotspot_Properities", "Hotspot_Position_Value",
                                    "Hotspot_Position_Offset_Value", "Hotspot_Start_Color", "Hotspot_OK_Color", "Hotspot_NG_Color", "Hotspot_Oval_Type",
                                    "Hotspot_Starting_Condition_Properties", "Hotspot_Pset_Check", "Hotspot_Torque_Value_Unit", "Hotspot_Starting_Condition_Output_Properties",
                                    "Hotspot_Starting_Condition_All_Signal", "Hotspot_Socket_Tray_Properties", "Hotspot_Socket_Properties"}
            ' Names ending in _ID and the four listed flag or unit columns are Short; the rest,
            ' including the colour and properties columns, are String.
            T.Columns.Add(Name, If(Name.EndsWith("_ID") OrElse Name = "Hotspot_Oval_Type" OrElse Name = "Hotspot_Pset_Check" OrElse Name = "Hotspot_Torque_Value_Unit" OrElse Name = "Hotspot_Starting_Condition_All_Signal", GetType(Short), GetType(String)))
        Next
        Return T
    End Function

    ''' <summary>The 13 device tables of Edit_Pset_BarButtonItem_ItemClick; table 0 (tools) and 3 (IO boxes) hold one device.</summary>
    Private Shared Function Device_Tables() As DataTable()
        ' In VB, S(12) declares 13 elements, indexes 0 through 12.
        Dim S(12) As DataTable
        For i As Integer = 0 To 12
            S(i) = New DataTable
            S(i).Columns.Add("Name", GetType(String))
        Next
        ' Only table 0 and table 3 get a row. The type 05 test selects IO_Box_1 from table 3 by
        ' its name.
        S(0).Rows.Add("Tool_1")
        S(3).Rows.Add("IO_Box_1")
        Return S
    End Function

    ''' <summary>
    ''' Simple, with Name and Value columns, is the fifth argument, and a schema-only Clone of it
    ''' (no rows) is the last. Passing Table replaces the default one-row Pset table, for example to
    ''' reopen a table a dialog handed back.
    ''' </summary>
    Private Shared Function Open_Pset(Pset_Type As Integer, Properties As String, Optional Table As DataTable = Nothing) As Main_Pset_Settings
        Dim Simple As New DataTable
        Simple.Columns.Add("Name", GetType(String))
        Simple.Columns.Add("Value", GetType(String))
        Dim F As Main_Pset_Settings = Opened(New Main_Pset_Settings(1, "Pset_1", Pset_Type, If(Table, Pset_Table(1, Pset_Type, Properties)), Simple, Hotspot_Table(), Device_Tables(), 0, 0, Simple.Clone()))
        ' Show followed by DoEvents lets the form's load work run before the test touches any
        ' control.
        F.Show()
        Application.DoEvents()
        Return F
    End Function
#End Region

    <Fact>
    Public Sub Type01_Pset_Hands_Back_Two_Hotspots()
        ' Pset type index 0 selects the Type01 controls; in general the control names use the
        ' index plus one.
        Using F As Main_Pset_Settings = Open_Pset(0, "0,0,,0,,0,0")
            Dim Count As DevExpress.XtraEditors.SpinEdit = Member_Of(F, "Pset_Type01_Hotspot_Count_SpinEdit")
            ' Setting Value alone does not create hotspots; the test raises the box's Leave
            ' handler to make them, then confirms.
            Count.Value = 2
            Raise(F, "Pset_Type01_Hotspot_Count_SpinEdit_Leave", Count)
            Raise(F, "Confirm_SimpleButton_Click")

            Assert.Equal(1, F.Device_Result)
            ' The hotspots are numbered from 1 in row order for Pset 1, so a count of 2 gives IDs
            ' {1, 2}.
            Assert.Equal({1, 2}, F.Hotspot_DataTable.Select("Pset_ID = 1").Select(Function(r) CInt(r("Hotspot_ID"))).ToArray())
        End Using
    End Sub

    ''' <summary>A count typed into the Count box (not spun) makes its hotspots when the box is left.</summary>
    <Fact>
    Public Sub Type01_Count_Typed_Into_Its_Box_Makes_Its_Hotspots()
        ' Here Value is never set. The inner TextBox is given "02", so the Leave handler has to
        ' read the typed text; "02" yields 2 hotspots.
        Using F As Main_Pset_Settings = Open_Pset(0, "0,0,,0,,0,0")
            Dim Count As DevExpress.XtraEditors.SpinEdit = Member_Of(F, "Pset_Type01_Hotspot_Count_SpinEdit")
            ' The user's key: a 2 after the 0 the box shows.
            Count.Controls.OfType(Of TextBox)().Single().Text = "02"
            Raise(F, "Pset_Type01_Hotspot_Count_SpinEdit_Leave", Count)

            Assert.Equal({1, 2}, F.Hotspot_DataTable.Select("Pset_ID = 1").Select(Function(r) CInt(r("Hotspot_ID"))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Type01_Settings_Button_Opens_Hotspot_Settings_For_The_Pset()
        ' Any exception from the click is kept and checked after the form is disposed. If nothing
        ' was thrown, Stopped stays Nothing and reading its StackTrace fails the test.
        Dim Stopped As Exception = Nothing
        Using F As Main_Pset_Settings = Open_Pset(0, "0,0,,0,,0,0")
            Dim Count As DevExpress.XtraEditors.SpinEdit = Member_Of(F, "Pset_Type01_Hotspot_Count_SpinEdit")
            Count.Value = 1
            Raise(F, "Pset_Type01_Hotspot_Count_SpinEdit_Leave", Count)
            Try
                ' The member is cast to Button, so this control has to derive from Button for
                ' PerformClick to be reachable.
                CType(Member_Of(F, "Pset_Type01_Hotspot_Settings_SimpleButton"), Button).PerformClick()
            Catch ex As Exception
                Stopped = ex
            End Try
        End Using
        ' Hotspot_Settings is made for Pset 1 and stops at its first table filter, a hidden string before the Pset ID.
        Assert.Contains("Hotspot_Settings..ctor", Stopped.StackTrace)
        ' The Pset ID appears quoted as '1' in the filter text that the failing exception reports.
        Assert.Contains("'1'", Stopped.Message)
    End Sub

    <Fact>
    Public Sub Data_Input_Pset_Of_Type_4_Keeps_Its_Check_Table_And_Barcode_Choice()
        ' There are two barcode rows, (1, A) and (2, B). The same table also goes in, cloned, as
        ' the schema for the last argument.
        Dim Barcodes As New DataTable
        Barcodes.Columns.Add("ID", GetType(Integer))
        Barcodes.Columns.Add("Type", GetType(String))
        Barcodes.Rows.Add(1, "A")
        Barcodes.Rows.Add(2, "B")
        Dim Returned As DataTable
        ' Type index 2 selects the Type03 controls; the properties "0,,0,0" start with data type
        ' 0.
        Using F As Main_Pset_Settings = Opened(New Main_Pset_Settings(1, "Pset_1", 2, Pset_Table(1, 2, "0,,0,0"), Barcodes, Hotspot_Table(), Device_Tables(), 0, 0, Barcodes.Clone()))
            F.Show()
            Application.DoEvents()
            Dim Data_Type As DevExpress.XtraEditors.ComboBoxEdit = Member_Of(F, "Pset_Type03_Data_Type_ComboBoxEdit")
            ' Data type 4 is what makes the Data Name button open Check_Table_Settings; the
            ' handed-back properties start with "4,".
            Data_Type.SelectedIndex = 4
            Raise(F, "Pset_Type03_Data_Type_ComboBoxEdit_Leave", Data_Type)
            Dim Data_Name As DevExpress.XtraEditors.ButtonEdit = Member_Of(F, "Pset_Type03_Data_Name_ButtonEdit")
            ' The action fills in the source and destination files and then closes the dialog,
            ' which ends its modal loop.
            Using Answer_Dialogs(New List(Of String), Sub(D)
                                                          Dim Table As Check_Table_Settings = D
                                                          CType(Member_Of(Table, "Check_Table_Source_File_ButtonEdit"), Control).Text = "/check/table.xlsx"
                                                          CType(Member_Of(Table, "Check_Table_Destination_File_ButtonEdit"), Control).Text = "/check/out"
                                                          Table.Close()
                                                      End Sub)
                Data_Name.PerformClick(Data_Name.Properties.Buttons(0))
            End Using
            Dim Barcode As DevExpress.XtraEditors.ComboBoxEdit = Member_Of(F, "Pset_Type03_Barcode_Select_ComboBoxEdit")
            ' Index 2 is shown again as "2: B", the ID and type of the second barcode row, so at
            ' least one entry sits ahead of the two rows.
            Barcode.SelectedIndex = 2
            Raise(F, "Pset_Type03_Barcode_Select_ComboBoxEdit_Leave", Barcode)
            Raise(F, "Confirm_SimpleButton_Click")
            Returned = F.Pset_DataTable
        End Using
        ' The check-table part is stored as source#destination after the data type, with a comma
        ' ending it.
        Assert.StartsWith("4,/check/table.xlsx#/check/out,", Returned.Rows(0)(Main_Pset_Settings.Pset_Columns(6)).ToString)

        ' Opening the dialog again with the table it returned checks that the saved string is read
        ' back into the same choices.
        Using Again As Main_Pset_Settings = Opened(New Main_Pset_Settings(1, "Pset_1", 2, Returned, Barcodes, Hotspot_Table(), Device_Tables(), 0, 0, Barcodes.Clone()))
            Again.Show()
            Application.DoEvents()
            Assert.Equal(4, CType(Member_Of(Again, "Pset_Type03_Data_Type_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex)
            Assert.Equal("2: B", CType(Member_Of(Again, "Pset_Type03_Barcode_Select_ComboBoxEdit"), Control).Text)
        End Using
    End Sub

    ''' <summary>The Data Name button pressed straight after type 4 is chosen: the press takes the focus from the list (its
    ''' Leave makes the name read-only), then clicks, and Check_Table_Settings opens.</summary>
    <Fact>
    Public Sub Data_Name_Button_Pressed_Straight_After_Type_4_Opens_Check_Table_Settings()
        Dim Dialogs_Opened As New List(Of String)
        Using F As Main_Pset_Settings = Open_Pset(2, "0,,0,0")
            Dim Data_Type As DevExpress.XtraEditors.ComboBoxEdit = Member_Of(F, "Pset_Type03_Data_Type_ComboBoxEdit")
            ' The list is focused first, so pressing the button takes focus away from it and its
            ' Leave handler runs before the click.
            Data_Type.Select()
            Data_Type.SelectedIndex = 4
            Dim Data_Name As DevExpress.XtraEditors.ButtonEdit = Member_Of(F, "Pset_Type03_Data_Name_ButtonEdit")
            ' The first editor button is found as a sibling Button whose Tag is that EditorButton.
            Dim Small As Button = Data_Name.Parent.Controls.OfType(Of Button)().First(Function(B) B.Tag Is Data_Name.Properties.Buttons(0))
            Using Answer_Dialogs(New List(Of String), Sub(D)
                                                          Dialogs_Opened.Add(D.GetType().Name)
                                                          D.Close()
                                                      End Sub)
                Small.Select()
                Small.PerformClick()
            End Using
            Assert.True(Data_Name.ReadOnly)
        End Using
        ' Exactly one dialog, Check_Table_Settings, may open from the single press.
        Assert.Equal({"Check_Table_Settings"}, Dialogs_Opened)
    End Sub

    ''' <summary>A Pset whose row is not in the table it is handed is shown without reading the row's fields (types 02, 03, 04, 06).</summary>
    <Fact>
    Public Sub Pset_Without_Its_Row_Is_Shown_As_It_Is()
        ' Type indexes 1, 2, 3 and 5 call Display_Pset_Type02, 03, 04 and 06; for example, 3 + 1
        ' gives "Display_Pset_Type04_Data".
        For Each Pset_Type As Integer In {1, 2, 3, 5}
            ' The table holds only a row for Pset 2 while the dialog is for Pset 1, so no matching
            ' row is found. The short "0," properties would not be enough if the fields were read.
            Dim Table As DataTable = Pset_Table(2, Pset_Type, "0,")
            Dim Simple As New DataTable
            Simple.Columns.Add("Name", GetType(String))
            Using F As Main_Pset_Settings = Opened(New Main_Pset_Settings(1, "Pset_1", Pset_Type, Table, Simple, Hotspot_Table(), Device_Tables(), 0, 0, Simple.Clone()))
                ' Invoke wraps any exception the display method throws, which fails the test; the
                ' test passes when nothing is thrown.
                F.GetType().GetMethod("Display_Pset_Type0" & (Pset_Type + 1) & "_Data", Flags).Invoke(F, {Table})
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Type05_Pset_Hands_Back_Its_Outputs_And_Shows_Them_Again()
        Dim Texts As New List(Of String)
        Dim Returned As DataTable
        ' Type index 4 selects the Type05 controls; the properties "1," start with IO type 1.
        Using F As Main_Pset_Settings = Open_Pset(4, "1,")
            ' The Input_Delay and Module_Type columns are added, and Module_Type is set to 0 for
            ' the one IO box, before the IO settings are opened.
            Dim IO_Boxes As DataTable = CType(Member_Of(F, "Device_DataTable"), DataTable())(3)
            IO_Boxes.Columns.Add("Input_Delay", GetType(Integer))
            IO_Boxes.Columns.Add("Module_Type", GetType(Integer))
            IO_Boxes.Rows(0)("Module_Type") = 0
            Dim Device As DevExpress.XtraEditors.ComboBoxEdit = Member_Of(F, "Pset_Type05_Device_Type_ComboBoxEdit")
            ' The text names the row that Device_Tables put in table 3.
            Device.Text = "IO_Box_1"
            Raise(F, "Pset_Type05_Device_Type_ComboBoxEdit_Leave", Device)
            Using Answer_Dialogs(Texts, Sub(D)
                                            Dim Outputs As DIO_Pset_Settings = D
                                            ' Output 1 is given selection 2 and a 500 delay; both
                                            ' come back in the properties string.
                                            CType(Member_Of(Outputs, "Output1_Select_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 2
                                            CType(Member_Of(Outputs, "Output1_Delay_SpinEdit"), DevExpress.XtraEditors.SpinEdit).Value = 500
                                            Outputs.Close()
                                        End Sub)
                Raise(F, "Pset_Type05_IO_Settings_SimpleButton_Click")
            End Using
            Raise(F, "Confirm_SimpleButton_Click")
            Assert.Equal(1, F.Device_Result)
            Returned = F.Pset_DataTable
        End Using

        Dim Properties As String = Returned.Rows(0)(Main_Pset_Settings.Pset_Columns(6)).ToString
        ' The IO type 1 comes first; the second comma field then starts with output 1's selection,
        ' 2, followed by "#".
        Assert.StartsWith("1,2#", Properties)
        ' Splitting the second comma field on "#" puts output 1's delay, "500", at index 8.
        Assert.Equal("500", Properties.Split(","c)(1).Split("#"c)(8))
        Assert.Equal("IO_Box_1", Returned.Rows(0)(Main_Pset_Settings.Pset_Columns(4)))

        Dim Simple As New DataTable
        Simple.Columns.Add("Name", GetType(String))
        ' Simple itself, not a clone, is passed as the last argument this time.
        Using Again As Main_Pset_Settings = Opened(New Main_Pset_Settings(1, "Pset_1", 4, Returned, Simple, Hotspot_Table(), Device_Tables(), 0, 0, Simple))
            Again.Show()
            Application.DoEvents()
            ' Index 1 matches the leading "1" of the saved properties.
            Assert.Equal(1, CType(Member_Of(Again, "Pset_Type05_IO_Type_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex)
            Assert.Equal("IO_Box_1", CType(Member_Of(Again, "Pset_Type05_Device_Type_ComboBoxEdit"), Control).Text)
        End Using
    End Sub

    <Fact>
    Public Sub Type02_Delay_Cleared_And_Left_Is_Handed_Back_As_No_Delay()
        ' Type index 1 selects the Type02 controls; the properties hold "-1" followed by a
        ' five-second delay.
        Using F As Main_Pset_Settings = Open_Pset(1, "-1,00:00:05")
            Dim Delay As DevExpress.XtraEditors.TimeSpanEdit = Member_Of(F, "Pset_Type02_Delay_TimeSpanEdit")
            Delay.EditValue = Nothing ' what the editor holds once the user clears it
            Raise(F, "Pset_Type02_Delay_TimeSpanEdit_Leave", Delay)
            Raise(F, "Confirm_SimpleButton_Click")
            ' The first field, -1, is kept unchanged, while the cleared delay is written as
            ' 00:00:00.
            Assert.Equal("-1,00:00:00", F.Pset_DataTable.Rows(0)(Main_Pset_Settings.Pset_Columns(6)))
        End Using
    End Sub

    Private Shared Function Open_User() As Main_User_Settings
        Dim Users As New DataTable
        ' User_ID and User_Level are Short columns; all the other user columns are String.
        For Each Name As String In {"User_ID", "User_Name", "User_Password", "User_Card_No", "User_Role", "User_Level", "User_CN_Name", "User_Module_Enable", "User_Module_Display"}
            Users.Columns.Add(Name, If(Name = "User_ID" OrElse Name = "User_Level", GetType(Short), GetType(String)))
        Next
        ' The row Main_Settings' Add_User flyout makes for a new operator.
        Users.Rows.Add(1, "Operator_B", "一般", "", "一般使用者", 0, "", "user", "")
        Dim Readers As New DataTable
        Readers.Columns.Add("Name", GetType(String))
        Dim F As Main_User_Settings = Opened(New Main_User_Settings(0, 1, Users, Readers))
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ''' <summary>
    ''' The first box's Leave runs before the second box is filled, in the order the user would tab
    ''' through them.
    ''' </summary>
    Private Shared Sub Type_Password(F As Main_User_Settings, First As String, Again As String)
        Dim Box As Control = Member_Of(F, "Login_Password_TextEdit")
        Box.Text = First
        Raise(F, "User_Settings_Login_Password_TextEdit_Leave", Box)
        Box = Member_Of(F, "Login_Password_Again_TextEdit")
        Box.Text = Again
        Raise(F, "User_Settings_Login_Password_Again_TextEdit_Leave", Box)
    End Sub

    <Fact>
    Public Sub User_With_Two_Modules_Disabled_Is_Handed_Back()
        Dim Texts As New List(Of String)
        Using F As Main_User_Settings = Open_User()
            Using Answer_Dialogs(Texts, Sub(D)
                                            ' The Act casts the dialog to User_Module_Enable, so
                                            ' any other dialog type opening here makes the cast
                                            ' throw.
                                            Dim Modules As User_Module_Enable = D
                                            Dim List As DevExpress.XtraEditors.CheckedListBoxControl = Member_Of(Modules, "User_Module_Enable_CheckedListBoxControl")
                                            ' The stand-in list (a CheckedListBox) takes no check while its SelectionMode is None.
                                            List.SelectionMode = SelectionMode.One
                                            ' All 16 items are set, with items 2 and 5 (counted
                                            ' from 0) left unchecked.
                                            For i As Integer = 0 To 15
                                                List.Items(i).CheckState = If(i = 2 OrElse i = 5, CheckState.Unchecked, CheckState.Checked)
                                            Next
                                            Modules.Close()
                                        End Sub)
                Raise(F, "User_Settings_Module_Enable_SimpleButton_Click")
                Type_Password(F, "pw-B", "pw-B")
                Raise(F, "Confirm_SimpleButton_Click")
                ' The condition accepts any nonzero User_Result; the assertion that follows
                ' requires it to be 1.
                Pump_Until(Function() F.User_Result <> 0, "the user's save")
            End Using
            Assert.Equal(1, F.User_Result)
            Dim Row As DataRow = F.User_DataTable.Rows(0)
            ' The sixteen flags are joined with commas in item order, with 0 at positions 2 and 5.
            Assert.Equal("1,1,0,1,1,0,1,1,1,1,1,1,1,1,1,1", Row("User_Module_Enable"))
            Assert.Equal("pw-B", Row("User_Password"))
        End Using
    End Sub

    <Fact>
    Public Sub Password_Typed_Twice_Differently_Gets_The_Codes_Answer()
        Dim Texts As New List(Of String)
        Using F As Main_User_Settings = Open_User()
            ' The two entries differ, and Answer_Dialogs is given no Act, so any dialog of the
            ' program's own fails the test; only message boxes are answered.
            Type_Password(F, "pw-B", "pw-C")
            Using Answer_Dialogs(Texts)
                Raise(F, "Confirm_SimpleButton_Click")
            End Using
            ' A mismatch leaves User_Result at 0 and keeps the stored password as it was.
            Assert.Equal(0, F.User_Result)
            Assert.Contains("Inconsistent password", String.Join(" ", Texts))
            Assert.Equal("一般", F.User_DataTable.Rows(0)("User_Password"))
        End Using
    End Sub

#Region "Through the settings window and the login window"
    ''' <summary>
    ''' xUnit makes a new class instance for each test, so each test gets its own temporary folder,
    ''' and Dispose removes it afterwards.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "Pset_User_Tests_" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Main_Settings as the runtime opens it, on a copy of the template Settings.db.</summary>
    Private Function Open_Settings() As Main_Settings
        Directory.CreateDirectory(Folder)
        ' The template is copied only if no copy exists yet, so a second Open_Settings in the same
        ' test reads the database the first one saved.
        If Not File.Exists(Path.Combine(Folder, "Settings.db")) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template", "Settings.db"), Path.Combine(Folder, "Settings.db"))
        Dim F As Main_Settings = Opened(New Main_Settings("administrator", "Administrator", 2))
        ' Settings_Path is replaced after construction, with a trailing "/", and Initial_DataTable
        ' is run again so the tables load from the temporary copy.
        GetType(Main_Settings).GetField("Settings_Path", Flags).SetValue(F, Folder & "/")
        GetType(Main_Settings).GetMethod("Initial_DataTable", Flags).Invoke(F, Nothing)
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ''' <summary>Save as the Save button's worker runs it (1 = stored).</summary>
    Private Shared Function Save(F As Main_Settings) As Object
        ' The worker handler runs directly on the test thread; its Result is read once the handler
        ' returns, and the tests expect 1.
        Dim Work As New System.ComponentModel.DoWorkEventArgs(0)
        Raise(F, "Store_Database_BackgroundWorker_DoWork", Nothing, Work)
        Return Work.Result
    End Function

    <Fact>
    Public Sub User_Made_In_The_Settings_Window_Logs_In_At_The_Login_Window()
        Using F As Main_Settings = Open_Settings()
            ' The flyout creates the new user row that Edit User then opens.
            CType(Member_Of(F, "Add_User_FlyoutPanel_User_Name_TextEdit"), Control).Text = "Operator_C"
            CType(Member_Of(F, "Add_User_FlyoutPanel_User_Role_ComboBoxEdit"), Control).Text = "一般使用者"
            Raise(F, "Add_User_FlyoutPanel_Confirm_SimpleButton_Click")
            ' Edit User opens Main_User_Settings modally; the password is typed twice and confirmed there.
            Using Answer_Dialogs(New List(Of String), Sub(D)
                                                          ' Inside the modal user dialog, the password is
                                                          ' typed twice and confirmed, just as the
                                                          ' Main_User_Settings tests do.
                                                          Dim User As Main_User_Settings = Opened(CType(D, Main_User_Settings))
                                                          Type_Password(User, "pw-C", "pw-C")
                                                          Raise(User, "Confirm_SimpleButton_Click")
                                                      End Sub)
                Item_Click(F, "Edit_User_BarButtonItem_ItemClick")
            End Using
            Assert.Equal(1, Save(F))
        End Using
        ' The login's close timer, started by the login, is stopped with the window.
        Using L As Login = Opened(New Login("", 0))
            ' The login is pointed at the same temporary folder, without the trailing "/" the
            ' settings window gets.
            GetType(Login).GetField("Settings_Path", Flags).SetValue(L, Folder)
            CType(Member_Of(L, "Login_User_Name_ComboBoxEdit"), Control).Text = "Operator_C"
            CType(Member_Of(L, "Login_User_Password_TextEdit"), Control).Text = "pw-C"
            ' Control.OnClick is protected, so it is invoked through reflection to raise Click as
            ' a real press would.
            GetType(Control).GetMethod("OnClick", Flags).Invoke(Member_Of(L, "Login_In_SimpleButton"), {EventArgs.Empty})
            Assert.True(L.Login_Signal)
            ' Name, role and module text must all come back as saved, with "user" for modules as
            ' the new row holds.
            Assert.Equal({"Operator_C", "一般使用者", "user"}, {L.User_Name, L.User_Role, L.User_Module_Enable})
        End Using
    End Sub

    <Fact>
    Public Sub Pset_Deleted_In_The_Settings_Window_Is_Gone_After_Save()
        Using F As Main_Settings = Open_Settings()
            For Each Name As String In {"Check_A", "Check_B"}
                ' Both Psets get type index 1, so the delete and save are checked on two rows of
                ' the same type.
                Item_Click(F, "Add_Pset_BarButtonItem_ItemClick")
                CType(Member_Of(F, "Add_Pset_Type_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 1
                CType(Member_Of(F, "Add_Pset_Name_TextEdit"), Control).Text = Name
                Raise(F, "Add_Pset_Confirm_SimpleButton_Click")
            Next
            ' Focusing row 0 selects Check_A, the first Pset added, for deletion.
            CType(Member_Of(F, "Pset_Data_GridView"), DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 0
            Dim Texts As New List(Of String)
            Using Answer_Dialogs(Texts, Answer:=DialogResult.Yes)
                Item_Click(F, "Delete_Pset_BarButtonItem_ItemClick")
            End Using
            ' The confirmation box names the Pset being deleted; it is answered Yes.
            Assert.Contains("Check_A", String.Join(" ", Texts))
            Assert.Equal(1, Save(F))
        End Using
        Using F As Main_Settings = Open_Settings()
            ' After reopening, only Check_B remains, still with Pset_ID 2, so deleting a Pset does
            ' not renumber the others.
            Assert.Equal({"2 Check_B 1"}, CType(Member_Of(F, "Settings_Pset_DataTable"), DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("Pset_ID") & " " & r("Pset_Name") & " " & r("Pset_Type")).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub A_Pset_Name_In_Use_Gets_The_Warning_And_Is_Not_Added()
        Dim Texts As New List(Of String)
        Using F As Main_Settings = Open_Settings()
            Using Answer_Dialogs(Texts)
                ' The same name is added twice; the second attempt must show exactly one box that
                ' names it and must add no row.
                For Each Name As String In {"Bolt_A", "Bolt_A"}
                    Item_Click(F, "Add_Pset_BarButtonItem_ItemClick")
                    CType(Member_Of(F, "Add_Pset_Type_ComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 1
                    CType(Member_Of(F, "Add_Pset_Name_TextEdit"), Control).Text = Name
                    Raise(F, "Add_Pset_Confirm_SimpleButton_Click")
                Next
            End Using
            Assert.Equal(1, CType(Member_Of(F, "Settings_Pset_DataTable"), DataTable).Rows.Count)
        End Using
        Assert.Equal(1, Texts.Count)
        Assert.Contains("Bolt_A", Texts(0))
    End Sub

    <Fact>
    Public Sub Pset_Warning_Shows_Its_Box_Instead_Of_Throwing()
        Dim Texts As New List(Of String)
        ' Type index 3 selects the Type04 controls.
        Using F As Main_Pset_Settings = Open_Pset(3, "11146")
            Dim Video As DevExpress.XtraEditors.ButtonEdit = Member_Of(F, "Pset_Type04_Help_Video_ButtonEdit")
            ' With the video path empty, the second button gives a warning box; the test requires
            ' exactly one box and no exception escaping.
            Video.Text = ""
            Using Answer_Dialogs(Texts)
                Video.PerformClick(Video.Properties.Buttons(1))
            End Using
        End Using
        Assert.Equal(1, Texts.Count)
    End Sub

    <Fact>
    Public Sub Confirm_Pset_Confirmed_Untouched_Opens_Again_And_Reads_As_The_Runtime_Does()
        Dim Returned As DataTable
        ' "IMAGE" is not a delay,time pair, and the Pset is confirmed without touching any
        ' control.
        Using F As Main_Pset_Settings = Open_Pset(1, "IMAGE")
            Raise(F, "Confirm_SimpleButton_Click")
            Returned = F.Pset_DataTable
        End Using
        Dim Properties As String() = Returned.Rows(0)(Main_Pset_Settings.Pset_Columns(6)).ToString.Split(","c)
        ' The properties come back as -1 and a zero time of day, which CDate reads as a date at
        ' midnight.
        Assert.Equal(-1, CInt(Properties(0)))
        Assert.Equal(TimeSpan.Zero, CDate(Properties(1)).TimeOfDay)
        ' Reopening with the returned table must construct and show the dialog without throwing;
        ' it is then disposed.
        Open_Pset(1, "", Returned).Dispose()
    End Sub
#End Region

End Class
