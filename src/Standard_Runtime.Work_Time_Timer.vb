' Adds one second to the running work time on every tick of Work_Time_Display_Timer. It then
' compares that time with Work_Time_Target and switches the work-time caption between a normal
' look and an over-time look. Once the target is passed, Current_Step_Over_Time_Action picks the
' reaction: the colour change only, a warning box, an immediate abort of the job, or a permission
' dialog whose failed login leads to the same abort. The abort marks the remaining steps in
' Current_Job_DataTable and saves a result row for the current Pset type. It then moves
' Current_Step_ID to the last step and passes completion to Pset_Finish_BackgroundWorker. All of
' this works through fields shared across the partial class Standard_Runtime.
Imports System.Drawing.Text
Imports System.IO.Ports
Imports System.Management
Imports TELVIRIX_Logger
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports HslCommunication
Imports InTheHand.Net.Sockets
Imports Newtonsoft.Json
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Runs once per Elapsed event of a System.Timers.Timer. The work time grows by exactly one
    ''' second per call, whatever the timer's real interval, so it matches wall time only while that
    ''' interval is one second. Every decision is made again on each call, so the caption colours
    ''' and the over-time action are reapplied on each tick after the target is passed, except where
    ''' the Work_Time_Status check limits them.
    ''' </summary>
    Private Sub Work_Time_Display_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Work_Time_Display_Timer.Elapsed
        Work_Time_Real = Work_Time_Real.AddSeconds(1)
        ' The counter is increased before Invoke_Thread_Work_Timer is called, so anything that
        ' method shows already includes this tick.
        Invoke_Thread_Work_Timer()
        ' The test is strictly greater. If Work_Time_Target is 60 seconds past the starting
        ' Work_Time_Real, tick 60 makes them equal and still takes the Else branch, and tick 61 is
        ' the first over-time tick.
        If Work_Time_Real > Work_Time_Target Then
            ' Over time, all four group captions get white text and the work-time caption gets a
            ' red background. The Else branch sets the same properties back, which is how the two
            ' looks switch cleanly.
            Current_Torque_Display_GroupControl.AppearanceCaption.ForeColor = Color.White
            Current_Angle_Display_GroupControl.AppearanceCaption.ForeColor = Color.White
            Current_Step_Display_GroupControl.AppearanceCaption.ForeColor = Color.White
            Current_Work_Time_Display_GroupControl.AppearanceCaption.ForeColor = Color.White
            Current_Work_Time_Display_GroupControl.AppearanceCaption.BackColor = Color.Red
            ' Action values other than 0 to 4 match no Case, so only the red caption changes on
            ' this tick.
            Select Case Current_Step_Over_Time_Action
                Case 0
                    ' Action 0 reacts with the colour change and this status assignment only.
                    Work_Time_Status = ""
                Case 1
                    ' The check on Work_Time_Status and the assignment inside it together decide
                    ' whether the warning is raised again on the next tick, so changing either
                    ' changes how often the box appears.
                    If Work_Time_Status = "" Then
                        Work_Time_Status = ""
                        ' Caption and text are looked up through the resource manager rm for the
                        ' current CultureInfo.
                        Dim Message_Args As XtraMessageBoxArgs = New XtraMessageBoxArgs()
                        Message_Args.Caption = rm.GetString("", CultureInfo)
                        Message_Args.Text = rm.GetString("", CultureInfo)
                        Message_Args.Buttons = New DialogResult() {DialogResult.OK}
                        ' The system warning icon is used, and OK is the only button offered.
                        Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                        ' XtraMessageBox.Show is modal and returns only after OK is pressed, so
                        ' the rest of this handler call waits for the operator.
                        XtraMessageBox.Show(Message_Args)
                    End If
                Case 2
                    Work_Time_Status = ""
                Case 3
                    Work_Time_Status = ""
                    ' Action 3 aborts without asking. Abort_Signal is raised, and the current user
                    ' fields are set back to User_Name, User_Role and User_Level before any step
                    ' rows are rewritten.
                    Abort_Signal = True
                    Current_User_Name = User_Name
                    Current_User_Role = User_Role
                    Current_User_Level = User_Level
                    ' Rewrites the status of every step from the current one through the last,
                    ' inclusive. With Current_Step_ID = 3 and Current_Job_Step_Count = 5, steps 3,
                    ' 4 and 5 are changed. If Current_Step_ID is already above the count, the loop
                    ' body never runs.
                    For Step_Index As Integer = Current_Step_ID To Current_Job_Step_Count
                        ' With Last_Next_Data_Reserve set, a step whose stored status from
                        ' Read_Step_Status is non-zero is written as 1, and a zero status is
                        ' written as 2. Without it, every remaining step gets 2.
                        If Last_Next_Data_Reserve Then
                            If Read_Step_Status(Current_Job_ID, Step_Index) <> 0 Then
                                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 1)
                            Else
                                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                            End If
                        Else
                            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                        End If
                    Next
                    ' The Pset type of the current step decides what is saved for the abort. Types
                    ' 1 to 6 each build a string array, store it through their own
                    ' Store_PsetNN_Data_To_DataTable and start the finish worker. Type 0 aborts
                    ' tool assemblies instead. A type outside 0 to 6 skips all of this and leaves
                    ' Current_Step_ID unchanged.
                    Select Case Current_Pset_Type
                        Case 0
                            ' Setting Current_Step_ID to the step count puts the job at its last
                            ' step, and that is the step number the label after this Select shows.
                            Current_Step_ID = Current_Job_Step_Count
                            ' Tool assemblies are aborted only while Current_Job_Status is set;
                            ' otherwise only the step pointer moves.
                            If Current_Job_Status Then
                                ' Each hotspot tool name is looked up in Tool_Name, and the last
                                ' matching index wins. Tool_Index stays -1 when nothing matches or
                                ' when the lookup throws, so nothing is aborted in those cases.
                                For Hotspot_Index As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                                    Dim Tool_Index As Integer = -1
                                    Try
                                        For Tool_Name_Index As Integer = 0 To Tool_Name.Length - 1
                                            If Tool_Name(Tool_Name_Index) = Current_Hotspot_Tool_Name_Array(Hotspot_Index) Then
                                                Tool_Index = Tool_Name_Index
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                    ' Only tool positions 0 to 7 have an abort routine, mapped one
                                    ' to one onto Abort_Assembly_1 through Abort_Assembly_8. A
                                    ' match at position 8 or later does nothing, just like -1. A
                                    ' hotspot list that names the same tool twice calls its abort
                                    ' routine twice.
                                    Select Case Tool_Index
                                        Case 0
                                            Abort_Assembly_1()
                                        Case 1
                                            Abort_Assembly_2()
                                        Case 2
                                            Abort_Assembly_3()
                                        Case 3
                                            Abort_Assembly_4()
                                        Case 4
                                            Abort_Assembly_5()
                                        Case 5
                                            Abort_Assembly_6()
                                        Case 6
                                            Abort_Assembly_7()
                                        Case 7
                                            Abort_Assembly_8()
                                    End Select
                                Next
                            End If
                        Case 1
                            ' Type 1 is the only branch that stops a timer. Pset_Type02_Timer is
                            ' disabled before its data is saved, so it no longer fires for the
                            ' aborted step.
                            Pset_Type02_Timer.Enabled = False
                            ' Upper bound 7 gives eight slots, 0 to 7. They are filled in order
                            ' with the result ID, the timestamp, the user, the job code, the
                            ' confirm type, two literal text slots and the redo count.
                            Dim Pset02_Data(7) As String
                            ' If Current_Pset_Result_ID is Nothing or fails the trimmed
                            ' comparison, an ID is read from the database for the current job and
                            ' step before it goes into slot 0.
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset02_Data(0) = Current_Pset_Result_ID
                            ' Slot 1 holds the abort time, taken from DateTime.Now through Format.
                            Pset02_Data(1) = Format(DateTime.Now, "")
                            ' User_Name is recorded here rather than Current_User_Name; the two
                            ' were made equal just above.
                            Pset02_Data(2) = User_Name
                            Pset02_Data(3) = Current_Job_Code
                            Pset02_Data(4) = CStr(Current_Pset_Confirm_Type)
                            Pset02_Data(5) = ""
                            Pset02_Data(6) = ""
                            Pset02_Data(7) = CStr(Current_Pset_Redo_Count)
                            ' The row is saved before Current_Step_ID moves, so the database
                            ' lookup above is asked about the step that was running when time ran
                            ' out.
                            Store_Pset02_Data_To_DataTable(Pset02_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            ' Confirm types 0 to 3 each take their step text from rm. Any other
                            ' type leaves Current_Step_Data as it was.
                            Select Case Current_Pset_Confirm_Type
                                Case 0
                                    Current_Step_Data = rm.GetString("", CultureInfo)
                                Case 1
                                    Current_Step_Data = rm.GetString("", CultureInfo)
                                Case 2
                                    Current_Step_Data = rm.GetString("", CultureInfo)
                                Case 3
                                    Current_Step_Data = rm.GetString("", CultureInfo)
                            End Select
                            ' RunWorkerAsync throws InvalidOperationException when the worker is
                            ' already busy, and the IsBusy check avoids that. In that case no
                            ' second run is started for this abort.
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                            End If
                        Case 2
                            ' Upper bound 8 gives nine slots. Type 2 records the data-in type and
                            ' Current_Pset_Data_Name in slots 4 and 5, and the redo count moves to
                            ' slot 8.
                            Dim Pset03_Data(8) As String
                            ' Uses the same result-ID fallback as type 1, written with OrElse so
                            ' that Trim is called only on a string that is not Nothing.
                            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset03_Data(0) = Current_Pset_Result_ID
                            Pset03_Data(1) = Format(DateTime.Now, "")
                            Pset03_Data(2) = User_Name
                            Pset03_Data(3) = Current_Job_Code
                            Pset03_Data(4) = CStr(Current_Pset_Data_In_Type)
                            Pset03_Data(5) = Current_Pset_Data_Name
                            Pset03_Data(6) = ""
                            Pset03_Data(7) = ""
                            Pset03_Data(8) = CStr(Current_Pset_Redo_Count)
                            Store_Pset03_Data_To_DataTable(Pset03_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            ' The step data is whatever text the operator had typed into
                            ' Pset_Type03_Data_MemoEdit at the moment of the abort.
                            Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                            End If
                        Case 3
                            ' Type 3 uses the eight-slot layout with Current_Pset_Output_Type in
                            ' slot 4.
                            Dim Pset04_Data(7) As String
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset04_Data(0) = Current_Pset_Result_ID
                            Pset04_Data(1) = Format(DateTime.Now, "")
                            Pset04_Data(2) = User_Name
                            Pset04_Data(3) = Current_Job_Code
                            Pset04_Data(4) = CStr(Current_Pset_Output_Type)
                            Pset04_Data(5) = ""
                            Pset04_Data(6) = ""
                            Pset04_Data(7) = CStr(Current_Pset_Redo_Count)
                            Store_Pset04_Data_To_DataTable(Pset04_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            ' Output types 0 to 4 each set the step text; other values leave
                            ' Current_Step_Data unchanged.
                            Select Case Current_Pset_Output_Type
                                Case 0
                                    Current_Step_Data = ""
                                Case 1
                                    Current_Step_Data = rm.GetString("", CultureInfo)
                                Case 2
                                    Current_Step_Data = ""
                                Case 3
                                    Current_Step_Data = rm.GetString("", CultureInfo)
                                Case 4
                                    Current_Step_Data = ""
                            End Select
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                            End If
                        Case 4
                            ' Type 4 stores Current_Pset_IO_Type in slot 4 through
                            ' Store_Pset05_Data_To_DataTable.
                            Dim Pset05_Data(7) As String
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset05_Data(0) = Current_Pset_Result_ID
                            Pset05_Data(1) = Format(DateTime.Now, "")
                            Pset05_Data(2) = User_Name
                            Pset05_Data(3) = Current_Job_Code
                            Pset05_Data(4) = CStr(Current_Pset_IO_Type)
                            Pset05_Data(5) = ""
                            Pset05_Data(6) = ""
                            Pset05_Data(7) = CStr(Current_Pset_Redo_Count)
                            Store_Pset05_Data_To_DataTable(Pset05_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            ' Only IO types 0 and 1 set the step text.
                            Select Case Current_Pset_IO_Type
                                Case 0
                                    Current_Step_Data = ""
                                Case 1
                                    Current_Step_Data = ""
                            End Select
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                            End If
                        Case 5
                            ' Type 5 stores the pick-light type in slot 4 through
                            ' Store_Pset06_Data_To_DataTable.
                            Dim Pset06_Data(7) As String
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset06_Data(0) = Current_Pset_Result_ID
                            Pset06_Data(1) = Format(DateTime.Now, "")
                            Pset06_Data(2) = User_Name
                            Pset06_Data(3) = Current_Job_Code
                            Pset06_Data(4) = CStr(Current_Pset_Pick_Light_Type)
                            Pset06_Data(5) = ""
                            Pset06_Data(6) = ""
                            Pset06_Data(7) = CStr(Current_Pset_Redo_Count)
                            Store_Pset06_Data_To_DataTable(Pset06_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            ' The step text is built only for pick-light type 0. For any other
                            ' type, Current_Step_Data keeps its earlier value.
                            If Current_Pset_Pick_Light_Type = 0 Then
                                ' Joins the bit selection and the light count, each turned into
                                ' text, with literal separators around them.
                                Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString() & "" & Current_Pset_Pick_Light_Count.ToString() & ""
                            End If
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                            End If
                        Case 6
                            ' Upper bound 10 gives eleven slots. The device name and vision action
                            ' type fill slots 4 and 5, four literal slots follow, and the redo
                            ' count moves to slot 10.
                            Dim Pset07_Data(10) As String
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset07_Data(0) = Current_Pset_Result_ID
                            Pset07_Data(1) = Format(DateTime.Now, "")
                            Pset07_Data(2) = User_Name
                            Pset07_Data(3) = Current_Job_Code
                            Pset07_Data(4) = Current_Pset_Device_Name
                            Pset07_Data(5) = Current_Pset_Vision_Act_Type.ToString()
                            Pset07_Data(6) = ""
                            Pset07_Data(7) = ""
                            Pset07_Data(8) = ""
                            Pset07_Data(9) = ""
                            Pset07_Data(10) = CStr(Current_Pset_Redo_Count)
                            Store_Pset07_Data_To_DataTable(Pset07_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            ' Only vision action type 0 sets the step text.
                            If Current_Pset_Vision_Act_Type = 0 Then
                                Current_Step_Data = ""
                            End If
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                            End If
                    End Select
                    ' Built after the Select, so the step number shown is the step count set by
                    ' whichever branch ran, or the unchanged Current_Step_ID for an unmatched Pset
                    ' type.
                    Current_Job_Info_Label.Text = "" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()
                    ' The empty Catch means a logging failure cannot escape the timer handler
                    ' after the abort has already been applied.
                    Try
                        logger.Info(Trim(Current_User_Name) & "" & Current_Job_ID.ToString() & "")
                    Catch ex As Exception
                    End Try
                ' Action 4 asks for authorisation instead of aborting outright. Only a failed
                ' login in the Permission dialog leads to the same abort steps as action 3.
                Case 4
                    If Work_Time_Status = "" Then
                        Work_Time_Status = ""
                        ' Clearing Current_Permission_User_Name before the dialog opens keeps an
                        ' earlier value from carrying over into this authorisation.
                        Current_Permission_User_Name = ""
                        ' The dialog is created with Station_Login_Device, Remote_DatabaseType and
                        ' the station language converted to Short.
                        Dim Permission_Form As Permission = New Permission(Station_Login_Device, 12, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                        ' ShowDialog blocks this handler until the dialog closes, and Login_Signal
                        ' is read afterwards to decide the outcome.
                        Permission_Form.ShowDialog()
                        ' A successful login skips everything below, so the step keeps running.
                        ' Work_Time_Real keeps growing, so over-time handling is reached again on
                        ' later ticks, subject to the Work_Time_Status check.
                        If Not Permission_Form.Login_Signal Then
                            Abort_Signal = True
                            Current_User_Name = User_Name
                            Current_User_Role = User_Role
                            Current_User_Level = User_Level
                            ' Rewrites step statuses from the current step through the last,
                            ' exactly as action 3 does.
                            For Step_Index As Integer = Current_Step_ID To Current_Job_Step_Count
                                If Last_Next_Data_Reserve Then
                                    If Read_Step_Status(Current_Job_ID, Step_Index) <> 0 Then
                                        ' The same status rule applies: a non-zero stored status
                                        ' writes 1 and anything else writes 2.
                                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 1)
                                    Else
                                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                                    End If
                                Else
                                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                                End If
                            Next
                            ' Saves per Pset type as action 3 does. The branches differ only in
                            ' how the result-ID test is written for types 2 and 4.
                            Select Case Current_Pset_Type
                                Case 0
                                    Current_Step_ID = Current_Job_Step_Count
                                    If Current_Job_Status Then
                                        For Hotspot_Index As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                                            Dim Tool_Index As Integer = -1
                                            ' The Try swallows any lookup exception, for example
                                            ' when Tool_Name is Nothing, so the remaining hotspots
                                            ' are still processed with the index left at -1.
                                            Try
                                                For Tool_Name_Index As Integer = 0 To Tool_Name.Length - 1
                                                    If Tool_Name(Tool_Name_Index) = Current_Hotspot_Tool_Name_Array(Hotspot_Index) Then
                                                        Tool_Index = Tool_Name_Index
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try
                                            Select Case Tool_Index
                                                Case 0
                                                    Abort_Assembly_1()
                                                Case 1
                                                    Abort_Assembly_2()
                                                Case 2
                                                    Abort_Assembly_3()
                                                Case 3
                                                    Abort_Assembly_4()
                                                Case 4
                                                    Abort_Assembly_5()
                                                Case 5
                                                    Abort_Assembly_6()
                                                Case 6
                                                    Abort_Assembly_7()
                                                Case 7
                                                    Abort_Assembly_8()
                                            End Select
                                        Next
                                    End If
                                Case 1
                                    ' Stops Pset_Type02_Timer before saving, as in action 3.
                                    Pset_Type02_Timer.Enabled = False
                                    Dim Pset02_Data(7) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset02_Data(0) = Current_Pset_Result_ID
                                    Pset02_Data(1) = Format(DateTime.Now, "")
                                    Pset02_Data(2) = User_Name
                                    Pset02_Data(3) = Current_Job_Code
                                    Pset02_Data(4) = CStr(Current_Pset_Confirm_Type)
                                    Pset02_Data(5) = ""
                                    Pset02_Data(6) = ""
                                    Pset02_Data(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset02_Data_To_DataTable(Pset02_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    Select Case Current_Pset_Confirm_Type
                                        Case 0
                                            Current_Step_Data = rm.GetString("", CultureInfo)
                                        Case 1
                                            Current_Step_Data = rm.GetString("", CultureInfo)
                                        Case 2
                                            Current_Step_Data = rm.GetString("", CultureInfo)
                                        Case 3
                                            Current_Step_Data = rm.GetString("", CultureInfo)
                                    End Select
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If
                                Case 2
                                    ' Uses the same nine-slot layout as in action 3, and the
                                    ' operator's memo text again becomes the step data.
                                    Dim Pset03_Data(8) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset03_Data(0) = Current_Pset_Result_ID
                                    Pset03_Data(1) = Format(DateTime.Now, "")
                                    Pset03_Data(2) = User_Name
                                    Pset03_Data(3) = Current_Job_Code
                                    Pset03_Data(4) = CStr(Current_Pset_Data_In_Type)
                                    Pset03_Data(5) = Current_Pset_Data_Name
                                    Pset03_Data(6) = ""
                                    Pset03_Data(7) = ""
                                    Pset03_Data(8) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset03_Data_To_DataTable(Pset03_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If
                                Case 3
                                    Dim Pset04_Data(7) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset04_Data(0) = Current_Pset_Result_ID
                                    Pset04_Data(1) = Format(DateTime.Now, "")
                                    Pset04_Data(2) = User_Name
                                    Pset04_Data(3) = Current_Job_Code
                                    Pset04_Data(4) = CStr(Current_Pset_Output_Type)
                                    Pset04_Data(5) = ""
                                    Pset04_Data(6) = ""
                                    Pset04_Data(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset04_Data_To_DataTable(Pset04_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    Select Case Current_Pset_Output_Type
                                        Case 0
                                            Current_Step_Data = ""
                                        Case 1
                                            Current_Step_Data = rm.GetString("", CultureInfo)
                                        Case 2
                                            Current_Step_Data = ""
                                        Case 3
                                            Current_Step_Data = rm.GetString("", CultureInfo)
                                        Case 4
                                            Current_Step_Data = ""
                                    End Select
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If
                                Case 4
                                    Dim Pset05_Data(7) As String
                                    ' The OrElse form calls Trim only when the ID is not Nothing.
                                    If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset05_Data(0) = Current_Pset_Result_ID
                                    Pset05_Data(1) = Format(DateTime.Now, "")
                                    Pset05_Data(2) = User_Name
                                    Pset05_Data(3) = Current_Job_Code
                                    Pset05_Data(4) = CStr(Current_Pset_IO_Type)
                                    Pset05_Data(5) = ""
                                    Pset05_Data(6) = ""
                                    Pset05_Data(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset05_Data_To_DataTable(Pset05_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    Select Case Current_Pset_IO_Type
                                        Case 0
                                            Current_Step_Data = ""
                                        Case 1
                                            Current_Step_Data = ""
                                    End Select
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If
                                Case 5
                                    Dim Pset06_Data(7) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset06_Data(0) = Current_Pset_Result_ID
                                    Pset06_Data(1) = Format(DateTime.Now, "")
                                    Pset06_Data(2) = User_Name
                                    Pset06_Data(3) = Current_Job_Code
                                    Pset06_Data(4) = CStr(Current_Pset_Pick_Light_Type)
                                    Pset06_Data(5) = ""
                                    Pset06_Data(6) = ""
                                    Pset06_Data(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset06_Data_To_DataTable(Pset06_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    If Current_Pset_Pick_Light_Type = 0 Then
                                        Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString() & "" & Current_Pset_Pick_Light_Count.ToString() & ""
                                    End If
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If
                                Case 6
                                    Dim Pset07_Data(10) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset07_Data(0) = Current_Pset_Result_ID
                                    Pset07_Data(1) = Format(DateTime.Now, "")
                                    Pset07_Data(2) = User_Name
                                    Pset07_Data(3) = Current_Job_Code
                                    Pset07_Data(4) = Current_Pset_Device_Name
                                    Pset07_Data(5) = Current_Pset_Vision_Act_Type.ToString()
                                    Pset07_Data(6) = ""
                                    Pset07_Data(7) = ""
                                    Pset07_Data(8) = ""
                                    Pset07_Data(9) = ""
                                    Pset07_Data(10) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset07_Data_To_DataTable(Pset07_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    If Current_Pset_Vision_Act_Type = 0 Then
                                        Current_Step_Data = ""
                                    End If
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If
                            End Select
                            ' This label refresh and the log entry below happen only on the
                            ' failed-login path.
                            Current_Job_Info_Label.Text = "" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()
                            Try
                                ' Current_User_Name.Trim() throws on Nothing, but the surrounding
                                ' Try absorbs that along with any logger error.
                                logger.Info(Current_User_Name.Trim() & "" & Current_Job_ID.ToString() & "")
                            Catch ex As Exception
                            End Try
                        End If
                        ' The form is disposed whatever Login_Signal held, once its value has been
                        ' read.
                        Permission_Form.Dispose()
                    End If
            End Select
        Else
            ' Within the target, the status is reset on each tick and the work-time caption
            ' returns to SteelBlue with white text. The red look therefore lasts only while
            ' Work_Time_Real stays above Work_Time_Target.
            Work_Time_Status = ""
            Current_Torque_Display_GroupControl.AppearanceCaption.ForeColor = Color.White
            Current_Angle_Display_GroupControl.AppearanceCaption.ForeColor = Color.White
            Current_Step_Display_GroupControl.AppearanceCaption.ForeColor = Color.White
            Current_Work_Time_Display_GroupControl.AppearanceCaption.ForeColor = Color.White
            Current_Work_Time_Display_GroupControl.AppearanceCaption.BackColor = Color.SteelBlue
        End If
    End Sub
End Class
