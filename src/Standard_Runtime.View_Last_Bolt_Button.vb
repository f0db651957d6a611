' Stops the tool running the current Pset and shows that tool's stored torque and angle values
' when the last-bolt button is clicked. The handler finds the tool by matching
' Current_Pset_Device_Name against Tool_Name. It then raises that tool's stop flags, switches off
' its Type01 scanner and the shared Type05 and Type06 scanners, and clears the tool's other state
' flags. Last, it copies the matching numbered output members and the shared batch and NG counters
' into the display labels. User_Role decides who reaches that step, and for roles outside the
' first case so does entry 10 of User_Module_Enable_Array, which either lets the user straight
' through or first requires a login in the Permission dialog. The same stop-and-display block is
' written out three times, once per route, with eight index cases in each.
Imports System.Globalization
Imports System.Messaging
Imports System.Resources
Imports System.Reflection
Imports TELVIRIX_Logger.Logger
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList.Nodes
Imports Newtonsoft.Json
Imports Sygole.HFReader
Imports System.Threading.Thread
Imports DevExpress.XtraTreeList
Imports System.Text
Imports System.Net.Mail
Imports FluentFTP
Imports System.Drawing.Printing
Imports DevExpress.XtraCharts
Imports System.Management
Imports IWshRuntimeLibrary
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Runs on each click of Last_Bolt_SimpleButton and returns nothing; its whole effect is on
    ''' flag arrays, scanner Enabled properties and label text. Three routes lead to the same
    ''' tool-handling block: the first User_Role case, any other role whose module entry converts to
    ''' 1, and any other role whose entry converts to 0 once the Permission dialog reports a login.
    ''' A change to the tool handling has to be copied into all three routes, eight cases each, or
    ''' the routes will start to behave differently.
    ''' </summary>
    Private Sub View_Last_Bolt_SimpleButton_Click(sender As Object, e As EventArgs) Handles Last_Bolt_SimpleButton.Click

        'Show record of last bolt 
        'Bolt 1 OK vs Ng , torque & angle value 

        Select Case User_Role
            ' Only one particular User_Role value takes this route, which skips both the module
            ' setting and the Permission dialog; every other role falls through to Case Else
            ' further down.
            Case ""
                ' With no current Pset device name there is no tool to look up, so the click does
                ' nothing at all: no flag changes, no scanner changes and no label updates.
                If Current_Pset_Device_Name <> "" Then
                    ' -1 means not found and survives the loop when no Tool_Name entry equals the
                    ' device name, including when Tool_Name has no entries and the loop body never
                    ' runs.
                    Dim Tool_Index As Integer = -1
                    ' Linear scan over Tool_Name; the position of the match becomes the tool index
                    ' that picks the slot in each flag array and the numbered scanner and output
                    ' members used in the cases below.
                    For i As Integer = 0 To Tool_Name.Length - 1
                        If Current_Pset_Device_Name = Tool_Name(i) Then
                            Tool_Index = i
                            ' Exit For keeps the first match, so if two Tool_Name entries hold the
                            ' same name the later one can never be chosen by this handler.
                            Exit For
                        End If
                    Next
                    ' A found index is needed but not enough: only indexes 0 to 7 have a Case
                    ' below, so a device found at position 8 passes this test and still changes
                    ' nothing.
                    If Tool_Index > -1 Then
                        ' A batch count of 0 or less leaves everything untouched, so the tool is
                        ' only stopped and the labels only refreshed once the batch count is
                        ' positive. For example, a count of 0 with size 5 does nothing, while a
                        ' count of 1 with size 5 proceeds.
                        If Current_Pset_Batch_Count > 0 Then
                            ' The cases differ only in the numbered members they use. Case k
                            ' touches Pset_Type01_Cycle_Scanner_(k+1),
                            ' Hotspot_Batch_No_Increase_(k+1) and the _(k+1) torque and angle
                            ' outputs, while the flag arrays are indexed by Tool_Index itself. For
                            ' example, Tool_Index 2 uses slot 2 of each array and the _3 members.
                            Select Case Tool_Index
                                Case 0
                                    ' The stop flags are raised before anything is cleared: this
                                    ' tool's slot, plus IO_Stop_Work_Signal, a single member
                                    ' written by all eight cases, so whichever tool is found the
                                    ' same IO flag ends up True.
                                    Tool_Stop_Work_Signal(Tool_Index) = True
                                    IO_Stop_Work_Signal = True
                                    ' Only tool 0's own Type01 scanner is switched off. The Type05
                                    ' and Type06 scanners are single members used by every case,
                                    ' so stopping any one tool disables them for all tools.
                                    Pset_Type01_Cycle_Scanner_1.Enabled = False
                                    Pset_Type05_Cycle_Scanner.Enabled = False
                                    Pset_Type06_Cycle_Scanner.Enabled = False
                                    ' Seven flags for slot 0 are cleared here. After the click
                                    ' this tool holds no ready, socket-ready, final enable, final
                                    ' disable, offline, force or force-disable state; only its
                                    ' stop flag set above stays True.
                                    Tool_Ready_Signal(Tool_Index) = False
                                    Tool_Socket_Ready_Signal(Tool_Index) = False
                                    Tool_Final_Enable(Tool_Index) = False
                                    Tool_Final_Disable(Tool_Index) = False
                                    Tool_Offline_Signal(Tool_Index) = False
                                    Force_Tool_Signal(Tool_Index) = False
                                    Tool_Force_Disable(Tool_Index) = False
                                    If Hotspot_Batch_No_Increase_1(4) Then
                                    End If
                                    ' The six torque and angle labels are filled from the _1 set
                                    ' of outputs, which belongs to index 0. The values are
                                    ' assigned directly, with no range check, so the labels show
                                    ' whatever those members hold at the moment of the click.
                                    Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_1
                                    Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_1
                                    Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_1
                                    Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_1
                                    Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_1
                                    Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_1
                                    ' The batch label joins Current_Pset_Batch_Count and
                                    ' Current_Pset_Batch_Size with a literal between them. Both
                                    ' counters are single values rather than per-tool arrays, so
                                    ' every case shows the same pair whichever tool was found.
                                    Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                    ' The error label starts with the result of rm.GetString for
                                    ' the CultureInfo member, then appends Current_Pset_NG_Count
                                    ' and Current_Pset_NG_Size joined the same way as the batch
                                    ' label. Like the batch counters, these are shared by all
                                    ' eight cases.
                                    Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                ' Index 1 means the second Tool_Name entry matched; it uses flag
                                ' slot 1 and the _2 scanner and output members.
                                Case 1
                                    Tool_Stop_Work_Signal(Tool_Index) = True
                                    IO_Stop_Work_Signal = True
                                    ' Only the second tool's Type01 scanner is switched off, but
                                    ' the shared Type05 and Type06 scanners go off for every tool,
                                    ' as in the other cases.
                                    Pset_Type01_Cycle_Scanner_2.Enabled = False
                                    Pset_Type05_Cycle_Scanner.Enabled = False
                                    Pset_Type06_Cycle_Scanner.Enabled = False
                                    Tool_Ready_Signal(Tool_Index) = False
                                    Tool_Socket_Ready_Signal(Tool_Index) = False
                                    Tool_Final_Enable(Tool_Index) = False
                                    Tool_Final_Disable(Tool_Index) = False
                                    Tool_Offline_Signal(Tool_Index) = False
                                    Force_Tool_Signal(Tool_Index) = False
                                    Tool_Force_Disable(Tool_Index) = False
                                    If Hotspot_Batch_No_Increase_2(4) Then
                                    End If
                                    ' The labels take the _2 outputs, so the values shown belong
                                    ' to the tool at Tool_Name(1), while the batch and NG labels
                                    ' below show the same shared counters as every other case.
                                    Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_2
                                    Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_2
                                    Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_2
                                    Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_2
                                    Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_2
                                    Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_2
                                    Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                    Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                ' Index 2 uses flag slot 2 and the _3 members, following the k to
                                ' k+1 mapping of the Select Case.
                                Case 2
                                    Tool_Stop_Work_Signal(Tool_Index) = True
                                    IO_Stop_Work_Signal = True
                                    ' The per-tool scanner here is Pset_Type01_Cycle_Scanner_3;
                                    ' the Type05 and Type06 lines that follow are identical in
                                    ' every case.
                                    Pset_Type01_Cycle_Scanner_3.Enabled = False
                                    Pset_Type05_Cycle_Scanner.Enabled = False
                                    Pset_Type06_Cycle_Scanner.Enabled = False
                                    Tool_Ready_Signal(Tool_Index) = False
                                    Tool_Socket_Ready_Signal(Tool_Index) = False
                                    Tool_Final_Enable(Tool_Index) = False
                                    Tool_Final_Disable(Tool_Index) = False
                                    Tool_Offline_Signal(Tool_Index) = False
                                    Force_Tool_Signal(Tool_Index) = False
                                    Tool_Force_Disable(Tool_Index) = False
                                    If Hotspot_Batch_No_Increase_3(4) Then
                                    End If
                                    ' The _3 outputs fill the min, max and actual torque and angle
                                    ' labels, in the same order as every other case.
                                    Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_3
                                    Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_3
                                    Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_3
                                    Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_3
                                    Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_3
                                    Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_3
                                    Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                    Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                ' Index 3 uses flag slot 3, Pset_Type01_Cycle_Scanner_4 and the _4
                                ' outputs.
                                Case 3
                                    Tool_Stop_Work_Signal(Tool_Index) = True
                                    IO_Stop_Work_Signal = True
                                    Pset_Type01_Cycle_Scanner_4.Enabled = False
                                    Pset_Type05_Cycle_Scanner.Enabled = False
                                    Pset_Type06_Cycle_Scanner.Enabled = False
                                    Tool_Ready_Signal(Tool_Index) = False
                                    Tool_Socket_Ready_Signal(Tool_Index) = False
                                    Tool_Final_Enable(Tool_Index) = False
                                    Tool_Final_Disable(Tool_Index) = False
                                    Tool_Offline_Signal(Tool_Index) = False
                                    Force_Tool_Signal(Tool_Index) = False
                                    Tool_Force_Disable(Tool_Index) = False
                                    If Hotspot_Batch_No_Increase_4(4) Then
                                    End If
                                    ' Torque and angle text comes from the _4 members; the batch
                                    ' and NG labels after it do not depend on the index at all.
                                    Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_4
                                    Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_4
                                    Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_4
                                    Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_4
                                    Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_4
                                    Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_4
                                    Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                    Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                ' Index 4, the fifth Tool_Name entry, uses flag slot 4 and the _5
                                ' scanner and output members.
                                Case 4
                                    Tool_Stop_Work_Signal(Tool_Index) = True
                                    IO_Stop_Work_Signal = True
                                    Pset_Type01_Cycle_Scanner_5.Enabled = False
                                    Pset_Type05_Cycle_Scanner.Enabled = False
                                    Pset_Type06_Cycle_Scanner.Enabled = False
                                    Tool_Ready_Signal(Tool_Index) = False
                                    Tool_Socket_Ready_Signal(Tool_Index) = False
                                    Tool_Final_Enable(Tool_Index) = False
                                    Tool_Final_Disable(Tool_Index) = False
                                    Tool_Offline_Signal(Tool_Index) = False
                                    Force_Tool_Signal(Tool_Index) = False
                                    Tool_Force_Disable(Tool_Index) = False
                                    If Hotspot_Batch_No_Increase_5(4) Then
                                    End If
                                    ' The _5 outputs are copied as they stand, so if they have not
                                    ' been set since the previous click the labels repeat the
                                    ' earlier values.
                                    Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_5
                                    Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_5
                                    Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_5
                                    Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_5
                                    Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_5
                                    Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_5
                                    Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                    Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                ' Index 5 uses flag slot 5, Pset_Type01_Cycle_Scanner_6 and the _6
                                ' outputs.
                                Case 5
                                    Tool_Stop_Work_Signal(Tool_Index) = True
                                    IO_Stop_Work_Signal = True
                                    Pset_Type01_Cycle_Scanner_6.Enabled = False
                                    Pset_Type05_Cycle_Scanner.Enabled = False
                                    Pset_Type06_Cycle_Scanner.Enabled = False
                                    Tool_Ready_Signal(Tool_Index) = False
                                    Tool_Socket_Ready_Signal(Tool_Index) = False
                                    Tool_Final_Enable(Tool_Index) = False
                                    Tool_Final_Disable(Tool_Index) = False
                                    Tool_Offline_Signal(Tool_Index) = False
                                    Force_Tool_Signal(Tool_Index) = False
                                    Tool_Force_Disable(Tool_Index) = False
                                    If Hotspot_Batch_No_Increase_6(4) Then
                                    End If
                                    ' The labels show the _6 torque and angle members belonging to
                                    ' Tool_Name(5).
                                    Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_6
                                    Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_6
                                    Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_6
                                    Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_6
                                    Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_6
                                    Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_6
                                    Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                    Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                ' Index 6 uses flag slot 6 and the _7 members. Each flag array
                                ' must therefore hold at least seven elements for this case to run
                                ' without an index error.
                                Case 6
                                    Tool_Stop_Work_Signal(Tool_Index) = True
                                    IO_Stop_Work_Signal = True
                                    Pset_Type01_Cycle_Scanner_7.Enabled = False
                                    Pset_Type05_Cycle_Scanner.Enabled = False
                                    Pset_Type06_Cycle_Scanner.Enabled = False
                                    Tool_Ready_Signal(Tool_Index) = False
                                    Tool_Socket_Ready_Signal(Tool_Index) = False
                                    Tool_Final_Enable(Tool_Index) = False
                                    Tool_Final_Disable(Tool_Index) = False
                                    Tool_Offline_Signal(Tool_Index) = False
                                    Force_Tool_Signal(Tool_Index) = False
                                    Tool_Force_Disable(Tool_Index) = False
                                    If Hotspot_Batch_No_Increase_7(4) Then
                                    End If
                                    ' The _7 torque and angle outputs fill the labels, followed by
                                    ' the shared batch and NG counters.
                                    Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_7
                                    Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_7
                                    Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_7
                                    Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_7
                                    Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_7
                                    Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_7
                                    Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                    Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                ' Index 7 is the highest handled. It uses flag slot 7, so each
                                ' flag array needs at least eight elements, and it uses the _8
                                ' scanner and output members.
                                Case 7
                                    Tool_Stop_Work_Signal(Tool_Index) = True
                                    IO_Stop_Work_Signal = True
                                    Pset_Type01_Cycle_Scanner_8.Enabled = False
                                    Pset_Type05_Cycle_Scanner.Enabled = False
                                    Pset_Type06_Cycle_Scanner.Enabled = False
                                    Tool_Ready_Signal(Tool_Index) = False
                                    Tool_Socket_Ready_Signal(Tool_Index) = False
                                    Tool_Final_Enable(Tool_Index) = False
                                    Tool_Final_Disable(Tool_Index) = False
                                    Tool_Offline_Signal(Tool_Index) = False
                                    Force_Tool_Signal(Tool_Index) = False
                                    Tool_Force_Disable(Tool_Index) = False
                                    If Hotspot_Batch_No_Increase_8(4) Then
                                    End If
                                    ' The last case fills the labels from the _8 outputs; no
                                    ' further case exists, so any higher index found above ends
                                    ' with no update.
                                    Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_8
                                    Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_8
                                    Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_8
                                    Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_8
                                    Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_8
                                    Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_8
                                    Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                    Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                            End Select
                        End If
                    End If
                End If
            ' Every User_Role value except the one matched above lands here, and the route then
            ' depends on the module setting read next.
            Case Else
                ' 0 is the default the setting keeps when reading the module entry fails, and that
                ' default selects the Permission dialog route.
                Dim Module_Setting As Integer = 0
                Try
                    ' If reading or converting entry 10 throws, for example because it holds
                    ' non-numeric text or the array has fewer than eleven elements, the exception
                    ' is caught and Module_Setting stays 0. CInt rounds fractional values, so a
                    ' stored 0.4 also counts as 0.
                    Module_Setting = CInt(User_Module_Enable_Array(10))
                Catch ex As Exception
                End Try
                ' Only 0 and 1 are handled. Any other converted value, such as 2 or -1, matches
                ' neither branch, and the click does nothing for this user.
                If Module_Setting = 0 Then
                    ' The Permission form is built with the station device, the same 10 used as
                    ' the array index above, a literal string, the remote database type, True, and
                    ' the station language narrowed with CShort. CShort throws if
                    ' Station_Language_Type is outside the Int16 range.
                    Dim Permission_Form As New Permission(Station_Login_Device, 10, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                    ' ShowDialog is modal, so the handler waits here until the dialog closes and
                    ' only then reads Login_Signal from it.
                    Permission_Form.ShowDialog()
                    ' Only a True Login_Signal continues to the tool handling. Any other outcome
                    ' skips straight to the Dispose call below.
                    If Permission_Form.Login_Signal Then
                        ' From here the steps match the first route exactly, including the
                        ' empty-name, not-found, index-above-7 and non-positive-count cases that
                        ' end without any change.
                        If Current_Pset_Device_Name <> "" Then
                            ' The not-found marker and the first-match scan work as in the first
                            ' route; this local is separate from the one declared there.
                            Dim Tool_Index As Integer = -1
                            For i As Integer = 0 To Tool_Name.Length - 1
                                If Current_Pset_Device_Name = Tool_Name(i) Then
                                    Tool_Index = i
                                    Exit For
                                End If
                            Next
                            ' As before, an index of 8 or more passes this check but matches no
                            ' Case, so a logged-in user sees no effect for such a tool.
                            If Tool_Index > -1 Then
                                ' A non-positive batch count stops the route here even after a
                                ' successful login, so the login alone changes no flag or label.
                                If Current_Pset_Batch_Count > 0 Then
                                    ' The same eight-way split by Tool_Index; case k again uses
                                    ' the _(k+1) members and slot k of each flag array.
                                    Select Case Tool_Index
                                        Case 0
                                            ' The tool's own stop flag and the shared IO stop flag
                                            ' are set first, before the scanners and remaining
                                            ' flags are touched.
                                            Tool_Stop_Work_Signal(Tool_Index) = True
                                            IO_Stop_Work_Signal = True
                                            ' The first tool's Type01 scanner and the two shared
                                            ' scanners are disabled, exactly as in the first
                                            ' route.
                                            Pset_Type01_Cycle_Scanner_1.Enabled = False
                                            Pset_Type05_Cycle_Scanner.Enabled = False
                                            Pset_Type06_Cycle_Scanner.Enabled = False
                                            ' Clearing the seven state flags for slot 0 leaves the
                                            ' stop flag as the only raised flag for this tool.
                                            Tool_Ready_Signal(Tool_Index) = False
                                            Tool_Socket_Ready_Signal(Tool_Index) = False
                                            Tool_Final_Enable(Tool_Index) = False
                                            Tool_Final_Disable(Tool_Index) = False
                                            Tool_Offline_Signal(Tool_Index) = False
                                            Force_Tool_Signal(Tool_Index) = False
                                            Tool_Force_Disable(Tool_Index) = False
                                            If Hotspot_Batch_No_Increase_1(4) Then
                                            End If
                                            ' The _1 torque and angle outputs fill the labels for
                                            ' the first tool.
                                            Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_1
                                            Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_1
                                            Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_1
                                            Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_1
                                            Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_1
                                            Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_1
                                            ' Batch and NG labels are built from the shared
                                            ' counters the same way as in every other case.
                                            Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                            Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                        ' Index 1 maps to slot 1 and the _2 members.
                                        Case 1
                                            Tool_Stop_Work_Signal(Tool_Index) = True
                                            IO_Stop_Work_Signal = True
                                            Pset_Type01_Cycle_Scanner_2.Enabled = False
                                            Pset_Type05_Cycle_Scanner.Enabled = False
                                            Pset_Type06_Cycle_Scanner.Enabled = False
                                            Tool_Ready_Signal(Tool_Index) = False
                                            Tool_Socket_Ready_Signal(Tool_Index) = False
                                            Tool_Final_Enable(Tool_Index) = False
                                            Tool_Final_Disable(Tool_Index) = False
                                            Tool_Offline_Signal(Tool_Index) = False
                                            Force_Tool_Signal(Tool_Index) = False
                                            Tool_Force_Disable(Tool_Index) = False
                                            If Hotspot_Batch_No_Increase_2(4) Then
                                            End If
                                            ' The _2 outputs are shown for the tool found at
                                            ' Tool_Name(1).
                                            Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_2
                                            Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_2
                                            Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_2
                                            Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_2
                                            Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_2
                                            Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_2
                                            Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                            Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                        ' Index 2 maps to slot 2 and the _3 members.
                                        Case 2
                                            Tool_Stop_Work_Signal(Tool_Index) = True
                                            IO_Stop_Work_Signal = True
                                            Pset_Type01_Cycle_Scanner_3.Enabled = False
                                            Pset_Type05_Cycle_Scanner.Enabled = False
                                            Pset_Type06_Cycle_Scanner.Enabled = False
                                            Tool_Ready_Signal(Tool_Index) = False
                                            Tool_Socket_Ready_Signal(Tool_Index) = False
                                            Tool_Final_Enable(Tool_Index) = False
                                            Tool_Final_Disable(Tool_Index) = False
                                            Tool_Offline_Signal(Tool_Index) = False
                                            Force_Tool_Signal(Tool_Index) = False
                                            Tool_Force_Disable(Tool_Index) = False
                                            If Hotspot_Batch_No_Increase_3(4) Then
                                            End If
                                            ' The _3 torque and angle outputs fill the labels.
                                            Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_3
                                            Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_3
                                            Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_3
                                            Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_3
                                            Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_3
                                            Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_3
                                            Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                            Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                        ' Index 3 maps to slot 3, Pset_Type01_Cycle_Scanner_4 and
                                        ' the _4 outputs.
                                        Case 3
                                            Tool_Stop_Work_Signal(Tool_Index) = True
                                            IO_Stop_Work_Signal = True
                                            Pset_Type01_Cycle_Scanner_4.Enabled = False
                                            Pset_Type05_Cycle_Scanner.Enabled = False
                                            Pset_Type06_Cycle_Scanner.Enabled = False
                                            Tool_Ready_Signal(Tool_Index) = False
                                            Tool_Socket_Ready_Signal(Tool_Index) = False
                                            Tool_Final_Enable(Tool_Index) = False
                                            Tool_Final_Disable(Tool_Index) = False
                                            Tool_Offline_Signal(Tool_Index) = False
                                            Force_Tool_Signal(Tool_Index) = False
                                            Tool_Force_Disable(Tool_Index) = False
                                            If Hotspot_Batch_No_Increase_4(4) Then
                                            End If
                                            ' The _4 outputs fill the labels; the shared counters
                                            ' follow.
                                            Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_4
                                            Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_4
                                            Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_4
                                            Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_4
                                            Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_4
                                            Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_4
                                            Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                            Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                        ' Index 4 maps to slot 4 and the _5 members.
                                        Case 4
                                            Tool_Stop_Work_Signal(Tool_Index) = True
                                            IO_Stop_Work_Signal = True
                                            Pset_Type01_Cycle_Scanner_5.Enabled = False
                                            Pset_Type05_Cycle_Scanner.Enabled = False
                                            Pset_Type06_Cycle_Scanner.Enabled = False
                                            Tool_Ready_Signal(Tool_Index) = False
                                            Tool_Socket_Ready_Signal(Tool_Index) = False
                                            Tool_Final_Enable(Tool_Index) = False
                                            Tool_Final_Disable(Tool_Index) = False
                                            Tool_Offline_Signal(Tool_Index) = False
                                            Force_Tool_Signal(Tool_Index) = False
                                            Tool_Force_Disable(Tool_Index) = False
                                            If Hotspot_Batch_No_Increase_5(4) Then
                                            End If
                                            ' The _5 torque and angle outputs fill the labels.
                                            Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_5
                                            Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_5
                                            Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_5
                                            Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_5
                                            Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_5
                                            Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_5
                                            Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                            Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                        ' Index 5 maps to slot 5 and the _6 members.
                                        Case 5
                                            Tool_Stop_Work_Signal(Tool_Index) = True
                                            IO_Stop_Work_Signal = True
                                            Pset_Type01_Cycle_Scanner_6.Enabled = False
                                            Pset_Type05_Cycle_Scanner.Enabled = False
                                            Pset_Type06_Cycle_Scanner.Enabled = False
                                            Tool_Ready_Signal(Tool_Index) = False
                                            Tool_Socket_Ready_Signal(Tool_Index) = False
                                            Tool_Final_Enable(Tool_Index) = False
                                            Tool_Final_Disable(Tool_Index) = False
                                            Tool_Offline_Signal(Tool_Index) = False
                                            Force_Tool_Signal(Tool_Index) = False
                                            Tool_Force_Disable(Tool_Index) = False
                                            If Hotspot_Batch_No_Increase_6(4) Then
                                            End If
                                            ' The _6 outputs fill the labels for the tool at
                                            ' Tool_Name(5).
                                            Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_6
                                            Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_6
                                            Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_6
                                            Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_6
                                            Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_6
                                            Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_6
                                            Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                            Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                        ' Index 6 maps to slot 6 and the _7 members.
                                        Case 6
                                            Tool_Stop_Work_Signal(Tool_Index) = True
                                            IO_Stop_Work_Signal = True
                                            Pset_Type01_Cycle_Scanner_7.Enabled = False
                                            Pset_Type05_Cycle_Scanner.Enabled = False
                                            Pset_Type06_Cycle_Scanner.Enabled = False
                                            Tool_Ready_Signal(Tool_Index) = False
                                            Tool_Socket_Ready_Signal(Tool_Index) = False
                                            Tool_Final_Enable(Tool_Index) = False
                                            Tool_Final_Disable(Tool_Index) = False
                                            Tool_Offline_Signal(Tool_Index) = False
                                            Force_Tool_Signal(Tool_Index) = False
                                            Tool_Force_Disable(Tool_Index) = False
                                            If Hotspot_Batch_No_Increase_7(4) Then
                                            End If
                                            ' The _7 torque and angle outputs fill the labels.
                                            Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_7
                                            Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_7
                                            Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_7
                                            Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_7
                                            Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_7
                                            Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_7
                                            Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                            Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                        ' Index 7 is the last handled case and maps to slot 7 and
                                        ' the _8 members.
                                        Case 7
                                            Tool_Stop_Work_Signal(Tool_Index) = True
                                            IO_Stop_Work_Signal = True
                                            Pset_Type01_Cycle_Scanner_8.Enabled = False
                                            Pset_Type05_Cycle_Scanner.Enabled = False
                                            Pset_Type06_Cycle_Scanner.Enabled = False
                                            Tool_Ready_Signal(Tool_Index) = False
                                            Tool_Socket_Ready_Signal(Tool_Index) = False
                                            Tool_Final_Enable(Tool_Index) = False
                                            Tool_Final_Disable(Tool_Index) = False
                                            Tool_Offline_Signal(Tool_Index) = False
                                            Force_Tool_Signal(Tool_Index) = False
                                            Tool_Force_Disable(Tool_Index) = False
                                            If Hotspot_Batch_No_Increase_8(4) Then
                                            End If
                                            ' The _8 outputs fill the labels; this is the final
                                            ' case of the login route.
                                            Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_8
                                            Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_8
                                            Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_8
                                            Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_8
                                            Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_8
                                            Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_8
                                            Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                            Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                    End Select
                                End If
                            End If
                        End If
                    End If
                    ' Dispose sits after the Login_Signal test, so the dialog is released on both
                    ' outcomes, and only after its Login_Signal has been read.
                    Permission_Form.Dispose()
                ElseIf Module_Setting = 1 Then
                    ' Reached when entry 10 converts to exactly 1; this role goes straight to the
                    ' tool handling without the Permission dialog, the same as the first User_Role
                    ' case.
                    If Current_Pset_Device_Name <> "" Then
                        ' The same not-found marker and first-match lookup over Tool_Name as in
                        ' the other two routes.
                        Dim Tool_Index As Integer = -1
                        For i As Integer = 0 To Tool_Name.Length - 1
                            If Current_Pset_Device_Name = Tool_Name(i) Then
                                Tool_Index = i
                                Exit For
                            End If
                        Next
                        ' As in the other routes, a found index above 7 passes this test but
                        ' matches no Case below.
                        If Tool_Index > -1 Then
                            ' A batch count of 0 or less ends the route with no change, as
                            ' elsewhere.
                            If Current_Pset_Batch_Count > 0 Then
                                ' The third copy of the eight-way split; case k uses slot k and
                                ' the _(k+1) members.
                                Select Case Tool_Index
                                    Case 0
                                        ' Stop flags first, then the scanners, then the seven
                                        ' cleared state flags, in the same order as the other two
                                        ' routes.
                                        Tool_Stop_Work_Signal(Tool_Index) = True
                                        IO_Stop_Work_Signal = True
                                        ' Disabling the shared Type05 and Type06 scanners here
                                        ' affects every tool, not only the first.
                                        Pset_Type01_Cycle_Scanner_1.Enabled = False
                                        Pset_Type05_Cycle_Scanner.Enabled = False
                                        Pset_Type06_Cycle_Scanner.Enabled = False
                                        Tool_Ready_Signal(Tool_Index) = False
                                        Tool_Socket_Ready_Signal(Tool_Index) = False
                                        Tool_Final_Enable(Tool_Index) = False
                                        Tool_Final_Disable(Tool_Index) = False
                                        Tool_Offline_Signal(Tool_Index) = False
                                        Force_Tool_Signal(Tool_Index) = False
                                        Tool_Force_Disable(Tool_Index) = False
                                        If Hotspot_Batch_No_Increase_1(4) Then
                                        End If
                                        ' The _1 outputs fill the torque and angle labels.
                                        Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_1
                                        Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_1
                                        Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_1
                                        Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_1
                                        Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_1
                                        Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_1
                                        ' The shared batch and NG counters are shown regardless of
                                        ' which tool matched.
                                        Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                        Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                    ' Index 1 maps to slot 1 and the _2 members.
                                    Case 1
                                        Tool_Stop_Work_Signal(Tool_Index) = True
                                        IO_Stop_Work_Signal = True
                                        Pset_Type01_Cycle_Scanner_2.Enabled = False
                                        Pset_Type05_Cycle_Scanner.Enabled = False
                                        Pset_Type06_Cycle_Scanner.Enabled = False
                                        Tool_Ready_Signal(Tool_Index) = False
                                        Tool_Socket_Ready_Signal(Tool_Index) = False
                                        Tool_Final_Enable(Tool_Index) = False
                                        Tool_Final_Disable(Tool_Index) = False
                                        Tool_Offline_Signal(Tool_Index) = False
                                        Force_Tool_Signal(Tool_Index) = False
                                        Tool_Force_Disable(Tool_Index) = False
                                        If Hotspot_Batch_No_Increase_2(4) Then
                                        End If
                                        ' The _2 torque and angle outputs fill the labels.
                                        Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_2
                                        Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_2
                                        Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_2
                                        Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_2
                                        Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_2
                                        Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_2
                                        Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                        Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                    ' Index 2 maps to slot 2 and the _3 members.
                                    Case 2
                                        Tool_Stop_Work_Signal(Tool_Index) = True
                                        IO_Stop_Work_Signal = True
                                        Pset_Type01_Cycle_Scanner_3.Enabled = False
                                        Pset_Type05_Cycle_Scanner.Enabled = False
                                        Pset_Type06_Cycle_Scanner.Enabled = False
                                        Tool_Ready_Signal(Tool_Index) = False
                                        Tool_Socket_Ready_Signal(Tool_Index) = False
                                        Tool_Final_Enable(Tool_Index) = False
                                        Tool_Final_Disable(Tool_Index) = False
                                        Tool_Offline_Signal(Tool_Index) = False
                                        Force_Tool_Signal(Tool_Index) = False
                                        Tool_Force_Disable(Tool_Index) = False
                                        If Hotspot_Batch_No_Increase_3(4) Then
                                        End If
                                        ' The _3 outputs fill the labels.
                                        Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_3
                                        Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_3
                                        Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_3
                                        Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_3
                                        Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_3
                                        Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_3
                                        Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                        Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                    ' Index 3 maps to slot 3 and the _4 members.
                                    Case 3
                                        Tool_Stop_Work_Signal(Tool_Index) = True
                                        IO_Stop_Work_Signal = True
                                        Pset_Type01_Cycle_Scanner_4.Enabled = False
                                        Pset_Type05_Cycle_Scanner.Enabled = False
                                        Pset_Type06_Cycle_Scanner.Enabled = False
                                        Tool_Ready_Signal(Tool_Index) = False
                                        Tool_Socket_Ready_Signal(Tool_Index) = False
                                        Tool_Final_Enable(Tool_Index) = False
                                        Tool_Final_Disable(Tool_Index) = False
                                        Tool_Offline_Signal(Tool_Index) = False
                                        Force_Tool_Signal(Tool_Index) = False
                                        Tool_Force_Disable(Tool_Index) = False
                                        If Hotspot_Batch_No_Increase_4(4) Then
                                        End If
                                        ' The _4 torque and angle outputs fill the labels.
                                        Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_4
                                        Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_4
                                        Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_4
                                        Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_4
                                        Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_4
                                        Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_4
                                        Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                        Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                    ' Index 4 maps to slot 4 and the _5 members.
                                    Case 4
                                        Tool_Stop_Work_Signal(Tool_Index) = True
                                        IO_Stop_Work_Signal = True
                                        Pset_Type01_Cycle_Scanner_5.Enabled = False
                                        Pset_Type05_Cycle_Scanner.Enabled = False
                                        Pset_Type06_Cycle_Scanner.Enabled = False
                                        Tool_Ready_Signal(Tool_Index) = False
                                        Tool_Socket_Ready_Signal(Tool_Index) = False
                                        Tool_Final_Enable(Tool_Index) = False
                                        Tool_Final_Disable(Tool_Index) = False
                                        Tool_Offline_Signal(Tool_Index) = False
                                        Force_Tool_Signal(Tool_Index) = False
                                        Tool_Force_Disable(Tool_Index) = False
                                        If Hotspot_Batch_No_Increase_5(4) Then
                                        End If
                                        ' The _5 outputs fill the labels.
                                        Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_5
                                        Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_5
                                        Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_5
                                        Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_5
                                        Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_5
                                        Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_5
                                        Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                        Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                    ' Index 5 maps to slot 5 and the _6 members.
                                    Case 5
                                        Tool_Stop_Work_Signal(Tool_Index) = True
                                        IO_Stop_Work_Signal = True
                                        Pset_Type01_Cycle_Scanner_6.Enabled = False
                                        Pset_Type05_Cycle_Scanner.Enabled = False
                                        Pset_Type06_Cycle_Scanner.Enabled = False
                                        Tool_Ready_Signal(Tool_Index) = False
                                        Tool_Socket_Ready_Signal(Tool_Index) = False
                                        Tool_Final_Enable(Tool_Index) = False
                                        Tool_Final_Disable(Tool_Index) = False
                                        Tool_Offline_Signal(Tool_Index) = False
                                        Force_Tool_Signal(Tool_Index) = False
                                        Tool_Force_Disable(Tool_Index) = False
                                        If Hotspot_Batch_No_Increase_6(4) Then
                                        End If
                                        ' The _6 torque and angle outputs fill the labels.
                                        Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_6
                                        Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_6
                                        Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_6
                                        Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_6
                                        Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_6
                                        Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_6
                                        Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                        Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                    ' Index 6 maps to slot 6 and the _7 members.
                                    Case 6
                                        Tool_Stop_Work_Signal(Tool_Index) = True
                                        IO_Stop_Work_Signal = True
                                        Pset_Type01_Cycle_Scanner_7.Enabled = False
                                        Pset_Type05_Cycle_Scanner.Enabled = False
                                        Pset_Type06_Cycle_Scanner.Enabled = False
                                        Tool_Ready_Signal(Tool_Index) = False
                                        Tool_Socket_Ready_Signal(Tool_Index) = False
                                        Tool_Final_Enable(Tool_Index) = False
                                        Tool_Final_Disable(Tool_Index) = False
                                        Tool_Offline_Signal(Tool_Index) = False
                                        Force_Tool_Signal(Tool_Index) = False
                                        Tool_Force_Disable(Tool_Index) = False
                                        If Hotspot_Batch_No_Increase_7(4) Then
                                        End If
                                        ' The _7 outputs fill the labels.
                                        Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_7
                                        Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_7
                                        Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_7
                                        Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_7
                                        Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_7
                                        Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_7
                                        Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                        Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                    ' Index 7, the highest handled, maps to slot 7 and the _8
                                    ' members.
                                    Case 7
                                        Tool_Stop_Work_Signal(Tool_Index) = True
                                        IO_Stop_Work_Signal = True
                                        Pset_Type01_Cycle_Scanner_8.Enabled = False
                                        Pset_Type05_Cycle_Scanner.Enabled = False
                                        Pset_Type06_Cycle_Scanner.Enabled = False
                                        Tool_Ready_Signal(Tool_Index) = False
                                        Tool_Socket_Ready_Signal(Tool_Index) = False
                                        Tool_Final_Enable(Tool_Index) = False
                                        Tool_Final_Disable(Tool_Index) = False
                                        Tool_Offline_Signal(Tool_Index) = False
                                        Force_Tool_Signal(Tool_Index) = False
                                        Tool_Force_Disable(Tool_Index) = False
                                        If Hotspot_Batch_No_Increase_8(4) Then
                                        End If
                                        ' The _8 torque and angle outputs fill the labels.
                                        Current_Min_Torque_Display_SimpleLabelItem.Text = Min_Torque_Output_8
                                        Current_Max_Torque_Display_SimpleLabelItem.Text = Max_Torque_Output_8
                                        Current_Torque_Display_SimpleLabelItem.Text = Torque_Output_8
                                        Current_Min_Angle_Display_SimpleLabelItem.Text = Min_Angle_Output_8
                                        Current_Max_Angle_Display_SimpleLabelItem.Text = Max_Angle_Output_8
                                        Current_Angle_Display_SimpleLabelItem.Text = Angle_Output_8
                                        ' The batch label here is built exactly as in the other 23
                                        ' cases, from Current_Pset_Batch_Count and
                                        ' Current_Pset_Batch_Size.
                                        Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString("") & "" & Current_Pset_Batch_Size.ToString("")
                                        ' The final error label ends the third route. Any change
                                        ' to how these labels are built has to be repeated in all
                                        ' three routes to keep them showing the same text.
                                        Current_Error_Count_Display_SimpleLabelItem.Text = rm.GetString("", CultureInfo) & Current_Pset_NG_Count.ToString("") & "" & Current_Pset_NG_Size.ToString("")
                                End Select
                            End If
                        End If
                    End If
                End If
        End Select

    End Sub



#Disable Warning BC42353 ' Function 'Sleep' declared 'Async' has no 'Await' operator, so it will run synchronously. Consider using the 'Await' operator to await non-blocking API calls, or 'Await Task.Run(...)' to do CPU-bound work on a background thread.
#Disable Warning BC42353 ' Function 'Sleep' declared 'Private' has no 'Await' operator, so it will run synchronously. Consider using the 'Await' operator to await non-blocking API calls, or 'Await Task.Run(...)' to do CPU-bound work on a background thread.
#Disable Warning BC42105 ' Function 'Sleep' doesn't return a value on all code paths. Are you missing a 'Return' statement?
#Disable Warning BC42353 ' Function 'Sleep' declared 'Private' has no 'Await' operator, so it will run synchronously. Consider using the 'Await' operator to await non-blocking API calls, or 'Await Task.Run(...)' to do CPU-bound work on a background thread.
#Disable Warning BC42105 ' Function 'Sleep' doesn't return a value on all code paths. Are you missing a 'Return' statement?
#Disable Warning BC42105 ' Function 'ShowMsg' doesn't return a value on all code paths. Are you missing a 'Return' statement?
#Disable Warning BC42105 ' Function 'ShowMsg' doesn't return a value on all code paths. Are you missing a 'Return' statement?
#Disable Warning BC42105 ' Function 'ShowMsg' doesn't return a value on all code paths. Are you missing a 'Return' statement?
#Disable Warning BC42105 ' Function 'ShowMsg' doesn't return a value on all code paths. Are you missing a 'Return' statement?

End Class
