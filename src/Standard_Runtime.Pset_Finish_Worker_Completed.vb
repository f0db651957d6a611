' Runs when the pset background worker finishes. It first records the step's result, then decides
' how the job moves on. The outer Select on Current_Pset_Type picks which controls and timers to
' switch off. The inner Select on Current_Job_Type then either arms Step_Delay_Timer for another
' step or starts one of the Job_Step_Finish, Job_Finish or Job_Extra_Abort background workers. Job
' types 2 and 3 first ask for an end barcode in a modal dialog, and pset type 0 can also raise a
' socket reminder. Many form-level fields (step counters, Abort_Signal, Barcode_Receive_Status,
' the user fields) are read and written here, and the two pset status flags are cleared at the end
' whatever branch ran.
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Completion handler for Pset_Finish_BackgroundWorker. The worker's result is reduced to one
    ''' Boolean, and only job type 1 uses it: there it decides whether the job ends at once or only
    ''' once the database shows enough finished steps. For job types 0, 2 and 3, progress is decided
    ''' by comparing Current_Step_ID with Current_Job_Step_Count instead.
    ''' </summary>
    Private Sub Pset_Finish_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Pset_Finish_BackgroundWorker.RunWorkerCompleted
        ' i walks the tool list, j walks the socket entries, and flag holds the worker result as a
        ' Boolean.
        Dim i, j As Integer
        Dim flag As Boolean
        ' Index of the tool whose name matches the current pset device; it is set only in the pset
        ' type 0 branch.
        Dim scan_coupon_id As Integer
        Dim work_Result As Object
        ' Socket entries read from the database; socket_Text is their joined form, shown in the
        ' reminder.
        Dim socket_Data() As String
        Dim socket_Text As String
        Dim reminder_Type As Integer

        ' Reading e.Result rethrows the worker's exception if DoWork failed, and throws if the run
        ' was cancelled, so the lines below assume a normal finish.
        work_Result = e.Result

        ' The step has ended: its state goes on its row of the running job (an NG or aborted step fails).
        Update_Temp_Step_Status(Current_Job_ID, Current_Step_ID, If(Current_Step_Data = "NG", "FAIL", "PASS"))

        ' Late-bound comparison of an Object with 0: a result of 0 gives False and any other
        ' number gives True, so 1 and -1 both count as True. A Nothing result also compares equal
        ' to 0 and therefore gives False.
        If work_Result = 0 Then
            flag = False
        Else
            flag = True
        End If

        ' The pset type chooses which UI controls are locked and which job-progress path runs. A
        ' value outside 0 to 6 matches no case, so only the two status resets at the end take
        ' effect.
        Select Case Current_Pset_Type

            ' Pset type 0 is the only branch that clears Current_Pset_Select_Status and checks for
            ' a socket reminder.
            Case 0

                scan_coupon_id = 0

                ' When the device name equals this fixed value, the lookup is skipped and the
                ' index stays 0.
                If Current_Pset_Device_Name <> "String_18974" Then

                    Try

                        ' Scans every tool slot, and a later match overwrites an earlier one, so
                        ' the last match wins. If Tool_Name is shorter than Tool_Object, the
                        ' out-of-range exception is swallowed and the index keeps whatever was
                        ' found before it; no match leaves 0.
                        For i = 0 To Tool_Object.Length - 1

                            If Tool_Name(i) = Current_Pset_Device_Name Then
                                scan_coupon_id = i
                            End If

                        Next

                    Catch ex As Exception

                    End Try

                End If

                ' Only this pset type clears the selection flag; the other types leave it as it
                ' was.
                Current_Pset_Select_Status = False

                ' With no job running, all step and job handling is skipped. Only the control
                ' locking, the reminder (in this type) and the final resets still happen.
                If Current_Job_Status Then

                    Select Case Current_Job_Type

                        ' Job type 0 runs steps in order. For example, with a step count of 5, a
                        ' Current_Step_ID of 3 arms the delay timer for another step, while an ID
                        ' of 5 or more starts the step-finish worker.
                        Case 0

                            If Current_Step_ID < Current_Job_Step_Count Then
                                Step_Delay_Timer.Enabled = True
                            Else
                                ' RunWorkerAsync on a BackgroundWorker that is still running
                                ' throws InvalidOperationException. This guard means a finish
                                ' already in progress is left alone rather than started twice.
                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If
                            End If

                        ' Job type 1 does not compare step IDs. A non-zero worker result ends the
                        ' job at once; otherwise the job ends only when the stored finished count
                        ' reaches the step count.
                        Case 1

                            If flag Then

                                ' The cycle scanner is stopped first, so it no longer fires while
                                ' the job is being finished.
                                Job_Cycle_Scanner.Enabled = False

                                If Not Job_Finish_BackgroundWorker.IsBusy Then
                                    Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            Else

                                ' Progress comes from the database count rather than
                                ' Current_Step_ID. For example, with 4 steps: 3 finished does
                                ' nothing and leaves the scanner running, while 4 finished stops
                                ' it and starts the step-finish worker. Note the pairing: a
                                ' non-zero result uses Job_Finish, but reaching the count uses
                                ' Job_Step_Finish.
                                Dim finished_Count As Integer = Read_Finished_Count_From_Database()

                                If finished_Count >= Current_Job_Step_Count Then

                                    Job_Cycle_Scanner.Enabled = False

                                    If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                        Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                    End If

                                End If

                            End If

                        ' Job types 2 and 3 run steps in order like type 0, but after the last
                        ' step they first prompt for the job's end barcode.
                        Case 2, 3

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Step_Delay_Timer.Enabled = True

                            Else

                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then

                                    ' The expected end barcode falls back to the job code when no
                                    ' separate end barcode is set. For example, job code A1 with
                                    ' an empty end barcode gives A1.
                                    Dim end_Barcode As String = ""

                                    If Current_Job_End_Barcode = "" Then
                                        end_Barcode = Current_Job_Code
                                    Else
                                        end_Barcode = Current_Job_End_Barcode
                                    End If

                                    ' If Abort_Signal is already set, the prompt is skipped and
                                    ' the job goes straight to finishing with the abort still
                                    ' flagged.
                                    If Not Abort_Signal Then

                                        ' Barcode_Receive_Status is saved, set to 106 for as long
                                        ' as the modal prompt is open, and restored afterwards.
                                        ' Code that reads it therefore sees 106 only while the
                                        ' prompt is shown.
                                        Dim barcode_Status As Integer = Barcode_Receive_Status

                                        Barcode_Receive_Status = 106

                                        Dim barcode_Enter As New Job_End_Barcode_Enter(end_Barcode, Current_Job_Type, Remote_Vision_Inspection_Signal, Current_Job_ID)

                                        ' ShowDialog blocks this handler until the operator closes
                                        ' the prompt, so the finish worker cannot start before
                                        ' that.
                                        barcode_Enter.ShowDialog()

                                        ' A false Signal from the prompt marks the job aborted and
                                        ' a true one clears the flag. The NG signal on the next
                                        ' step copies the same outcome.
                                        If barcode_Enter.Signal Then
                                            Abort_Signal = False
                                        Else
                                            Abort_Signal = True
                                        End If

                                        Current_Job_End_Barcode_NG_Signal = Abort_Signal

                                        Barcode_Receive_Status = barcode_Status

                                    End If

                                    ' This runs whether or not the prompt passed. The outcome
                                    ' travels only through Abort_Signal and the NG flag; the
                                    ' worker argument is always the job code.
                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)

                                End If

                            End If

                    End Select

                End If

                '-- socket reminder

                socket_Data = Read_Socket_Data_From_DB()

                ' Nothing means there is no reminder. An empty array still reaches the reminder,
                ' with empty socket text.
                If socket_Data IsNot Nothing Then

                    socket_Text = ""

                    ' Joins the entries with a fixed separator between them and none after the
                    ' last one. For three entries a, b and c, the text is a, separator, b,
                    ' separator, c.
                    For j = 0 To socket_Data.Length - 1

                        If j = socket_Data.Length - 1 Then
                            socket_Text = socket_Text & socket_Data(j)
                        Else
                            socket_Text = socket_Text & socket_Data(j) & "String_110276"
                        End If

                    Next

                    ' Only the first element of the reminder-type array is used. Type 0 asks with
                    ' a Yes/No box, type 1 shows a scrolling panel that needs no answer, and any
                    ' other value shows nothing.
                    reminder_Type = Current_Hotspot_Socket_Reminder_Type(0)

                    If reminder_Type = 0 Then

                        ' The box arguments are built empty and then filled in. The message wraps
                        ' the joined socket list between two localized resource strings.
                        Dim message_Args As New XtraMessageBoxArgs(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0)

                        message_Args.Caption = rm.GetString("String_23108", CultureInfo)
                        message_Args.Text = rm.GetString("String_24064", CultureInfo) & socket_Text & rm.GetString("String_24110", CultureInfo)
                        message_Args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                        message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

                        ' Only Yes leads on to socket management; No or closing the box ends the
                        ' reminder for this call.
                        If XtraMessageBox.Show(message_Args) = DialogResult.Yes Then

                            ' Users whose role equals this fixed value open socket management
                            ' directly, with no permission check.
                            If User_Role = "String_337698" Then

                                logger.Info("String_887800")

                                ' Each of the three paths that open socket management first copies
                                ' the login user's name, role and level into the Current_User_*
                                ' fields.
                                Current_User_Name = User_Name
                                Current_User_Role = User_Role
                                Current_User_Level = User_Level

                                ' Using disposes the socket dialog once it closes.
                                Using socket_Dialog As New Socket_Management(Nothing, 0, Settings_Path)
                                    socket_Dialog.ShowDialog()
                                End Using

                            Else

                                ' The module flag at index 6 decides access: 0 needs a permission
                                ' login, 1 opens directly, and any other value does nothing. A
                                ' missing entry, or a value CInt cannot convert, is swallowed and
                                ' leaves 0, so it falls to the login path.
                                Dim module_Enable As Integer = 0

                                Try

                                    module_Enable = CInt(User_Module_Enable_Array(6))

                                Catch ex As Exception

                                End Try

                                If module_Enable = 0 Then

                                    ' Asks for permission on module 6, using the station login
                                    ' device, database type and language. Only a successful login
                                    ' (Login_Signal) opens socket management.
                                    Dim permission_Dialog As New Permission(Station_Login_Device, 6, "", Remote_DatabaseType, True, CShort(Station_Language_Type))

                                    permission_Dialog.ShowDialog()

                                    If permission_Dialog.Login_Signal Then

                                        ' Logs the user name followed by a fixed message.
                                        logger.Info(User_Name & "String_887856")

                                        Current_User_Name = User_Name
                                        Current_User_Role = User_Role
                                        Current_User_Level = User_Level

                                        Using socket_Dialog As New Socket_Management(Nothing, 0, Settings_Path)
                                            socket_Dialog.ShowDialog()
                                        End Using

                                    End If

                                    ' A form shown with ShowDialog is not disposed when it closes,
                                    ' so it is disposed here on both outcomes.
                                    permission_Dialog.Dispose()

                                ElseIf module_Enable = 1 Then

                                    ' An enabled module skips the login, but the user fields are
                                    ' still copied before the dialog opens.
                                    logger.Info(User_Name & "String_887856")

                                    Current_User_Name = User_Name
                                    Current_User_Role = User_Role
                                    Current_User_Level = User_Level

                                    Using socket_Dialog As New Socket_Management(Nothing, 0, Settings_Path)
                                        socket_Dialog.ShowDialog()
                                    End Using

                                End If

                            End If

                        End If

                    ElseIf reminder_Type = 1 Then

                        ' The panel reuses the same leading resource text as the message box, with
                        ' a different trailing one, and shows it without asking.
                        Socket_Reminder_MoveText.Text = rm.GetString("String_24064", CultureInfo) & socket_Text & rm.GetString("String_24156", CultureInfo)

                        Socket_Reminder_Panel.Show()

                    End If

                End If

            ' Pset type 1 locks the job tile. Its job handling matches pset type 0, except for job
            ' type 1, and there is no socket reminder.
            Case 1

                Job_Select_TileItem.Enabled = False

                If Current_Job_Status Then

                    Select Case Current_Job_Type

                        Case 0

                            If Current_Step_ID < Current_Job_Step_Count Then
                                Step_Delay_Timer.Enabled = True
                            Else
                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If
                            End If

                        Case 1

                            If flag Then

                                ' In this type, a non-zero result stops Job_Step_Select_Timer and
                                ' starts the step-finish worker. Reaching the finished count
                                ' instead starts Job_Finish, the reverse of the pairing in pset
                                ' type 0.
                                Job_Step_Select_Timer.Enabled = False

                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            Else

                                Dim finished_Count As Integer = Read_Finished_Count_From_Database()

                                If finished_Count >= Current_Job_Step_Count Then

                                    Job_Step_Select_Timer.Enabled = False

                                    If Not Job_Finish_BackgroundWorker.IsBusy Then
                                        Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                    End If

                                End If

                            End If

                        Case 2, 3

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Step_Delay_Timer.Enabled = True

                            Else

                                ' Same end-barcode prompt as in pset type 0, guarded and followed
                                ' by the step-finish worker.
                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then

                                    Dim end_Barcode As String = ""

                                    If Current_Job_End_Barcode = "" Then
                                        end_Barcode = Current_Job_Code
                                    Else
                                        end_Barcode = Current_Job_End_Barcode
                                    End If

                                    If Not Abort_Signal Then

                                        Dim barcode_Status As Integer = Barcode_Receive_Status

                                        Barcode_Receive_Status = 106

                                        Dim barcode_Enter As New Job_End_Barcode_Enter(end_Barcode, Current_Job_Type, Remote_Vision_Inspection_Signal, Current_Job_ID)

                                        barcode_Enter.ShowDialog()

                                        If barcode_Enter.Signal Then
                                            Abort_Signal = False
                                        Else
                                            Abort_Signal = True
                                        End If

                                        Current_Job_End_Barcode_NG_Signal = Abort_Signal

                                        Barcode_Receive_Status = barcode_Status

                                    End If

                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)

                                End If

                            End If

                    End Select

                End If

            ' Pset type 2 locks pset selection, job selection and the selection panel. Its job
            ' types 0, 2 and 3 also act on the abort type while steps remain.
            Case 2

                Pset_Select_BarButton.Enabled = False
                Job_Select_BarButton.Enabled = False
                Job_Select_Panel.Enabled = False

                If Current_Job_Status Then

                    Select Case Current_Job_Type

                        Case 0

                            If Current_Step_ID < Current_Job_Step_Count Then

                                ' While steps remain, Barcode_Receive_Status is set to 999 before
                                ' the abort type can change it. The delay timer is armed after
                                ' every abort case.
                                Barcode_Receive_Status = 999

                                ' Abort types 0, 4 and 5 keep 999, and type 1 switches to 888.
                                ' Types 2 and 3 start the extra-abort worker with argument 0; any
                                ' exception, such as the worker already running, is swallowed, so
                                ' the step delay still starts.
                                Select Case Current_Job_Abort_Type

                                    Case 0

                                    Case 1

                                        Barcode_Receive_Status = 888

                                    Case 2, 3

                                        Try

                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)

                                        Catch ex As Exception

                                        End Try

                                    Case 4, 5

                                End Select

                                Step_Delay_Timer.Enabled = True

                            Else

                                ' After the last step, job type 0 ends here through Job_Finish
                                ' rather than the step-finish worker used by pset types 0 and 1.
                                If Not Job_Finish_BackgroundWorker.IsBusy Then
                                    Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            End If

                        ' Job type 1 follows the same pairing as pset type 0: the cycle scanner is
                        ' stopped in both cases.
                        Case 1

                            If flag Then

                                Job_Cycle_Scanner.Enabled = False

                                If Not Job_Finish_BackgroundWorker.IsBusy Then
                                    Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            Else

                                Dim finished_Count As Integer = Read_Finished_Count_From_Database()

                                If finished_Count >= Current_Job_Step_Count Then

                                    Job_Cycle_Scanner.Enabled = False

                                    If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                        Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                    End If

                                End If

                            End If

                        Case 2, 3

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Barcode_Receive_Status = 999

                                ' Unlike job type 0 in this pset type, abort types 4 and 5 also
                                ' start the extra-abort worker.
                                Select Case Current_Job_Abort_Type

                                    Case 0

                                    Case 1

                                        Barcode_Receive_Status = 888

                                    Case 2, 3, 4, 5

                                        Try

                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)

                                        Catch ex As Exception

                                        End Try

                                End Select

                                Step_Delay_Timer.Enabled = True

                            Else

                                ' After the last step, the end-barcode prompt runs and the
                                ' step-finish worker follows.
                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then

                                    Dim end_Barcode As String = ""

                                    If Current_Job_End_Barcode = "" Then
                                        end_Barcode = Current_Job_Code
                                    Else
                                        end_Barcode = Current_Job_End_Barcode
                                    End If

                                    If Not Abort_Signal Then

                                        Dim barcode_Status As Integer = Barcode_Receive_Status

                                        Barcode_Receive_Status = 106

                                        Dim barcode_Enter As New Job_End_Barcode_Enter(end_Barcode, Current_Job_Type, Remote_Vision_Inspection_Signal, Current_Job_ID)

                                        barcode_Enter.ShowDialog()

                                        If barcode_Enter.Signal Then
                                            Abort_Signal = False
                                        Else
                                            Abort_Signal = True
                                        End If

                                        Current_Job_End_Barcode_NG_Signal = Abort_Signal

                                        Barcode_Receive_Status = barcode_Status

                                    End If

                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)

                                End If

                            End If

                    End Select

                End If

            ' Pset type 3 locks the pset next and start buttons before the job handling.
            Case 3

                Pset_Next_BarButton.Enabled = False
                Pset_Start_BarButton.Enabled = False

                If Current_Job_Status Then

                    Select Case Current_Job_Type

                        Case 0

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Barcode_Receive_Status = 999

                                ' Same abort handling as job types 2 and 3: types 2 to 5 all start
                                ' the extra-abort worker.
                                Select Case Current_Job_Abort_Type

                                    Case 0

                                    Case 1

                                        Barcode_Receive_Status = 888

                                    Case 2, 3, 4, 5

                                        Try

                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)

                                        Catch ex As Exception

                                        End Try

                                End Select

                                Step_Delay_Timer.Enabled = True

                            Else

                                ' Here job type 0 ends through the step-finish worker.
                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            End If

                        Case 1

                            ' A non-zero result stops the cycle scanner and starts the step-finish
                            ' worker. Reaching the count instead stops Job_Step_Select_Timer and
                            ' starts Job_Finish.
                            If flag Then

                                Job_Cycle_Scanner.Enabled = False

                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            Else

                                Dim finished_Count As Integer = Read_Finished_Count_From_Database()

                                If finished_Count >= Current_Job_Step_Count Then

                                    Job_Step_Select_Timer.Enabled = False

                                    If Not Job_Finish_BackgroundWorker.IsBusy Then
                                        Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                    End If

                                End If

                            End If

                        Case 2, 3

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Barcode_Receive_Status = 999

                                Select Case Current_Job_Abort_Type

                                    Case 0

                                    Case 1

                                        Barcode_Receive_Status = 888

                                    Case 2, 3, 4, 5

                                        Try

                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)

                                        Catch ex As Exception

                                        End Try

                                End Select

                                Step_Delay_Timer.Enabled = True

                            Else

                                ' For job types 2 and 3, this pset type guards on
                                ' Job_Finish_BackgroundWorker and starts it after the barcode
                                ' prompt, where the other types use the step-finish worker.
                                If Not Job_Finish_BackgroundWorker.IsBusy Then

                                    Dim end_Barcode As String = ""

                                    If Current_Job_End_Barcode = "" Then
                                        end_Barcode = Current_Job_Code
                                    Else
                                        end_Barcode = Current_Job_End_Barcode
                                    End If

                                    If Not Abort_Signal Then

                                        Dim barcode_Status As Integer = Barcode_Receive_Status

                                        Barcode_Receive_Status = 106

                                        Dim barcode_Enter As New Job_End_Barcode_Enter(end_Barcode, Current_Job_Type, Remote_Vision_Inspection_Signal, Current_Job_ID)

                                        barcode_Enter.ShowDialog()

                                        If barcode_Enter.Signal Then
                                            Abort_Signal = False
                                        Else
                                            Abort_Signal = True
                                        End If

                                        Current_Job_End_Barcode_NG_Signal = Abort_Signal

                                        Barcode_Receive_Status = barcode_Status

                                    End If

                                    Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)

                                End If

                            End If

                    End Select

                End If

            ' Pset type 4 locks no controls before the job handling.
            Case 4

                If Current_Job_Status Then

                    Select Case Current_Job_Type

                        Case 0

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Barcode_Receive_Status = 999

                                Select Case Current_Job_Abort_Type

                                    Case 0

                                    Case 1

                                        Barcode_Receive_Status = 888

                                    Case 2, 3, 4, 5

                                        Try

                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)

                                        Catch ex As Exception

                                        End Try

                                End Select

                                Step_Delay_Timer.Enabled = True

                            Else

                                ' Here job type 0 ends through Job_Finish.
                                If Not Job_Finish_BackgroundWorker.IsBusy Then
                                    Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            End If

                        Case 1

                            ' A non-zero result stops Job_Step_Select_Timer and starts the
                            ' step-finish worker. Reaching the count stops the cycle scanner and
                            ' starts Job_Finish.
                            If flag Then

                                Job_Step_Select_Timer.Enabled = False

                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            Else

                                Dim finished_Count As Integer = Read_Finished_Count_From_Database()

                                If finished_Count >= Current_Job_Step_Count Then

                                    Job_Cycle_Scanner.Enabled = False

                                    If Not Job_Finish_BackgroundWorker.IsBusy Then
                                        Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                    End If

                                End If

                            End If

                        Case 2, 3

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Barcode_Receive_Status = 999

                                Select Case Current_Job_Abort_Type

                                    Case 0

                                    Case 1

                                        Barcode_Receive_Status = 888

                                    Case 2, 3, 4, 5

                                        Try

                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)

                                        Catch ex As Exception

                                        End Try

                                End Select

                                Step_Delay_Timer.Enabled = True

                            Else

                                ' After the last step, the end-barcode prompt runs and the
                                ' step-finish worker follows.
                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then

                                    Dim end_Barcode As String = ""

                                    If Current_Job_End_Barcode = "" Then
                                        end_Barcode = Current_Job_Code
                                    Else
                                        end_Barcode = Current_Job_End_Barcode
                                    End If

                                    If Not Abort_Signal Then

                                        Dim barcode_Status As Integer = Barcode_Receive_Status

                                        Barcode_Receive_Status = 106

                                        Dim barcode_Enter As New Job_End_Barcode_Enter(end_Barcode, Current_Job_Type, Remote_Vision_Inspection_Signal, Current_Job_ID)

                                        barcode_Enter.ShowDialog()

                                        If barcode_Enter.Signal Then
                                            Abort_Signal = False
                                        Else
                                            Abort_Signal = True
                                        End If

                                        Current_Job_End_Barcode_NG_Signal = Abort_Signal

                                        Barcode_Receive_Status = barcode_Status

                                    End If

                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)

                                End If

                            End If

                    End Select

                End If

            ' Pset type 5 locks no controls. Its job type 1 pairing matches pset type 0.
            Case 5

                If Current_Job_Status Then

                    Select Case Current_Job_Type

                        Case 0

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Barcode_Receive_Status = 999

                                Select Case Current_Job_Abort_Type

                                    Case 0

                                    Case 1

                                        Barcode_Receive_Status = 888

                                    Case 2, 3, 4, 5

                                        Try

                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)

                                        Catch ex As Exception

                                        End Try

                                End Select

                                Step_Delay_Timer.Enabled = True

                            Else

                                ' Here job type 0 ends through the step-finish worker.
                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            End If

                        Case 1

                            ' A non-zero result ends through Job_Finish, while reaching the count
                            ' ends through the step-finish worker; both stop the cycle scanner.
                            If flag Then

                                Job_Cycle_Scanner.Enabled = False

                                If Not Job_Finish_BackgroundWorker.IsBusy Then
                                    Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            Else

                                Dim finished_Count As Integer = Read_Finished_Count_From_Database()

                                If finished_Count >= Current_Job_Step_Count Then

                                    Job_Cycle_Scanner.Enabled = False

                                    If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                        Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                    End If

                                End If

                            End If

                        Case 2, 3

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Barcode_Receive_Status = 999

                                Select Case Current_Job_Abort_Type

                                    Case 0

                                    Case 1

                                        Barcode_Receive_Status = 888

                                    Case 2, 3, 4, 5

                                        Try

                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)

                                        Catch ex As Exception

                                        End Try

                                End Select

                                Step_Delay_Timer.Enabled = True

                            Else

                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then

                                    Dim end_Barcode As String = ""

                                    If Current_Job_End_Barcode = "" Then
                                        end_Barcode = Current_Job_Code
                                    Else
                                        end_Barcode = Current_Job_End_Barcode
                                    End If

                                    If Not Abort_Signal Then

                                        Dim barcode_Status As Integer = Barcode_Receive_Status

                                        Barcode_Receive_Status = 106

                                        Dim barcode_Enter As New Job_End_Barcode_Enter(end_Barcode, Current_Job_Type, Remote_Vision_Inspection_Signal, Current_Job_ID)

                                        barcode_Enter.ShowDialog()

                                        If barcode_Enter.Signal Then
                                            Abort_Signal = False
                                        Else
                                            Abort_Signal = True
                                        End If

                                        Current_Job_End_Barcode_NG_Signal = Abort_Signal

                                        Barcode_Receive_Status = barcode_Status

                                    End If

                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)

                                End If

                            End If

                    End Select

                End If

            ' Pset type 6 locks the job start controls and cancels both countdowns before the job
            ' handling.
            Case 6

                Job_Start_BarButton.Enabled = False
                Job_Start_TileItem.Enabled = False

                ' Both counters are zeroed whether or not their timers exist. Each timer field is
                ' checked for Nothing before it is disabled.
                Start_Count_Down = 0
                Finish_Count_Down = 0

                If Start_Count_Down_Timer IsNot Nothing Then
                    Start_Count_Down_Timer.Enabled = False
                End If

                If Finish_Count_Down_Timer IsNot Nothing Then
                    Finish_Count_Down_Timer.Enabled = False
                End If

                If Current_Job_Status Then

                    Select Case Current_Job_Type

                        Case 0

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Barcode_Receive_Status = 999

                                Select Case Current_Job_Abort_Type

                                    Case 0

                                    Case 1

                                        Barcode_Receive_Status = 888

                                    Case 2, 3, 4, 5

                                        Try

                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)

                                        Catch ex As Exception

                                        End Try

                                End Select

                                Step_Delay_Timer.Enabled = True

                            Else

                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            End If

                        Case 1

                            ' Same pairing as pset type 4: a non-zero result stops
                            ' Job_Step_Select_Timer and starts the step-finish worker, while
                            ' reaching the count stops the cycle scanner and starts Job_Finish.
                            If flag Then

                                Job_Step_Select_Timer.Enabled = False

                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then
                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                End If

                            Else

                                Dim finished_Count As Integer = Read_Finished_Count_From_Database()

                                If finished_Count >= Current_Job_Step_Count Then

                                    Job_Cycle_Scanner.Enabled = False

                                    If Not Job_Finish_BackgroundWorker.IsBusy Then
                                        Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
                                    End If

                                End If

                            End If

                        Case 2, 3

                            If Current_Step_ID < Current_Job_Step_Count Then

                                Barcode_Receive_Status = 999

                                Select Case Current_Job_Abort_Type

                                    Case 0

                                    Case 1

                                        Barcode_Receive_Status = 888

                                    Case 2, 3, 4, 5

                                        Try

                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)

                                        Catch ex As Exception

                                        End Try

                                End Select

                                Step_Delay_Timer.Enabled = True

                            Else

                                ' After the last step, the end-barcode prompt runs and the
                                ' step-finish worker follows, as in most other pset types.
                                If Not Job_Step_Finish_BackgroundWorker.IsBusy Then

                                    Dim end_Barcode As String = ""

                                    If Current_Job_End_Barcode = "" Then
                                        end_Barcode = Current_Job_Code
                                    Else
                                        end_Barcode = Current_Job_End_Barcode
                                    End If

                                    If Not Abort_Signal Then

                                        Dim barcode_Status As Integer = Barcode_Receive_Status

                                        Barcode_Receive_Status = 106

                                        Dim barcode_Enter As New Job_End_Barcode_Enter(end_Barcode, Current_Job_Type, Remote_Vision_Inspection_Signal, Current_Job_ID)

                                        barcode_Enter.ShowDialog()

                                        If barcode_Enter.Signal Then
                                            Abort_Signal = False
                                        Else
                                            Abort_Signal = True
                                        End If

                                        Current_Job_End_Barcode_NG_Signal = Abort_Signal

                                        Barcode_Receive_Status = barcode_Status

                                    End If

                                    Job_Step_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)

                                End If

                            End If

                    End Select

                End If

        End Select

        ' Cleared for every pset type, including values with no matching case. This happens only
        ' after any prompt above has closed and any worker or timer has been started.
        Current_Pset_Type01_Status = False

        ' The general pset status is reset last, once all job handling for this completion is
        ' done.
        Current_Pset_Status = False

    End Sub
End Class
