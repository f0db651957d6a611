' Polls the current job on each timer tick and checks that the workpiece is still in position
' while the job runs. Nothing happens unless the job is active and the lose action is above zero.
' When the in-position signal drops, the lose action decides what follows: a warning panel, an
' abort, or both. An abort marks the remaining steps as redo or skipped, stops any tools tied to
' the hotspots, and stores a result row for the active pset type. It then moves the step pointer
' to the last step, starts the shared finish worker if it is idle, and writes a log line.
Imports System.Globalization
Imports System.Timers
Imports HslCommunication
Imports DevExpress.XtraRichEdit
Imports System.Text
Imports DevExpress.Utils
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs on every Elapsed tick of Job_Cycle_Scanner, so the whole check repeats at the timer
    ''' interval. The method returns no value and works only through the form's shared job, step,
    ''' pset and user fields. Because an abort moves Current_Step_ID to the last step, a later tick
    ''' sees the job already at its end.
    ''' </summary>
    Private Sub Job_Cycle_Scanner_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Job_Cycle_Scanner.Elapsed

        ' Only a running job is watched. With the flag False the tick does nothing, so the panel
        ' is neither shown nor hidden.
        If Current_Job_Status = True Then

            ' A lose action of zero or less turns off in-position monitoring, and Job_In_Position
            ' is then left as it was.
            If Current_Job_Inpos_Lose_Action > 0 Then

                ' Job_Inpos_Detect gets the signal device, whether the selection is in use, and
                ' the selection value. A True result means the part is in place, so the warning
                ' panel is hidden on every tick where the signal is present.
                If Job_Inpos_Detect(Current_Job_Signal_Device, Current_Job_Inpos_Selection_In_Used, Current_Job_Inpos_Selection_Value) = True Then
                    Job_In_Position = True
                    Job_Inpos_PanelControl.Hide()
                Else
                    ' The signal is missing here, so the flag is cleared before the lose action
                    ' picks the response.
                    Job_In_Position = False

                    ' The lose action chooses the response: 1 aborts the job without showing the
                    ' panel, and 2 shows the panel and then runs the same abort. Any other value
                    ' leaves only the cleared flag.
                    Select Case Current_Job_Inpos_Lose_Action

                        Case 0
                            Job_Inpos_LabelControl.Text = Current_Job_Inpos_Selection_Display_Message
                            Job_Inpos_LabelControl.Appearance.BackColor = Job_Inpos_Color
                            ' The panel is one fifth of the form's height and spans its full
                            ' width. CInt rounds the division, so a 603-pixel form gives 120.6,
                            ' which becomes a 121-pixel panel.
                            Job_Inpos_PanelControl.Height = CInt(Me.Height / 5)
                            Job_Inpos_PanelControl.Width = Me.Width
                            Job_Inpos_PanelControl.Show()

                        ' Silent abort: the job is ended with no warning panel, and the steps
                        ' below match the Case 2 branch exactly.
                        Case 1
                            ' Abort_Signal is raised before any step or tool is touched, so code
                            ' that reads it sees the abort while the cleanup below runs.
                            Abort_Signal = True
                            ' The session's user name, role and level are copied into the
                            ' current-user fields, so the abort is recorded under the logged-in
                            ' user.
                            Current_User_Name = User_Name
                            Current_User_Role = User_Role
                            Current_User_Level = User_Level

                            ' Marks every step from the current one through the last step,
                            ' inclusive. For example, at step 3 of a 5-step job, steps 3, 4 and 5
                            ' are updated. If Current_Step_ID is already past the step count, the
                            ' loop does not run.
                            For Redo_Step_Loop As Integer = Current_Step_ID To Current_Job_Step_Count
                                ' With data reserve on, each step's stored status decides the new
                                ' status: a nonzero status becomes 1 and a zero status becomes 2.
                                ' With data reserve off, every remaining step gets 2.
                                If Last_Next_Data_Reserve = True Then
                                    ' Read_Step_Status is called once per step inside the loop, so
                                    ' each step's own stored status is checked on its own.
                                    If Read_Step_Status(Current_Job_ID, Redo_Step_Loop) <> 0 Then
                                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Redo_Step_Loop, 1)
                                    Else
                                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Redo_Step_Loop, 2)
                                    End If
                                Else
                                    ' With data reserve off, every remaining step gets status 2,
                                    ' whatever is stored for it.
                                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Redo_Step_Loop, 2)
                                End If
                            Next

                            ' The active pset type picks the cleanup. Types 1 to 6 each store a
                            ' result row with their own Store_PsetNN routine and then start the
                            ' finish worker. Type 0 only stops tools. Any other type skips cleanup
                            ' but still logs.
                            Select Case Current_Pset_Type

                                ' Type 0 stores no pset row and does not start the finish worker;
                                ' it only moves the step pointer and stops the matching tools.
                                Case 0
                                    ' Moves the step pointer to the last step, so the job counts
                                    ' as finished at its end and the log line below reports the
                                    ' final step number.
                                    Current_Step_ID = Current_Job_Step_Count

                                    ' Checks the job flag again before stopping the tools.
                                    If Current_Job_Status = True Then
                                        ' Each hotspot tool name is looked up separately, so one
                                        ' abort can stop several tools.
                                        For Check_Inpos_Step_Loop1 As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                                            ' Tool_Index is reset to -1 for each hotspot name, so
                                            ' one name's match does not carry over to the next.
                                            Dim Tool_Index As Integer = -1

                                            Try
                                                ' A linear scan over Tool_Name with no early exit.
                                                ' If a name appears twice, the later index wins. A
                                                ' name with no match leaves Tool_Index at -1.
                                                For Check_Inpos_Step_Loop2 As Integer = 0 To Tool_Name.Length - 1
                                                    ' The names are compared as strings, so case and
                                                    ' spacing must match exactly.
                                                    If Tool_Name(Check_Inpos_Step_Loop2) = Current_Hotspot_Tool_Name_Array(Check_Inpos_Step_Loop1) Then
                                                        Tool_Index = Check_Inpos_Step_Loop2
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try

                                            ' Only indexes 0 to 7 map to an abort routine, one per
                                            ' tool position. An index of -1 or above 7 stops
                                            ' nothing for that hotspot. An exception during the
                                            ' scan is swallowed, and Tool_Index keeps whatever
                                            ' value the scan had set.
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

                                ' Type 1: the result row holds the confirm type, and the step data
                                ' is a resource string chosen by that confirm type.
                                Case 1
                                    ' Pset_Type02_Timer is stopped before the result is stored, so
                                    ' it cannot fire again for a step that is being aborted.
                                    Pset_Type02_Timer.Enabled = False

                                    ' Eight slots, 0 to 7. Slots 0 to 3 hold the result ID, the
                                    ' time text, the user and the job code, slot 4 the confirm
                                    ' type, and slot 7 the redo count.
                                    Dim Job_Pset_Array(7) As String

                                    ' When no result ID is held, one is read from the database.
                                    ' This must happen before Current_Step_ID is moved to the last
                                    ' step, because the lookup uses the step that was active when
                                    ' the part was lost.
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    ' The same four leading fields, in the same order, start every
                                    ' pset row built in this method. Only the type field and the
                                    ' row length differ.
                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    Job_Pset_Array(4) = CStr(Current_Pset_Confirm_Type)
                                    Job_Pset_Array(5) = ""
                                    Job_Pset_Array(6) = ""
                                    ' The redo count always goes in the last slot of the row:
                                    ' index 7 for 8-slot rows, 8 for type 2, and 10 for type 6.
                                    Job_Pset_Array(7) = CStr(Current_Pset_Redo_Count)
                                    ' The row is stored while the form fields still hold this
                                    ' step's values; after that the step pointer moves on.
                                    Store_Pset02_Data_To_DataTable(Job_Pset_Array)

                                    ' Moved only after the result ID lookup above, which needed
                                    ' the aborted step's number.
                                    Current_Step_ID = Current_Job_Step_Count

                                    ' A confirm type outside 0 to 3 leaves Current_Step_Data
                                    ' unchanged from before.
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

                                    ' The finish worker is shared by every pset branch. It is
                                    ' started only if idle, since calling RunWorkerAsync on a busy
                                    ' BackgroundWorker throws. If it is still busy, this tick's
                                    ' request is dropped and not queued.
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If

                                ' Type 2: the row has one extra field, so it needs nine slots. The
                                ' step data is copied from the type-3 memo editor instead of a
                                ' resource string.
                                Case 2
                                    ' Nine slots, 0 to 8. Slot 4 holds the data-in type, slot 5
                                    ' the data name, and slot 8 the redo count.
                                    Dim Job_Pset_Array(8) As String

                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    Job_Pset_Array(4) = CStr(Current_Pset_Data_In_Type)
                                    Job_Pset_Array(5) = Current_Pset_Data_Name
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = ""
                                    Job_Pset_Array(8) = CStr(Current_Pset_Redo_Count)
                                    ' Type 2 rows go to Store_Pset03_Data_To_DataTable. The stored
                                    ' routine's number is one higher than the Select case number,
                                    ' and the same holds for every branch here.
                                    Store_Pset03_Data_To_DataTable(Job_Pset_Array)

                                    Current_Step_ID = Current_Job_Step_Count
                                    ' The step data is whatever text is in the memo editor at
                                    ' abort time, and it may be empty.
                                    Current_Step_Data = Pset_Type03_Data_MemoEdit.Text

                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If

                                ' Type 3: the output type is stored in slot 4 and also picks the
                                ' step data.
                                Case 3
                                    Dim Job_Pset_Array(7) As String

                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    ' The output type is stored as text through CStr, so the row
                                    ' keeps its numeric code rather than a name.
                                    Job_Pset_Array(4) = CStr(Current_Pset_Output_Type)
                                    Job_Pset_Array(5) = ""
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset04_Data_To_DataTable(Job_Pset_Array)

                                    Current_Step_ID = Current_Job_Step_Count

                                    ' Output types 0, 2 and 4 set fixed text, and 1 and 3 read
                                    ' resource strings. Any other value leaves Current_Step_Data
                                    ' unchanged.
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

                                ' Type 4: the IO type is stored in slot 4 and written through
                                ' Store_Pset05_Data_To_DataTable.
                                Case 4
                                    Dim Job_Pset_Array(7) As String

                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    ' Same 8-slot layout as types 1 and 3; only the code in slot 4
                                    ' changes.
                                    Job_Pset_Array(4) = CStr(Current_Pset_IO_Type)
                                    Job_Pset_Array(5) = ""
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset05_Data_To_DataTable(Job_Pset_Array)

                                    Current_Step_ID = Current_Job_Step_Count

                                    ' Only IO types 0 and 1 set the step data; any other value
                                    ' leaves it unchanged.
                                    Select Case Current_Pset_IO_Type
                                        Case 0
                                            Current_Step_Data = ""
                                        Case 1
                                            Current_Step_Data = ""
                                    End Select

                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If

                                ' Type 5: the pick-light type goes in slot 4, and the step data is
                                ' built from the selected bit and the count.
                                Case 5
                                    Dim Job_Pset_Array(7) As String

                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    ' The pick-light type is stored through CStr, so the row keeps
                                    ' the numeric code.
                                    Job_Pset_Array(4) = CStr(Current_Pset_Pick_Light_Type)
                                    Job_Pset_Array(5) = ""
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset06_Data_To_DataTable(Job_Pset_Array)

                                    Current_Step_ID = Current_Job_Step_Count

                                    ' Only pick-light type 0 builds step data. It joins the bit
                                    ' select and the count, in that order, between fixed text
                                    ' pieces.
                                    Select Case Current_Pset_Pick_Light_Type
                                        Case 0
                                            Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString() & "" & Current_Pset_Pick_Light_Count.ToString() & ""
                                    End Select

                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If

                                ' Type 6: the widest row, eleven slots, holding the device name
                                ' and the vision action type.
                                Case 6
                                    ' Eleven slots, 0 to 10. Slot 4 holds the device name, slot 5
                                    ' the vision action type, slots 6 to 9 fixed text, and slot 10
                                    ' the redo count.
                                    Dim Job_Pset_Array(10) As String

                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    ' The device name is stored as is, with no CStr, unlike the
                                    ' type codes in the other branches.
                                    Job_Pset_Array(4) = Current_Pset_Device_Name
                                    Job_Pset_Array(5) = Current_Pset_Vision_Act_Type.ToString()
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = ""
                                    Job_Pset_Array(8) = ""
                                    Job_Pset_Array(9) = ""
                                    Job_Pset_Array(10) = CStr(Current_Pset_Redo_Count)
                                    ' Type 6 rows go to Store_Pset07_Data_To_DataTable, following
                                    ' the same one-higher numbering as the other branches.
                                    Store_Pset07_Data_To_DataTable(Job_Pset_Array)

                                    Current_Step_ID = Current_Job_Step_Count

                                    ' Only vision action type 0 sets the step data; other values
                                    ' leave it unchanged.
                                    Select Case Current_Pset_Vision_Act_Type
                                        Case 0
                                            Current_Step_Data = ""
                                    End Select

                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If

                            End Select

                            ' Written after the pset branch, so Current_Step_ID has already been
                            ' moved to the step count for types 0 to 6. The line joins the job ID,
                            ' job name, step ID and step count, in that order.
                            Runtime_Logger.Write_Log("" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString())

                        ' Visible abort: the warning panel is sized and shown first, and then the
                        ' same abort sequence as the Case 1 branch runs.
                        Case 2
                            Job_Inpos_LabelControl.Text = Current_Job_Inpos_Selection_Display_Message
                            Job_Inpos_LabelControl.Appearance.BackColor = Job_Inpos_Color
                            Job_Inpos_PanelControl.Height = CInt(Me.Height / 5)
                            Job_Inpos_PanelControl.Width = Me.Width
                            Job_Inpos_PanelControl.Show()

                            ' As in Case 1, the abort flag is raised only after the panel is
                            ' shown, so the operator sees the message while the cleanup runs.
                            Abort_Signal = True
                            Current_User_Name = User_Name
                            Current_User_Role = User_Role
                            Current_User_Level = User_Level

                            ' Same inclusive range and status rules as the Case 1 loop. Steps with
                            ' a nonzero stored status get 1 when data reserve is on, and all
                            ' others get 2.
                            For Redo_Step_Loop As Integer = Current_Step_ID To Current_Job_Step_Count
                                If Last_Next_Data_Reserve = True Then
                                    If Read_Step_Status(Current_Job_ID, Redo_Step_Loop) <> 0 Then
                                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Redo_Step_Loop, 1)
                                    Else
                                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Redo_Step_Loop, 2)
                                    End If
                                Else
                                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Redo_Step_Loop, 2)
                                End If
                            Next

                            ' Same pset dispatch as in Case 1; each branch must keep the result-ID
                            ' lookup before the step pointer moves.
                            Select Case Current_Pset_Type

                                Case 0
                                    Current_Step_ID = Current_Job_Step_Count

                                    If Current_Job_Status = True Then
                                        ' Each hotspot name gets its own lookup and, at most, one
                                        ' abort call.
                                        For Check_Inpos_Step_Loop3 As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                                            ' Reset to -1 for each hotspot, so a hotspot with no
                                            ' matching tool causes no abort call.
                                            Dim Tool_Index As Integer = -1

                                            Try
                                                For Check_Inpos_Step_Loop4 As Integer = 0 To Tool_Name.Length - 1
                                                    If Tool_Name(Check_Inpos_Step_Loop4) = Current_Hotspot_Tool_Name_Array(Check_Inpos_Step_Loop3) Then
                                                        Tool_Index = Check_Inpos_Step_Loop4
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try

                                            ' As in Case 1, only indexes 0 to 7 trigger an abort
                                            ' routine.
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

                                ' Stops the type-02 timer before storing the confirm result, as in
                                ' the Case 1 branch.
                                Case 1
                                    Pset_Type02_Timer.Enabled = False

                                    Dim Job_Pset_Array(7) As String

                                    ' Uses the aborted step's number, read before Current_Step_ID
                                    ' is overwritten below.
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    Job_Pset_Array(4) = CStr(Current_Pset_Confirm_Type)
                                    Job_Pset_Array(5) = ""
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset02_Data_To_DataTable(Job_Pset_Array)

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

                                    ' If the shared worker is already running, no second run is
                                    ' started for this abort.
                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If

                                ' Same as the Case 1 type 2 branch: nine slots, with the memo
                                ' editor text as step data.
                                Case 2
                                    Dim Job_Pset_Array(8) As String

                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    Job_Pset_Array(4) = CStr(Current_Pset_Data_In_Type)
                                    Job_Pset_Array(5) = Current_Pset_Data_Name
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = ""
                                    Job_Pset_Array(8) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset03_Data_To_DataTable(Job_Pset_Array)

                                    Current_Step_ID = Current_Job_Step_Count
                                    ' Reads the memo editor's current text, so any text typed
                                    ' before the signal was lost is kept as the step data.
                                    Current_Step_Data = Pset_Type03_Data_MemoEdit.Text

                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If

                                ' Same as the Case 1 type 3 branch: output types 1 and 3 read
                                ' resource strings, and the others set fixed text.
                                Case 3
                                    Dim Job_Pset_Array(7) As String

                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    Job_Pset_Array(4) = CStr(Current_Pset_Output_Type)
                                    Job_Pset_Array(5) = ""
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset04_Data_To_DataTable(Job_Pset_Array)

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

                                ' Same as the Case 1 type 4 branch; only IO types 0 and 1 change
                                ' the step data.
                                Case 4
                                    Dim Job_Pset_Array(7) As String

                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    Job_Pset_Array(4) = CStr(Current_Pset_IO_Type)
                                    Job_Pset_Array(5) = ""
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset05_Data_To_DataTable(Job_Pset_Array)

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

                                ' Same as the Case 1 type 5 branch; step data is built only for
                                ' pick-light type 0.
                                Case 5
                                    Dim Job_Pset_Array(7) As String

                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    Job_Pset_Array(4) = CStr(Current_Pset_Pick_Light_Type)
                                    Job_Pset_Array(5) = ""
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset06_Data_To_DataTable(Job_Pset_Array)

                                    Current_Step_ID = Current_Job_Step_Count

                                    Select Case Current_Pset_Pick_Light_Type
                                        Case 0
                                            Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString() & "" & Current_Pset_Pick_Light_Count.ToString() & ""
                                    End Select

                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If

                                Case 6
                                    ' Same eleven-slot layout as the Case 1 vision branch, with
                                    ' the redo count at index 10.
                                    Dim Job_Pset_Array(10) As String

                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If

                                    Job_Pset_Array(0) = Current_Pset_Result_ID
                                    Job_Pset_Array(1) = Format(Now, "")
                                    Job_Pset_Array(2) = User_Name
                                    Job_Pset_Array(3) = Current_Job_Code
                                    Job_Pset_Array(4) = Current_Pset_Device_Name
                                    Job_Pset_Array(5) = Current_Pset_Vision_Act_Type.ToString()
                                    Job_Pset_Array(6) = ""
                                    Job_Pset_Array(7) = ""
                                    Job_Pset_Array(8) = ""
                                    Job_Pset_Array(9) = ""
                                    Job_Pset_Array(10) = CStr(Current_Pset_Redo_Count)
                                    Store_Pset07_Data_To_DataTable(Job_Pset_Array)

                                    ' After this the step pointer equals the step count, so the
                                    ' log line below reports the last step number.
                                    Current_Step_ID = Current_Job_Step_Count

                                    Select Case Current_Pset_Vision_Act_Type
                                        Case 0
                                            Current_Step_Data = ""
                                    End Select

                                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                                    End If

                            End Select

                            ' Same log format as the Case 1 branch, written once per abort after
                            ' the pset cleanup.
                            Runtime_Logger.Write_Log("" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString())

                    End Select
                End If

            End If

        End If

    End Sub

End Class
