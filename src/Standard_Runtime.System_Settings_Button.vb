' Handles the runtime form's system-settings button. After a Yes confirmation it stops every
' device group, closes out the running job's remaining steps and writes a result record for the
' current step type. It then opens the settings dialog modally. Administrators go straight
' through. Other roles need a login unless element 6 of User_Module_Enable_Array converts to 1.
' When the dialog closes, the form either restarts its devices and job through
' Create_Device_Status and New_Start, or closes itself and launches a new instance of its own
' executable.
Imports System.Globalization
Imports System.Reflection
Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic.ApplicationServices
Imports Sygole.HFReader

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "System Setting Button"
    ''' <summary>
    ''' Runs on the UI thread when the settings button is clicked. It shares form state with the
    ''' rest of the class, such as Current_Step_ID, Current_Step_Data, Abort_Signal and
    ''' Settings_Display_Signal. The same sequence appears in three places: stop devices, mark
    ''' steps, store a step record, update the caption, then show the dialog. It runs once for
    ''' administrators, once after a successful login, and once when login is skipped. A change to
    ''' one copy usually has to be made in all three.
    ''' </summary>
    Private Sub System_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles System_Settings_SimpleButton.Click
        ' The confirmation box takes its caption and text from the resource manager rm with the
        ' form's CultureInfo, so the wording follows the station language. The restart box further
        ' down uses the same caption key, so both boxes carry the same title.
        Dim Confirm_Args As New XtraMessageBoxArgs()
        Confirm_Args.Caption = rm.GetString("Message_Caption", CultureInfo)
        Confirm_Args.Text = rm.GetString("System_Settings_Confirm", CultureInfo)
        ' Only Yes and No are offered. Any result other than Yes, including closing the box, skips
        ' the whole If block and leaves devices, job state and timers exactly as they were.
        Confirm_Args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
        ' Icon.FromHandle wraps the handle of the shared system warning icon, so the box shows the
        ' standard warning symbol. The same construction is repeated for the restart box in each
        ' branch.
        Confirm_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
        ' XtraMessageBox.Show blocks until the user answers. All work below happens only after an
        ' explicit Yes, so an accidental click on the settings button cannot stop the line.
        If XtraMessageBox.Show(Confirm_Args) = DialogResult.Yes Then
            ' Only a User_Role equal to the string Administrator takes the direct path. Every
            ' other value, including Nothing or an empty string, falls to Case Else, where the
            ' module-enable flag decides whether a login is required.
            Select Case User_Role
                Case "Administrator"
                    ' The administrator path logs a fixed message without the user name. The other
                    ' two paths log the user name in front of their message.
                    logger.Info("System Setting Display")
                    ' Setting Enabled to False stops the screen-protect timer's Tick events while
                    ' the settings dialog is open. Nothing in this handler turns it back on
                    ' afterwards, so that is left to the code this handler calls or to other
                    ' handlers.
                    Screen_Protect_Timer.Enabled = False
                    ' The outer Try wraps the whole shutdown of all device groups. The inner Try
                    ' blocks mean one failing device skips neither the rest of its array nor the
                    ' later groups. Every exception here is discarded without logging, so a device
                    ' that fails to stop leaves no trace from this method.
                    Try
                        ' Tower_Light is a single object rather than an array. It is stopped
                        ' first, before any of the device arrays below.
                        If Tower_Light IsNot Nothing Then
                            Try
                                Tower_Light.Stop_Work()
                            Catch ex As Exception
                            End Try
                        End If
                        ' The ASD array pattern repeats for every array group. The array itself
                        ' may be Nothing, and so may any element. Each Stop_Work call sits in its
                        ' own Try. For example, with three ASD entries where the first throws and
                        ' the second is Nothing, the third is still stopped.
                        If ASD IsNot Nothing Then
                            Try
                                ' The loop runs from 0 to Length - 1, so an empty array gives no
                                ' iterations and no error.
                                For i As Integer = 0 To ASD.Length - 1
                                    If ASD(i) IsNot Nothing Then
                                        Try
                                            ASD(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        ' Socket trays are stopped next, with the same null checks and per-element
                        ' Try as the ASD group.
                        If Socket_Tray IsNot Nothing Then
                            Try
                                For i As Integer = 0 To Socket_Tray.Length - 1
                                    If Socket_Tray(i) IsNot Nothing Then
                                        Try
                                            Socket_Tray(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        ' The barcode scanner is a single object like the tower light, so it gets
                        ' one null check and one Try with no loop.
                        If Barcode_Scanner IsNot Nothing Then
                            Try
                                Barcode_Scanner.Stop_Work()
                            Catch ex As Exception
                            End Try
                        End If
                        ' Position modules are the only group where something besides Stop_Work
                        ' happens on this path.
                        If Position_Module IsNot Nothing Then
                            Try
                                For i As Integer = 0 To Position_Module.Length - 1
                                    If Position_Module(i) IsNot Nothing Then
                                        Try
                                            ' On the administrator path, each module's Cycle_Read
                                            ' is disabled before Stop_Work, so its cyclic read
                                            ' stops even if Stop_Work then throws. The login and
                                            ' no-login paths below call only Stop_Work for
                                            ' position modules.
                                            Position_Module(i).Cycle_Read.Enabled = False
                                            Position_Module(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        ' The cycle-output flag is cleared before the IO boxes are stopped and
                        ' outside the null check. It therefore ends up False even when IO_Box is
                        ' Nothing or every Stop_Work fails.
                        IO_Box_Cycle_Output_Signal = False
                        ' IO boxes are stopped with the same per-element pattern as the other
                        ' arrays.
                        If IO_Box IsNot Nothing Then
                            Try
                                For i As Integer = 0 To IO_Box.Length - 1
                                    If IO_Box(i) IsNot Nothing Then
                                        Try
                                            IO_Box(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        ' Tool objects are stopped next. Their indices are the same positions
                        ' later matched through Tool_Name when hotspot assemblies are aborted.
                        If Tool_Object IsNot Nothing Then
                            Try
                                For i As Integer = 0 To Tool_Object.Length - 1
                                    If Tool_Object(i) IsNot Nothing Then
                                        Try
                                            Tool_Object(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        ' Audio devices are stopped with the same per-element pattern.
                        If Audio IsNot Nothing Then
                            Try
                                For i As Integer = 0 To Audio.Length - 1
                                    If Audio(i) IsNot Nothing Then
                                        Try
                                            Audio(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        ' Vision devices are the last group stopped. After this, the outer Catch
                        ' swallows anything the inner blocks did not.
                        If Vision IsNot Nothing Then
                            Try
                                For i As Integer = 0 To Vision.Length - 1
                                    If Vision(i) IsNot Nothing Then
                                        Try
                                            Vision(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                    Catch ex As Exception
                    End Try

                    '----Save Last User Name----
                    Current_User_Name = User_Name
                    '----Save Last User Role----
                    Current_User_Role = User_Role
                    '----Save Last User Level----
                    Current_User_Level = User_Level

                    ' Abort_Signal is raised before the remaining steps are marked and stays True
                    ' while the settings dialog is open. Only the path where the dialog does not
                    ' ask for a restart sets it back to False.
                    Abort_Signal = True
                    ' This marks every step from the current one through the last, inclusive. For
                    ' example, with Current_Step_ID 3 and Current_Job_Step_Count 5, steps 3, 4 and
                    ' 5 are written. If Current_Step_ID is already past the count, the loop body
                    ' does not run at all.
                    For Step_Index As Integer = Current_Step_ID To Current_Job_Step_Count
                        ' With Last_Next_Data_Reserve set, a step's stored status decides the new
                        ' value. Without it, every remaining step gets status 2 unconditionally.
                        If Last_Next_Data_Reserve Then
                            ' Read_Step_Status reads each step's stored status by job ID and step
                            ' index. A nonzero result keeps the step as status 1, and zero gives
                            ' status 2. For example, stored statuses 0, 4 and 0 for steps 3 to 5
                            ' become 2, 1 and 2.
                            If Read_Step_Status(Current_Job_ID, Step_Index) <> 0 Then
                                ' Change_Current_Job_Status gets the in-memory
                                ' Current_Job_DataTable together with the job and step, so the
                                ' table the grid is built on is the one being changed.
                                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 1)
                            Else
                                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                            End If
                        Else
                            ' Without reserved data there is no status lookup at all. This branch
                            ' therefore makes no Read_Step_Status calls.
                            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                        End If
                    Next

                    ' The record written depends on the current step type. Types 0 to 6 are
                    ' handled. Any other value writes no record and does not move Current_Step_ID,
                    ' but the caption and dialog steps below still run.
                    Select Case Current_Pset_Type
                        Case 0
                            ' For type 0, the step pointer is moved to the last step before any
                            ' abort work. No result record is stored for this type.
                            Current_Step_ID = Current_Job_Step_Count
                            ' Hotspot assemblies are aborted only while Current_Job_Status is
                            ' True. Otherwise this type only moves the step pointer.
                            If Current_Job_Status Then
                                ' Each entry in Current_Hotspot_Tool_Name_Array is looked up
                                ' separately in Tool_Name. An empty hotspot array means no aborts.
                                For Hotspot_Index As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                                    ' Tool_Index is reset to -1 for every hotspot, so a match
                                    ' found for an earlier hotspot never carries over to a later
                                    ' one.
                                    Dim Tool_Index As Integer = -1
                                    Try
                                        ' If Tool_Name is Nothing, the exception is swallowed and
                                        ' Tool_Index stays -1.
                                        For Tool_Loop As Integer = 0 To Tool_Name.Length - 1
                                            ' The match is an exact string comparison with the =
                                            ' operator. For example, Tool_Name of A, B and C with
                                            ' hotspot tool B gives Tool_Index 1.
                                            If Tool_Name(Tool_Loop) = Current_Hotspot_Tool_Name_Array(Hotspot_Index) Then
                                                Tool_Index = Tool_Loop
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                    ' Tool_Index starts at -1 and keeps it when no tool name
                                    ' matches, so an unmatched hotspot aborts nothing.
                                    ' When a name appears more than once in Tool_Name, the last
                                    ' match wins. An index of 8 or more matches no case, and
                                    ' nothing is aborted for that hotspot.
                                    Select Case Tool_Index
                                        ' Each abort routine is numbered one higher than the tool
                                        ' index. Index 0 calls Abort_Assembly_1, and index 1 (tool
                                        ' B in the example above) calls Abort_Assembly_2.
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
                                            ' Index 7 is the highest index that reaches an abort
                                            ' routine, calling Abort_Assembly_8.
                                            Abort_Assembly_8()
                                    End Select
                                Next
                            End If
                        ' Type 1 first disables Pset_Type01_Timer, so its Tick handler stops
                        ' firing while the step is being closed out. Its record has eight fields,
                        ' indices 0 to 7.
                        Case 1
                            Pset_Type01_Timer.Enabled = False
                            ' Pset_Data(7) declares an upper bound of 7, which gives eight
                            ' elements. Each of the six record arrays in this Select is sized by
                            ' its upper bound in the same way.
                            Dim Pset_Data(7) As String
                            ' A missing result ID is read from the database. Trim of Nothing
                            ' returns an empty string in Visual Basic, so the first test already
                            ' covers a Nothing value.
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                ' The lookup uses Current_Step_ID before it is moved to the last
                                ' step a few lines down. The ID therefore belongs to the step that
                                ' was active when the button was pressed. Moving the assignment
                                ' above this call would change which step is looked up.
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            ' Fields 0 to 3 share one layout across all six record types: result
                            ' ID, finish time, operator name and job code. Only the later fields
                            ' differ by type.
                            Pset_Data(0) = Current_Pset_Result_ID
                            ' The timestamp uses a 24-hour clock with HH, so a finish at 2:05:09
                            ' in the afternoon is written as 14:05:09.
                            Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset_Data(2) = User_Name
                            Pset_Data(3) = Current_Job_Code
                            ' Field 4 holds the confirm type as text. For example, type 2 becomes
                            ' the string 2.
                            Pset_Data(4) = CStr(Current_Pset_Confirm_Type)
                            ' Fields 5 and 6 are fixed at a dash and 0 for this record. The same
                            ' two constants appear in the matching positions of types 3, 4 and 5.
                            Pset_Data(5) = "-"
                            Pset_Data(6) = "0"
                            Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                            ' Each step type has its own store routine, numbered one higher than
                            ' the type. Type 1 uses Store_Pset02, type 2 uses Store_Pset03, and so
                            ' on up to type 6 with Store_Pset07.
                            Store_Pset02_Data_To_DataTable(Pset_Data)
                            ' The step pointer moves to the last step only after the record is
                            ' built, so the caption later shows, for example, Step: 5 / 5.
                            Current_Step_ID = Current_Job_Step_Count
                            ' Confirm types 0 to 3 map to localized resource strings. Any other
                            ' value leaves Current_Step_Data holding whatever it had before.
                            Select Case Current_Pset_Confirm_Type
                                Case 0
                                    Current_Step_Data = rm.GetString("Confirm_Disabled", CultureInfo)
                                Case 1
                                    Current_Step_Data = rm.GetString("Delay_Confirm", CultureInfo)
                                Case 2
                                    Current_Step_Data = rm.GetString("Manual_Confirm", CultureInfo)
                                Case 3
                                    Current_Step_Data = rm.GetString("Timer_Confirm", CultureInfo)
                            End Select
                            ' BackgroundWorker.RunWorkerAsync throws InvalidOperationException
                            ' when the worker is already running, so the IsBusy check guards
                            ' against that. If it is busy, this finish request is not queued. The
                            ' string Finish reaches the DoWork handler as e.Argument.
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                            End If
                        ' Type 2's record has nine fields. The extra field 5 carries
                        ' Current_Pset_Data_Name, which shifts the dash, 0 and redo count to
                        ' fields 6, 7 and 8.
                        Case 2
                            Dim Pset_Data(8) As String
                            ' The same result-ID fallback as type 1 applies, again read before
                            ' Current_Step_ID moves.
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset_Data(0) = Current_Pset_Result_ID
                            Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset_Data(2) = User_Name
                            Pset_Data(3) = Current_Job_Code
                            ' Field 4 is the data-in type, converted with CStr like the type codes
                            ' of the other records.
                            Pset_Data(4) = CStr(Current_Pset_Data_In_Type)
                            Pset_Data(5) = Current_Pset_Data_Name
                            Pset_Data(6) = "-"
                            Pset_Data(7) = "0"
                            Pset_Data(8) = CStr(Current_Pset_Redo_Count)
                            Store_Pset03_Data_To_DataTable(Pset_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            ' For type 2, the step data is whatever text is in
                            ' Pset_Type03_Data_MemoEdit at the moment of the click, not a resource
                            ' string.
                            Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                            End If
                        ' Type 3 records the output type. Its step data mixes localized strings
                        ' for types 1 and 3 with fixed English text for types 0, 2 and 4.
                        Case 3
                            Dim Pset_Data(7) As String
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset_Data(0) = Current_Pset_Result_ID
                            Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset_Data(2) = User_Name
                            Pset_Data(3) = Current_Job_Code
                            Pset_Data(4) = CStr(Current_Pset_Output_Type)
                            Pset_Data(5) = "-"
                            Pset_Data(6) = "0"
                            Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                            Store_Pset04_Data_To_DataTable(Pset_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            ' Output types above 4 or below 0 leave Current_Step_Data unchanged,
                            ' as with the other type switches.
                            Select Case Current_Pset_Output_Type
                                Case 0
                                    Current_Step_Data = "None"
                                Case 1
                                    Current_Step_Data = rm.GetString("Output_Type_1", CultureInfo)
                                Case 2
                                    Current_Step_Data = "Output Type 2"
                                Case 3
                                    Current_Step_Data = rm.GetString("Output_Type_3", CultureInfo)
                                Case 4
                                    Current_Step_Data = "Output Type 4"
                            End Select
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                            End If
                        ' Type 4 records the IO type in field 4. Only IO types 0 and 1 set step
                        ' data, and both use fixed English text.
                        Case 4
                            Dim Pset_Data(7) As String
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset_Data(0) = Current_Pset_Result_ID
                            Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset_Data(2) = User_Name
                            Pset_Data(3) = Current_Job_Code
                            Pset_Data(4) = CStr(Current_Pset_IO_Type)
                            Pset_Data(5) = "-"
                            Pset_Data(6) = "0"
                            Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                            Store_Pset05_Data_To_DataTable(Pset_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            Select Case Current_Pset_IO_Type
                                Case 0
                                    Current_Step_Data = "IO Type 0"
                                Case 1
                                    Current_Step_Data = "IO Type 1"
                            End Select
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                            End If
                        ' Type 5 records the pick-light type. Only pick-light type 0 sets step
                        ' data.
                        Case 5
                            Dim Pset_Data(7) As String
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset_Data(0) = Current_Pset_Result_ID
                            Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset_Data(2) = User_Name
                            Pset_Data(3) = Current_Job_Code
                            Pset_Data(4) = CStr(Current_Pset_Pick_Light_Type)
                            Pset_Data(5) = "-"
                            Pset_Data(6) = "0"
                            Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                            Store_Pset06_Data_To_DataTable(Pset_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            Select Case Current_Pset_Pick_Light_Type
                                Case 0
                                    ' The step text combines the selected bit and count. For
                                    ' example, bit 3 and count 2 give Pick Light Bit: 3 Count: 2.
                                    Current_Step_Data = "Pick Light Bit: " & Current_Pset_Pick_Light_Bit_Select.ToString() & " Count: " & Current_Pset_Pick_Light_Count.ToString() & ""
                            End Select
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                            End If
                        ' Type 6 has the widest record, with eleven fields. Field 4 holds the
                        ' device name, field 5 the vision action type, and fields 6 and 7 are both
                        ' None. The dash, 0 and redo count then sit in fields 8 to 10.
                        Case 6
                            Dim Pset_Data(10) As String
                            If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset_Data(0) = Current_Pset_Result_ID
                            Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset_Data(2) = User_Name
                            Pset_Data(3) = Current_Job_Code
                            Pset_Data(4) = Current_Pset_Device_Name
                            ' Here ToString converts the action type rather than CStr, but the
                            ' field still receives its number as text.
                            Pset_Data(5) = Current_Pset_Vision_Act_Type.ToString()
                            Pset_Data(6) = "None"
                            Pset_Data(7) = "None"
                            Pset_Data(8) = "-"
                            Pset_Data(9) = "0"
                            Pset_Data(10) = CStr(Current_Pset_Redo_Count)
                            Store_Pset07_Data_To_DataTable(Pset_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            ' Only action type 0 sets the step data, to a single dash. Other
                            ' values keep the previous text.
                            Select Case Current_Pset_Vision_Act_Type
                                Case 0
                                    Current_Step_Data = "-"
                            End Select
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                            End If
                    End Select

                    ' The grid caption is rebuilt from the updated step pointer. For example, job
                    ' 12 named Frame at step 5 of 5 shows Job ID: 12 | Job Name: Frame | Step: 5 /
                    ' 5.
                    Job_GridView.ViewCaption = "Job ID: " & Current_Job_ID.ToString() & " | Job Name: " & Current_Job_Name & " | Step: " & Current_Step_ID.ToString() & " / " & Current_Job_Step_Count.ToString()
                    ' Settings_Display_Signal stays True for the whole time the modal dialog is
                    ' open. It returns to False only after the Using block ends, whichever way the
                    ' dialog closed.
                    Settings_Display_Signal = True
                    ' The Using block disposes the settings dialog at End Using. Its
                    ' Restart_App_Signal is therefore read before disposal.
                    Using System_Settings_Screen As New Main_Settings(User_Name, User_Role, 2)
                        ' ShowDialog blocks this handler until the settings window closes. During
                        ' that time devices stay stopped and Abort_Signal stays True.
                        System_Settings_Screen.ShowDialog()
                        ' When the dialog does not ask for a restart, the form rebuilds its device
                        ' status and starts over in place.
                        If Not System_Settings_Screen.Restart_App_Signal Then
                            ' Create_Device_Status is called before New_Start, so device status is
                            ' rebuilt before the job and devices are started again.
                            Create_Device_Status()
                            New_Start()
                            ' This clears the form's own Restart_App_Signal, a separate field from
                            ' the dialog property tested above.
                            Restart_App_Signal = False
                            ' Abort_Signal goes back to False only on this path, after New_Start
                            ' has already run.
                            Abort_Signal = False
                            ' The load flyout panel is popped up last, once the restart work has
                            ' been started.
                            Load_FlyoutPanel.ShowPopup()
                        Else
                            ' When the dialog asks for a restart, an OK-only box with a localized
                            ' text tells the user before the application restarts.
                            Dim Restart_Args As New XtraMessageBoxArgs()
                            Restart_Args.Caption = rm.GetString("Message_Caption", CultureInfo)
                            Restart_Args.Text = rm.GetString("Restart_Application", CultureInfo)
                            Restart_Args.Buttons = New DialogResult() {DialogResult.OK}
                            Restart_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                            ' The restart runs only if the box returns OK. Execution continues
                            ' after Me.Close returns, so the new process is launched and the
                            ' remaining lines of this handler still run on the closing form.
                            If XtraMessageBox.Show(Restart_Args) = DialogResult.OK Then
                                Me.Close()
                                ' Assembly.GetExecutingAssembly().Location is the path of the file
                                ' containing this code, and Process.Start launches it as a new
                                ' process.
                                Process.Start(Assembly.GetExecutingAssembly().Location)
                            End If
                        End If
                    End Using
                    ' The menu flyout is hidden on both outcomes, after the Using block has
                    ' disposed the dialog.
                    Menu_FlyoutPanel.HidePopup()
                    Settings_Display_Signal = False

                ' For any non-administrator role, element 6 of User_Module_Enable_Array decides
                ' the path. A value of 0 requires a login, 1 skips it, and any other number does
                ' nothing after the Yes answer.
                Case Else
                    ' Module_Enable starts at 0, so if the element cannot be read or converted,
                    ' the safer-seeming login path is taken by default. The exception is
                    ' swallowed.
                    Dim Module_Enable As Integer = 0
                    Try
                        ' CInt converts the stored element. For example, the string 1 gives 1 and
                        ' skips the login, while a non-numeric value throws and leaves 0.
                        Module_Enable = CInt(User_Module_Enable_Array(6))
                    Catch ex As Exception
                    End Try
                    Select Case Module_Enable
                        Case 0
                            ' The login dialog receives the station login device, the remote
                            ' database type and the station language, the last converted to Short
                            ' with CShort. The empty string and the values 6 and True are passed
                            ' as they stand.
                            Dim Login_Form As New Permission(Station_Login_Device, 6, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                            ' ShowDialog blocks until the login window closes. Its Login_Signal
                            ' then decides whether anything else happens.
                            Login_Form.ShowDialog()
                            ' Only a successful login continues. On failure, the handler only
                            ' disposes the login form, so devices, job state and timers stay
                            ' untouched.
                            If Login_Form.Login_Signal Then
                                ' This path logs the user name before the message, unlike the
                                ' administrator path.
                                logger.Info(User_Name & " Login System Settings")
                                ' The screen-protect timer is disabled here just as on the
                                ' administrator path.
                                Screen_Protect_Timer.Enabled = False
                                ' Device shutdown follows the same order and per-device Try
                                ' pattern as the administrator path.
                                Try
                                    If Tower_Light IsNot Nothing Then
                                        Try
                                            Tower_Light.Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    If ASD IsNot Nothing Then
                                        Try
                                            For i As Integer = 0 To ASD.Length - 1
                                                If ASD(i) IsNot Nothing Then
                                                    Try
                                                        ASD(i).Stop_Work()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    If Socket_Tray IsNot Nothing Then
                                        Try
                                            For i As Integer = 0 To Socket_Tray.Length - 1
                                                If Socket_Tray(i) IsNot Nothing Then
                                                    Try
                                                        Socket_Tray(i).Stop_Work()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    If Barcode_Scanner IsNot Nothing Then
                                        Try
                                            Barcode_Scanner.Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    ' On this path each position module gets only Stop_Work.
                                    ' Cycle_Read is not touched here.
                                    If Position_Module IsNot Nothing Then
                                        Try
                                            For i As Integer = 0 To Position_Module.Length - 1
                                                If Position_Module(i) IsNot Nothing Then
                                                    Try
                                                        Position_Module(i).Stop_Work()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    ' The cycle-output flag is again cleared before the IO boxes,
                                    ' whether or not IO_Box exists.
                                    IO_Box_Cycle_Output_Signal = False
                                    If IO_Box IsNot Nothing Then
                                        Try
                                            For i As Integer = 0 To IO_Box.Length - 1
                                                If IO_Box(i) IsNot Nothing Then
                                                    Try
                                                        IO_Box(i).Stop_Work()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    If Tool_Object IsNot Nothing Then
                                        Try
                                            For i As Integer = 0 To Tool_Object.Length - 1
                                                If Tool_Object(i) IsNot Nothing Then
                                                    Try
                                                        Tool_Object(i).Stop_Work()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    If Audio IsNot Nothing Then
                                        Try
                                            For i As Integer = 0 To Audio.Length - 1
                                                If Audio(i) IsNot Nothing Then
                                                    Try
                                                        Audio(i).Stop_Work()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    If Vision IsNot Nothing Then
                                        Try
                                            For i As Integer = 0 To Vision.Length - 1
                                                If Vision(i) IsNot Nothing Then
                                                    Try
                                                        Vision(i).Stop_Work()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Catch ex As Exception
                                End Try

                                '----Save Last User Name----
                                Current_User_Name = User_Name
                                '----Save Last User Role----
                                Current_User_Role = User_Role
                                '----Save Last User Level----
                                Current_User_Level = User_Level

                                ' From here to the caption, the steps match the administrator
                                ' path. Abort_Signal is raised, the remaining steps are marked,
                                ' and a record is stored for the current step type.
                                Abort_Signal = True
                                ' The same inclusive range is marked. For example, Current_Step_ID
                                ' 4 with 4 steps marks only step 4.
                                For Step_Index As Integer = Current_Step_ID To Current_Job_Step_Count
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

                                ' The step-type dispatch is the same as on the administrator path,
                                ' including the store routine numbered one higher than the type.
                                Select Case Current_Pset_Type
                                    Case 0
                                        Current_Step_ID = Current_Job_Step_Count
                                        If Current_Job_Status Then
                                            ' Each hotspot tool name is matched against Tool_Name
                                            ' and aborted through its numbered routine. The
                                            ' existing note below covers unmatched and
                                            ' out-of-range indices.
                                            For Hotspot_Index As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                                                ' Tool_Index is reset to -1 per hotspot so earlier
                                                ' matches cannot leak into later ones.
                                                Dim Tool_Index As Integer = -1
                                                Try
                                                    For Tool_Loop As Integer = 0 To Tool_Name.Length - 1
                                                        If Tool_Name(Tool_Loop) = Current_Hotspot_Tool_Name_Array(Hotspot_Index) Then
                                                            Tool_Index = Tool_Loop
                                                        End If
                                                    Next
                                                Catch ex As Exception
                                                End Try
                                                ' An unmatched or failed lookup leaves Tool_Index at
                                                ' -1, which calls nothing. Indices above 7
                                                ' call nothing either.
                                                Select Case Tool_Index
                                                    ' As on the administrator path, tool index n calls
                                                    ' Abort_Assembly_n+1. For example, index 2 calls
                                                    ' Abort_Assembly_3.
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
                                        ' The type 1 timer is stopped before its record is built,
                                        ' as on the administrator path.
                                        Pset_Type01_Timer.Enabled = False
                                        Dim Pset_Data(7) As String
                                        If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                            ' The result ID is read using the step that was
                                            ' active, before Current_Step_ID moves at the end of
                                            ' this case.
                                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                        End If
                                        Pset_Data(0) = Current_Pset_Result_ID
                                        Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                        Pset_Data(2) = User_Name
                                        Pset_Data(3) = Current_Job_Code
                                        Pset_Data(4) = CStr(Current_Pset_Confirm_Type)
                                        Pset_Data(5) = "-"
                                        Pset_Data(6) = "0"
                                        Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                                        ' This stores an eight-field record with the confirm type
                                        ' in field 4.
                                        Store_Pset02_Data_To_DataTable(Pset_Data)
                                        Current_Step_ID = Current_Job_Step_Count
                                        Select Case Current_Pset_Confirm_Type
                                            Case 0
                                                Current_Step_Data = rm.GetString("Confirm_Disabled", CultureInfo)
                                            Case 1
                                                Current_Step_Data = rm.GetString("Delay_Confirm", CultureInfo)
                                            Case 2
                                                Current_Step_Data = rm.GetString("Manual_Confirm", CultureInfo)
                                            Case 3
                                                Current_Step_Data = rm.GetString("Timer_Confirm", CultureInfo)
                                        End Select
                                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                            ' The same IsBusy guard prevents an
                                            ' InvalidOperationException from a second
                                            ' RunWorkerAsync call while the finish worker is still
                                            ' running.
                                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                        End If
                                    Case 2
                                        Dim Pset_Data(8) As String
                                        If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                        End If
                                        Pset_Data(0) = Current_Pset_Result_ID
                                        Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                        Pset_Data(2) = User_Name
                                        Pset_Data(3) = Current_Job_Code
                                        Pset_Data(4) = CStr(Current_Pset_Data_In_Type)
                                        Pset_Data(5) = Current_Pset_Data_Name
                                        Pset_Data(6) = "-"
                                        Pset_Data(7) = "0"
                                        Pset_Data(8) = CStr(Current_Pset_Redo_Count)
                                        ' This stores the nine-field type 2 record with the data
                                        ' name in field 5. The step data then comes from the memo
                                        ' edit's current text.
                                        Store_Pset03_Data_To_DataTable(Pset_Data)
                                        Current_Step_ID = Current_Job_Step_Count
                                        Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                        End If
                                    Case 3
                                        Dim Pset_Data(7) As String
                                        If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                        End If
                                        Pset_Data(0) = Current_Pset_Result_ID
                                        Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                        Pset_Data(2) = User_Name
                                        Pset_Data(3) = Current_Job_Code
                                        Pset_Data(4) = CStr(Current_Pset_Output_Type)
                                        Pset_Data(5) = "-"
                                        Pset_Data(6) = "0"
                                        Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                                        ' This stores the type 3 output record. The step data
                                        ' follows the same output-type mapping as the
                                        ' administrator path.
                                        Store_Pset04_Data_To_DataTable(Pset_Data)
                                        Current_Step_ID = Current_Job_Step_Count
                                        Select Case Current_Pset_Output_Type
                                            Case 0
                                                Current_Step_Data = "None"
                                            Case 1
                                                Current_Step_Data = rm.GetString("Output_Type_1", CultureInfo)
                                            Case 2
                                                Current_Step_Data = "Output Type 2"
                                            Case 3
                                                Current_Step_Data = rm.GetString("Output_Type_3", CultureInfo)
                                            Case 4
                                                Current_Step_Data = "Output Type 4"
                                        End Select
                                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                        End If
                                    Case 4
                                        Dim Pset_Data(7) As String
                                        If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                        End If
                                        Pset_Data(0) = Current_Pset_Result_ID
                                        Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                        Pset_Data(2) = User_Name
                                        Pset_Data(3) = Current_Job_Code
                                        Pset_Data(4) = CStr(Current_Pset_IO_Type)
                                        Pset_Data(5) = "-"
                                        Pset_Data(6) = "0"
                                        Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                                        ' This stores the type 4 IO record, where only IO types 0
                                        ' and 1 set step data.
                                        Store_Pset05_Data_To_DataTable(Pset_Data)
                                        Current_Step_ID = Current_Job_Step_Count
                                        Select Case Current_Pset_IO_Type
                                            Case 0
                                                Current_Step_Data = "IO Type 0"
                                            Case 1
                                                Current_Step_Data = "IO Type 1"
                                        End Select
                                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                        End If
                                    Case 5
                                        Dim Pset_Data(7) As String
                                        If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                        End If
                                        Pset_Data(0) = Current_Pset_Result_ID
                                        Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                        Pset_Data(2) = User_Name
                                        Pset_Data(3) = Current_Job_Code
                                        Pset_Data(4) = CStr(Current_Pset_Pick_Light_Type)
                                        Pset_Data(5) = "-"
                                        Pset_Data(6) = "0"
                                        Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                                        ' This stores the type 5 pick-light record, where only
                                        ' pick-light type 0 builds the bit and count text.
                                        Store_Pset06_Data_To_DataTable(Pset_Data)
                                        Current_Step_ID = Current_Job_Step_Count
                                        Select Case Current_Pset_Pick_Light_Type
                                            Case 0
                                                Current_Step_Data = "Pick Light Bit: " & Current_Pset_Pick_Light_Bit_Select.ToString() & " Count: " & Current_Pset_Pick_Light_Count.ToString() & ""
                                        End Select
                                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                        End If
                                    Case 6
                                        Dim Pset_Data(10) As String
                                        If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                        End If
                                        Pset_Data(0) = Current_Pset_Result_ID
                                        Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                        Pset_Data(2) = User_Name
                                        Pset_Data(3) = Current_Job_Code
                                        Pset_Data(4) = Current_Pset_Device_Name
                                        Pset_Data(5) = Current_Pset_Vision_Act_Type.ToString()
                                        Pset_Data(6) = "None"
                                        Pset_Data(7) = "None"
                                        Pset_Data(8) = "-"
                                        Pset_Data(9) = "0"
                                        Pset_Data(10) = CStr(Current_Pset_Redo_Count)
                                        ' This stores the eleven-field type 6 vision record, with
                                        ' None in fields 6 and 7.
                                        Store_Pset07_Data_To_DataTable(Pset_Data)
                                        Current_Step_ID = Current_Job_Step_Count
                                        Select Case Current_Pset_Vision_Act_Type
                                            Case 0
                                                Current_Step_Data = "-"
                                        End Select
                                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                        End If
                                End Select

                                ' The caption shows the moved step pointer, for example Step: 8 /
                                ' 8 after an eight-step job is closed out.
                                Job_GridView.ViewCaption = "Job ID: " & Current_Job_ID.ToString() & " | Job Name: " & Current_Job_Name & " | Step: " & Current_Step_ID.ToString() & " / " & Current_Job_Step_Count.ToString()
                                ' Settings_Display_Signal is True only while the dialog is open,
                                ' the same as on the administrator path.
                                Settings_Display_Signal = True
                                Using System_Settings_Screen As New Main_Settings(User_Name, User_Role, 2)
                                    System_Settings_Screen.ShowDialog()
                                    ' If the dialog does not ask for a restart, devices and the
                                    ' job are restarted in place and Abort_Signal is cleared.
                                    If Not System_Settings_Screen.Restart_App_Signal Then
                                        Create_Device_Status()
                                        New_Start()
                                        Restart_App_Signal = False
                                        Abort_Signal = False
                                        Load_FlyoutPanel.ShowPopup()
                                    Else
                                        Dim Restart_Args As New XtraMessageBoxArgs()
                                        Restart_Args.Caption = rm.GetString("Message_Caption", CultureInfo)
                                        Restart_Args.Text = rm.GetString("Restart_Application", CultureInfo)
                                        Restart_Args.Buttons = New DialogResult() {DialogResult.OK}
                                        Restart_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                                        ' Only an OK result closes the form and starts a new
                                        ' instance of the executable.
                                        If XtraMessageBox.Show(Restart_Args) = DialogResult.OK Then
                                            Me.Close()
                                            Process.Start(Assembly.GetExecutingAssembly().Location)
                                        End If
                                    End If
                                End Using
                                ' The menu flyout is hidden and the settings flag cleared after
                                ' either outcome of the dialog.
                                Menu_FlyoutPanel.HidePopup()
                                Settings_Display_Signal = False
                            End If
                            ' Dispose runs after the If block, whether or not the login succeeded.
                            Login_Form.Dispose()

                        ' A module-enable value of 1 skips the login dialog entirely. The current
                        ' user goes straight to the shutdown sequence, and the log entry carries
                        ' that user's name.
                        Case 1
                            logger.Info(User_Name & " Login System Settings")
                            ' The screen-protect timer is disabled here too and is not re-enabled
                            ' by this handler.
                            Screen_Protect_Timer.Enabled = False
                            ' Device shutdown uses the same order and the same swallowed
                            ' exceptions as the other two paths.
                            Try
                                If Tower_Light IsNot Nothing Then
                                    Try
                                        Tower_Light.Stop_Work()
                                    Catch ex As Exception
                                    End Try
                                End If
                                If ASD IsNot Nothing Then
                                    Try
                                        For i As Integer = 0 To ASD.Length - 1
                                            If ASD(i) IsNot Nothing Then
                                                Try
                                                    ASD(i).Stop_Work()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                                If Socket_Tray IsNot Nothing Then
                                    Try
                                        For i As Integer = 0 To Socket_Tray.Length - 1
                                            If Socket_Tray(i) IsNot Nothing Then
                                                Try
                                                    Socket_Tray(i).Stop_Work()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                                If Barcode_Scanner IsNot Nothing Then
                                    Try
                                        Barcode_Scanner.Stop_Work()
                                    Catch ex As Exception
                                    End Try
                                End If
                                ' As on the login path, position modules get only Stop_Work, and
                                ' Cycle_Read is left as it is.
                                If Position_Module IsNot Nothing Then
                                    Try
                                        For i As Integer = 0 To Position_Module.Length - 1
                                            If Position_Module(i) IsNot Nothing Then
                                                Try
                                                    Position_Module(i).Stop_Work()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                                ' The cycle-output flag is cleared ahead of the IO boxes
                                ' regardless of whether any exist.
                                IO_Box_Cycle_Output_Signal = False
                                If IO_Box IsNot Nothing Then
                                    Try
                                        For i As Integer = 0 To IO_Box.Length - 1
                                            If IO_Box(i) IsNot Nothing Then
                                                Try
                                                    IO_Box(i).Stop_Work()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                                If Tool_Object IsNot Nothing Then
                                    Try
                                        For i As Integer = 0 To Tool_Object.Length - 1
                                            If Tool_Object(i) IsNot Nothing Then
                                                Try
                                                    Tool_Object(i).Stop_Work()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                                If Audio IsNot Nothing Then
                                    Try
                                        For i As Integer = 0 To Audio.Length - 1
                                            If Audio(i) IsNot Nothing Then
                                                Try
                                                    Audio(i).Stop_Work()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                                If Vision IsNot Nothing Then
                                    Try
                                        For i As Integer = 0 To Vision.Length - 1
                                            If Vision(i) IsNot Nothing Then
                                                Try
                                                    Vision(i).Stop_Work()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                            Catch ex As Exception
                            End Try

                            '----Save Last User Name----
                            Current_User_Name = User_Name
                            '----Save Last User Role----
                            Current_User_Role = User_Role
                            '----Save Last User Level----
                            Current_User_Level = User_Level

                            ' Abort_Signal is raised before step marking and stays raised through
                            ' the dialog, as in the other paths.
                            Abort_Signal = True
                            ' The remaining steps are marked with status 1 or 2 by the same rule
                            ' as before. Reserved data with a nonzero stored status gives 1, and
                            ' everything else gives 2.
                            For Step_Index As Integer = Current_Step_ID To Current_Job_Step_Count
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

                            ' The same step-type dispatch runs, so a record is written for types 1
                            ' to 6, hotspot aborts can run for type 0, and other types write
                            ' nothing.
                            Select Case Current_Pset_Type
                                Case 0
                                    Current_Step_ID = Current_Job_Step_Count
                                    If Current_Job_Status Then
                                        For Hotspot_Index As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                                            ' With Tool_Name A and B and hotspot tools B and Z,
                                            ' the first hotspot gives index 1 and calls
                                            ' Abort_Assembly_2. The second stays at -1 and calls
                                            ' nothing.
                                            Dim Tool_Index As Integer = -1
                                            Try
                                                For Tool_Loop As Integer = 0 To Tool_Name.Length - 1
                                                    If Tool_Name(Tool_Loop) = Current_Hotspot_Tool_Name_Array(Hotspot_Index) Then
                                                        Tool_Index = Tool_Loop
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try
                                            ' This dispatch covers only tool indices 0 to 7. A
                                            ' hotspot whose tool sits at index 8 or later is
                                            ' skipped, and one whose name is not found stays at
                                            ' index -1 and is skipped too.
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
                                    ' The type 1 timer is disabled before the eight-field confirm
                                    ' record is written.
                                    Pset_Type01_Timer.Enabled = False
                                    Dim Pset_Data(7) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        ' The ID lookup happens before the step pointer moves, so
                                        ' it targets the step in progress.
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset_Data(0) = Current_Pset_Result_ID
                                    Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                    Pset_Data(2) = User_Name
                                    Pset_Data(3) = Current_Job_Code
                                    Pset_Data(4) = CStr(Current_Pset_Confirm_Type)
                                    Pset_Data(5) = "-"
                                    Pset_Data(6) = "0"
                                    Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                                    ' Store_Pset02 receives the type 1 record with the confirm
                                    ' type in field 4 and the redo count in field 7.
                                    Store_Pset02_Data_To_DataTable(Pset_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    Select Case Current_Pset_Confirm_Type
                                        Case 0
                                            Current_Step_Data = rm.GetString("Confirm_Disabled", CultureInfo)
                                        Case 1
                                            Current_Step_Data = rm.GetString("Delay_Confirm", CultureInfo)
                                        Case 2
                                            Current_Step_Data = rm.GetString("Manual_Confirm", CultureInfo)
                                        Case 3
                                            Current_Step_Data = rm.GetString("Timer_Confirm", CultureInfo)
                                    End Select
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                    End If
                                Case 2
                                    Dim Pset_Data(8) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset_Data(0) = Current_Pset_Result_ID
                                    Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                    Pset_Data(2) = User_Name
                                    Pset_Data(3) = Current_Job_Code
                                    Pset_Data(4) = CStr(Current_Pset_Data_In_Type)
                                    Pset_Data(5) = Current_Pset_Data_Name
                                    Pset_Data(6) = "-"
                                    Pset_Data(7) = "0"
                                    Pset_Data(8) = CStr(Current_Pset_Redo_Count)
                                    ' The nine-field type 2 record goes to Store_Pset03. The memo
                                    ' edit text becomes the step data.
                                    Store_Pset03_Data_To_DataTable(Pset_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                    End If
                                Case 3
                                    Dim Pset_Data(7) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset_Data(0) = Current_Pset_Result_ID
                                    Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                    Pset_Data(2) = User_Name
                                    Pset_Data(3) = Current_Job_Code
                                    Pset_Data(4) = CStr(Current_Pset_Output_Type)
                                    Pset_Data(5) = "-"
                                    Pset_Data(6) = "0"
                                    Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                                    ' The type 3 output record goes to Store_Pset04. Output types
                                    ' 0, 2 and 4 use fixed English step text.
                                    Store_Pset04_Data_To_DataTable(Pset_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    Select Case Current_Pset_Output_Type
                                        Case 0
                                            Current_Step_Data = "None"
                                        Case 1
                                            Current_Step_Data = rm.GetString("Output_Type_1", CultureInfo)
                                        Case 2
                                            Current_Step_Data = "Output Type 2"
                                        Case 3
                                            Current_Step_Data = rm.GetString("Output_Type_3", CultureInfo)
                                        Case 4
                                            Current_Step_Data = "Output Type 4"
                                    End Select
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                    End If
                                Case 4
                                    Dim Pset_Data(7) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset_Data(0) = Current_Pset_Result_ID
                                    Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                    Pset_Data(2) = User_Name
                                    Pset_Data(3) = Current_Job_Code
                                    Pset_Data(4) = CStr(Current_Pset_IO_Type)
                                    Pset_Data(5) = "-"
                                    Pset_Data(6) = "0"
                                    Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                                    ' The type 4 IO record goes to Store_Pset05 with the IO type
                                    ' in field 4.
                                    Store_Pset05_Data_To_DataTable(Pset_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    Select Case Current_Pset_IO_Type
                                        Case 0
                                            Current_Step_Data = "IO Type 0"
                                        Case 1
                                            Current_Step_Data = "IO Type 1"
                                    End Select
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                    End If
                                Case 5
                                    Dim Pset_Data(7) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset_Data(0) = Current_Pset_Result_ID
                                    Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                    Pset_Data(2) = User_Name
                                    Pset_Data(3) = Current_Job_Code
                                    Pset_Data(4) = CStr(Current_Pset_Pick_Light_Type)
                                    Pset_Data(5) = "-"
                                    Pset_Data(6) = "0"
                                    Pset_Data(7) = CStr(Current_Pset_Redo_Count)
                                    ' The type 5 pick-light record goes to Store_Pset06.
                                    Store_Pset06_Data_To_DataTable(Pset_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    Select Case Current_Pset_Pick_Light_Type
                                        Case 0
                                            Current_Step_Data = "Pick Light Bit: " & Current_Pset_Pick_Light_Bit_Select.ToString() & " Count: " & Current_Pset_Pick_Light_Count.ToString() & ""
                                    End Select
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                    End If
                                Case 6
                                    Dim Pset_Data(10) As String
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Pset_Data(0) = Current_Pset_Result_ID
                                    Pset_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                    Pset_Data(2) = User_Name
                                    Pset_Data(3) = Current_Job_Code
                                    Pset_Data(4) = Current_Pset_Device_Name
                                    Pset_Data(5) = Current_Pset_Vision_Act_Type.ToString()
                                    Pset_Data(6) = "None"
                                    Pset_Data(7) = "None"
                                    Pset_Data(8) = "-"
                                    Pset_Data(9) = "0"
                                    Pset_Data(10) = CStr(Current_Pset_Redo_Count)
                                    ' The eleven-field type 6 vision record goes to Store_Pset07
                                    ' with the device name in field 4.
                                    Store_Pset07_Data_To_DataTable(Pset_Data)
                                    Current_Step_ID = Current_Job_Step_Count
                                    Select Case Current_Pset_Vision_Act_Type
                                        Case 0
                                            Current_Step_Data = "-"
                                    End Select
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        ' The finish worker is started only if idle. A request
                                        ' made while it is busy is dropped rather than queued.
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                                    End If
                            End Select

                            ' The caption is updated from the moved step pointer before the dialog
                            ' opens, so the grid already shows the job at its last step.
                            Job_GridView.ViewCaption = "Job ID: " & Current_Job_ID.ToString() & " | Job Name: " & Current_Job_Name & " | Step: " & Current_Step_ID.ToString() & " / " & Current_Job_Step_Count.ToString()
                            Settings_Display_Signal = True
                            ' The settings dialog is created, shown and disposed exactly as in the
                            ' other two paths.
                            Using System_Settings_Screen As New Main_Settings(User_Name, User_Role, 2)
                                System_Settings_Screen.ShowDialog()
                                ' Without a restart request, Create_Device_Status and New_Start
                                ' run in that order, then both signals are cleared and the load
                                ' flyout is shown.
                                If Not System_Settings_Screen.Restart_App_Signal Then
                                    Create_Device_Status()
                                    New_Start()
                                    Restart_App_Signal = False
                                    Abort_Signal = False
                                    Load_FlyoutPanel.ShowPopup()
                                Else
                                    Dim Restart_Args As New XtraMessageBoxArgs()
                                    Restart_Args.Caption = rm.GetString("Message_Caption", CultureInfo)
                                    Restart_Args.Text = rm.GetString("Restart_Application", CultureInfo)
                                    Restart_Args.Buttons = New DialogResult() {DialogResult.OK}
                                    Restart_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                                    ' On a restart request, OK closes this form and launches a new
                                    ' process from the executing assembly's file path.
                                    If XtraMessageBox.Show(Restart_Args) = DialogResult.OK Then
                                        Me.Close()
                                        Process.Start(Assembly.GetExecutingAssembly().Location)
                                    End If
                                End If
                            End Using
                            ' The menu flyout is hidden once the dialog is gone, whichever way it
                            ' closed.
                            Menu_FlyoutPanel.HidePopup()
                            ' The settings flag is cleared last, ending the window in which other
                            ' code can see that settings are on screen.
                            Settings_Display_Signal = False
                    End Select
            End Select
        End If
    End Sub
#End Region

End Class
