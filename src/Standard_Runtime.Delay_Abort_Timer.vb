Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Globalization
Imports MATRIX
Imports MATRIX.Stage
Imports MATRIX.Math_Calculate
Imports HslCommunication.Profinet.Siemens
Imports Vision_Inspection
Imports DevExpress.CodeParser
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraPrinting.Native.Properties
Imports DevExpress.Spreadsheet.Model
Imports System.Collections.Concurrent
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Current_Job_Abort_Type chooses the path. Type 4 aborts the current job at once, and type 5
    ''' first shows a permission dialog. Either abort closes the steps that remain, writes one
    ''' "Abort" row for the active Pset type, moves the job to its last step and then rebuilds the
    ''' grid caption.
    ''' </summary>
    Private Sub Delay_Abort_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Delay_Abort_Timer.Elapsed
        ' The timer is stopped first so it does not raise this event again while the handler runs
        ' or waits on the login dialog.
        Delay_Abort_Timer.Enabled = False

        ' Any abort type other than 4 or 5 only stops the timer.
        Select Case Current_Job_Abort_Type
            ' This branch aborts without any dialog. Its body matches the one that type 5 runs
            ' after its login check.
            Case 4
                ' Abort_Signal is set before any step status changes, and nothing in this handler
                ' clears it again.
                Abort_Signal = True
                ' The Current_ user fields take the User_ values as they stand when the timer
                ' fires.
                Current_User_Name = User_Name
                Current_User_Role = User_Role
                Current_User_Level = User_Level

                ' This is an inclusive range from the current step to the last one. If
                ' Current_Step_ID is already past Current_Job_Step_Count, no step changes. With
                ' Last_Next_Data_Reserve on, a step whose stored status is nonzero gets 1 and the
                ' rest get 2. With it off, every step gets 2.
                For Step_Index As Integer = Current_Step_ID To Current_Job_Step_Count
                    ' Last_Next_Data_Reserve is read again for each step rather than once before
                    ' the loop.
                    If Last_Next_Data_Reserve Then
                        ' Read_Step_Status is called once per step. For example, Current_Step_ID 3
                        ' and a count of 5 make three calls, for steps 3, 4 and 5.
                        If Read_Step_Status(Current_Job_ID, Step_Index) <> 0 Then
                            ' This is the only place the loop writes status 1: a reserved step
                            ' whose stored status is nonzero.
                            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 1)
                        Else
                            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                        End If
                    Else
                        ' With reservation off, the stored status is never read and every
                        ' remaining step is written as 2.
                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                    End If
                Next

                ' Only Pset types 0 to 6 are handled. Any other value writes no record, starts no
                ' worker and leaves Current_Step_ID unchanged, so the caption below still shows
                ' the step that was active at the abort.
                Select Case Current_Pset_Type
                    ' Type 0 writes no result row and does not start Pset_Finish_BackgroundWorker.
                    ' It only moves the step and may abort tool assemblies.
                    Case 0
                        ' This must follow the status loop, which starts from the old
                        ' Current_Step_ID. After this the caption shows the last step, e.g. "Step
                        ' : 12 / 12" for a 12-step job.
                        Current_Step_ID = Current_Job_Step_Count
                        ' Tool assemblies are aborted only while Current_Job_Status is True. The
                        ' steps are marked either way.
                        If Current_Job_Status Then
                            ' An empty hotspot array skips the loop, so no assembly is aborted
                            ' even while Current_Job_Status is True.
                            For Hotspot_Index As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                                ' -1 marks "no match". It stays -1 when no tool name equals the
                                ' hotspot name, and the Select below has no case for it.
                                Dim Tool_Index As Integer = -1
                                ' The Try covers only the name search. If it throws partway,
                                ' Tool_Index keeps the last match found before the exception, or
                                ' -1 if there was none.
                                Try
                                    ' The loop does not stop on a match, so with duplicate names
                                    ' the last index wins. Tool_Name = {"A", "B", "A"} and hotspot
                                    ' "A" give index 2, which calls Abort_Assembly_3.
                                    For Tool_Name_Index As Integer = 0 To Tool_Name.Length - 1
                                        ' The = comparison follows the project's Option Compare
                                        ' setting. Under the default Binary setting, "a" and "A"
                                        ' do not match.
                                        If Tool_Name(Tool_Name_Index) = Current_Hotspot_Tool_Name_Array(Hotspot_Index) Then
                                            Tool_Index = Tool_Name_Index
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try

                                ' Only indices 0 to 7 map to an assembly. An index of 8 or higher
                                ' aborts nothing for that hotspot.
                                Select Case Tool_Index
                                    ' Each Abort_Assembly method number is the tool index plus
                                    ' one, so index 0 calls Abort_Assembly_1.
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

                    ' Type 1 writes an eight-field row whose index 4 is the confirm type.
                    Case 1
                        ' Only the type 1 branch stops Pset_Type02_Timer, and it does so before
                        ' the record is written.
                        Pset_Type02_Timer.Enabled = False
                        ' An upper bound of 7 gives eight fields, indices 0 to 7. The Pset03 array
                        ' holds nine and the Pset07 array eleven, and each Store_ method receives
                        ' the array of its own size.
                        Dim Pset02_Data(7) As String
                        ' A result ID that is Nothing, empty or only spaces counts as missing.
                        ' OrElse keeps Trim from running on Nothing.
                        If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                            ' This runs before Current_Step_ID is moved to the last step, so the
                            ' lookup uses the step that was active when the abort fired.
                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                        End If
                        ' A looked-up ID is also kept in Current_Pset_Result_ID, so it remains set
                        ' after this handler returns.
                        Pset02_Data(0) = Current_Pset_Result_ID
                        ' In a .NET custom format, "/" and ":" are the current culture's
                        ' separators, so the stored text follows that culture.
                        Pset02_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                        ' User_Name here equals the Current_User_Name that was copied from it at
                        ' the start of the branch.
                        Pset02_Data(2) = User_Name
                        Pset02_Data(3) = Current_Job_Code
                        ' CStr writes the numeric type as its digits, for example 2 becomes "2".
                        Pset02_Data(4) = CStr(Current_Pset_Confirm_Type)
                        ' Every aborted row holds "-" in this field and the literal "Abort" in the
                        ' next.
                        Pset02_Data(5) = "-"
                        Pset02_Data(6) = "Abort"
                        ' The redo count is stored as it stood when the abort fired.
                        Pset02_Data(7) = CStr(Current_Pset_Redo_Count)
                        ' The row is stored before the step moves to the last one and before the
                        ' worker is started below.
                        Store_Pset02_Data_To_DataTable(Pset02_Data)
                        ' The step is moved only after the Result ID lookup and the store, both of
                        ' which used the earlier step.
                        Current_Step_ID = Current_Job_Step_Count

                        ' A confirm type outside 0 to 3 leaves Current_Step_Data as it was.
                        Select Case Current_Pset_Confirm_Type
                            ' ResourceManager.GetString returns Nothing when the key is missing,
                            ' so Current_Step_Data can become Nothing here.
                            Case 0
                                Current_Step_Data = rm.GetString("Confirm_Message_0", CultureInfo)
                            Case 1
                                Current_Step_Data = rm.GetString("Confirm_Message_1", CultureInfo)
                            Case 2
                                Current_Step_Data = rm.GetString("Confirm_Message_2", CultureInfo)
                            Case 3
                                Current_Step_Data = rm.GetString("Confirm_Message_3", CultureInfo)
                        End Select

                        ' RunWorkerAsync throws InvalidOperationException while the worker is
                        ' running. In that case the call is skipped and this "Abort" request is
                        ' not queued.
                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                            ' The string reaches the DoWork handler as e.Argument.
                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                        End If

                    ' Type 2 is the only row in this group with the data name at index 5. That
                    ' pushes "-" and "Abort" to indices 6 and 7 and the redo count to 8.
                    Case 2
                        Dim Pset03_Data(8) As String
                        ' As in the type 1 branch, the lookup uses the step that was active at the
                        ' abort.
                        If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                            ' The looked-up ID is written back to the field before it is copied
                            ' into the row.
                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                        End If
                        Pset03_Data(0) = Current_Pset_Result_ID
                        Pset03_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                        Pset03_Data(2) = User_Name
                        Pset03_Data(3) = Current_Job_Code
                        ' Index 4 holds the data-in type as digits, in the same position where
                        ' other types store their own type code.
                        Pset03_Data(4) = CStr(Current_Pset_Data_In_Type)
                        ' The data name is stored unchanged, so Nothing or an empty name passes
                        ' through as it is.
                        Pset03_Data(5) = Current_Pset_Data_Name
                        Pset03_Data(6) = "-"
                        Pset03_Data(7) = "Abort"
                        Pset03_Data(8) = CStr(Current_Pset_Redo_Count)
                        ' The nine-field array goes only to the type 2 store method.
                        Store_Pset03_Data_To_DataTable(Pset03_Data)
                        ' As in the other record types, the step moves to the last one after the
                        ' store.
                        Current_Step_ID = Current_Job_Step_Count
                        ' The text box content is taken as it stands, including an empty or partly
                        ' typed value.
                        Current_Step_Data = Data_Input_TextEdit.Text

                        ' If the worker is already running, this branch still stores the row and
                        ' sets the display text, but no "Abort" run follows.
                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                        End If

                    ' Type 3 stores the output type at index 4 of an eight-field row.
                    Case 3
                        Dim Pset04_Data(7) As String
                        If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                        End If
                        Pset04_Data(0) = Current_Pset_Result_ID
                        Pset04_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                        Pset04_Data(2) = User_Name
                        Pset04_Data(3) = Current_Job_Code
                        Pset04_Data(4) = CStr(Current_Pset_Output_Type)
                        Pset04_Data(5) = "-"
                        Pset04_Data(6) = "Abort"
                        Pset04_Data(7) = CStr(Current_Pset_Redo_Count)
                        ' The row is stored before Current_Step_Data is chosen, so the display
                        ' text below never enters the row.
                        Store_Pset04_Data_To_DataTable(Pset04_Data)
                        Current_Step_ID = Current_Job_Step_Count

                        ' Types 0, 2 and 4 store fixed text, while 1 and 3 use resource strings in
                        ' the station culture. Any other type leaves the previous value.
                        Select Case Current_Pset_Output_Type
                            ' Output type 0 displays the literal "0" rather than a resource
                            ' string.
                            Case 0
                                Current_Step_Data = "0"
                            Case 1
                                Current_Step_Data = rm.GetString("Output_Message_1", CultureInfo)
                            Case 2
                                Current_Step_Data = "ON"
                            Case 3
                                Current_Step_Data = rm.GetString("Output_Message_3", CultureInfo)
                            Case 4
                                Current_Step_Data = "OFF"
                        End Select

                        ' The worker starts only after Current_Step_Data is set, so the step data
                        ' is already in place for its run.
                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                        End If

                    ' Type 4 stores the IO type at index 4 of an eight-field row.
                    Case 4
                        Dim Pset05_Data(7) As String
                        If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                        End If
                        Pset05_Data(0) = Current_Pset_Result_ID
                        Pset05_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                        Pset05_Data(2) = User_Name
                        Pset05_Data(3) = Current_Job_Code
                        ' CStr turns the IO type into its digits, so 0 is stored as "0", while the
                        ' display text below shows "Input".
                        Pset05_Data(4) = CStr(Current_Pset_IO_Type)
                        Pset05_Data(5) = "-"
                        Pset05_Data(6) = "Abort"
                        Pset05_Data(7) = CStr(Current_Pset_Redo_Count)
                        ' This call takes the row before the display text is set, the same order
                        ' as the other types.
                        Store_Pset05_Data_To_DataTable(Pset05_Data)
                        Current_Step_ID = Current_Job_Step_Count

                        ' Only IO types 0 and 1 set the display text. Any other value leaves it
                        ' unchanged.
                        Select Case Current_Pset_IO_Type
                            ' IO type 0 displays "Input" and type 1 displays "Output".
                            Case 0
                                Current_Step_Data = "Input"
                            Case 1
                                Current_Step_Data = "Output"
                        End Select

                        ' The same busy check applies here: if the worker is running, this abort
                        ' is not passed to it.
                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                        End If

                    ' Type 5 stores the pick-light type at index 4 of an eight-field row.
                    Case 5
                        Dim Pset06_Data(7) As String
                        If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                        End If
                        Pset06_Data(0) = Current_Pset_Result_ID
                        Pset06_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                        Pset06_Data(2) = User_Name
                        Pset06_Data(3) = Current_Job_Code
                        ' Only the pick-light type is stored here. The bit and count fields appear
                        ' only in the display text.
                        Pset06_Data(4) = CStr(Current_Pset_Pick_Light_Type)
                        Pset06_Data(5) = "-"
                        Pset06_Data(6) = "Abort"
                        Pset06_Data(7) = CStr(Current_Pset_Redo_Count)
                        ' The eight-field row is written before the step moves and before the
                        ' worker starts.
                        Store_Pset06_Data_To_DataTable(Pset06_Data)
                        Current_Step_ID = Current_Job_Step_Count

                        ' Any pick-light type other than 0 keeps the Current_Step_Data left from
                        ' before the abort.
                        Select Case Current_Pset_Pick_Light_Type
                            Case 0
                                ' For example, bit 3 with a count of 5 gives "Bit 3 / 5 pcs". Only
                                ' pick-light type 0 sets the display text.
                                Current_Step_Data = "Bit " & Current_Pset_Pick_Light_Bit_Select.ToString() & " / " & Current_Pset_Pick_Light_Count.ToString() & " pcs"
                        End Select

                        ' The "Abort" argument reaches DoWork only when the worker is idle at this
                        ' moment.
                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                        End If

                    ' Type 6 stores the device name at index 4 and the vision action type at index
                    ' 5 of an eleven-field row.
                    Case 6
                        Dim Pset07_Data(10) As String
                        If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                        End If
                        Pset07_Data(0) = Current_Pset_Result_ID
                        Pset07_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                        Pset07_Data(2) = User_Name
                        Pset07_Data(3) = Current_Job_Code
                        ' The device name is stored as it stands, with no trim or empty check.
                        Pset07_Data(4) = Current_Pset_Device_Name
                        ' ToString on the action type stores the same digits that CStr would.
                        Pset07_Data(5) = Current_Pset_Vision_Act_Type.ToString()
                        ' Two fields are written as "0" ahead of "-" and "Abort", which is why
                        ' this row has eleven fields.
                        Pset07_Data(6) = "0"
                        Pset07_Data(7) = "0"
                        Pset07_Data(8) = "-"
                        Pset07_Data(9) = "Abort"
                        Pset07_Data(10) = CStr(Current_Pset_Redo_Count)
                        ' Only the eleven-field array goes to the type 6 store method.
                        Store_Pset07_Data_To_DataTable(Pset07_Data)
                        Current_Step_ID = Current_Job_Step_Count

                        ' Only vision action type 0 sets the display text, to "-".
                        Select Case Current_Pset_Vision_Act_Type
                            ' Vision action type 0 is the only value given display text. Other
                            ' values keep the earlier Current_Step_Data.
                            Case 0
                                Current_Step_Data = "-"
                        End Select

                        ' If this call is skipped because the worker is busy, the row stored above
                        ' remains in place.
                        If Not Pset_Finish_BackgroundWorker.IsBusy Then
                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                        End If
                End Select

                ' The caption is built after every Pset branch. For example, job 7 named "Base"
                ' with 12 steps shows "Job ID : 7  Job Name : Base  Step : 12 / 12".
                Job_Display_GridView.ViewCaption = "Job ID : " & Current_Job_ID.ToString() & "  Job Name : " & Current_Job_Name & "  Step : " & Current_Step_ID.ToString() & " / " & Current_Job_Step_Count.ToString()

            ' Type 5 puts a blocking permission dialog in front of the abort and continues only by
            ' the result it reports.
            Case 5
                ' The name is cleared before the dialog opens so a value left from an earlier
                ' login does not carry into this one.
                Current_Permission_User_Name = ""
                ' This uses the same constructor as the Data_Analysis button, with 12 in place of
                ' 7 and the same device, database type and language.
                Dim Permission_Form As New Permission(Station_Login_Device, 12, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                ' ShowDialog blocks this handler until the form closes.
                Permission_Form.ShowDialog()

                ' The abort runs only when Login_Signal is False once the dialog has closed. When
                ' it is True, no step, record or tool is changed and the form is just disposed.
                If Not Permission_Form.Login_Signal Then
                    ' From here on, the abort follows the same order as the type 4 branch: set the
                    ' signal, copy the user, mark the steps, then write the Pset row.
                    Abort_Signal = True
                    ' The user copied here comes from the User_ fields, not from
                    ' Current_Permission_User_Name, which was cleared before the dialog.
                    Current_User_Name = User_Name
                    Current_User_Role = User_Role
                    Current_User_Level = User_Level

                    ' Current_Step_ID is read only after the dialog closes, so the range starts
                    ' from its value at that moment.
                    For Step_Index As Integer = Current_Step_ID To Current_Job_Step_Count
                        If Last_Next_Data_Reserve Then
                            If Read_Step_Status(Current_Job_ID, Step_Index) <> 0 Then
                                ' Status 1 is written only to reserved steps whose stored status
                                ' is nonzero.
                                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 1)
                            Else
                                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                            End If
                        Else
                            ' Without reservation, every step from the current one to the last
                            ' gets status 2.
                            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                        End If
                    Next

                    ' This applies the same handling per Pset type as the abort type 4 branch,
                    ' reached only after the dialog.
                    Select Case Current_Pset_Type
                        ' Type 0 writes no result row here either, and moves straight to the last
                        ' step.
                        Case 0
                            Current_Step_ID = Current_Job_Step_Count
                            ' Current_Job_Status is also read after the dialog, so a change made
                            ' while the dialog was open affects which tools are aborted.
                            If Current_Job_Status Then
                                For Hotspot_Index As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                                    Dim Tool_Index As Integer = -1
                                    Try
                                        ' The search runs through every name without stopping, so
                                        ' the last matching index is used.
                                        For Tool_Name_Index As Integer = 0 To Tool_Name.Length - 1
                                            If Tool_Name(Tool_Name_Index) = Current_Hotspot_Tool_Name_Array(Hotspot_Index) Then
                                                Tool_Index = Tool_Name_Index
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try

                                    ' Indices outside 0 to 7, including -1, abort nothing.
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
                            ' Pset_Type02_Timer is stopped before the row is built, the same as in
                            ' type 4.
                            Pset_Type02_Timer.Enabled = False
                            Dim Pset02_Data(7) As String
                            ' An ID that is Nothing or only spaces is read from the database for
                            ' the step that was current after the dialog.
                            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset02_Data(0) = Current_Pset_Result_ID
                            Pset02_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset02_Data(2) = User_Name
                            Pset02_Data(3) = Current_Job_Code
                            Pset02_Data(4) = CStr(Current_Pset_Confirm_Type)
                            Pset02_Data(5) = "-"
                            Pset02_Data(6) = "Abort"
                            Pset02_Data(7) = CStr(Current_Pset_Redo_Count)
                            ' The row is stored before the step moves and before the confirm text
                            ' is chosen.
                            Store_Pset02_Data_To_DataTable(Pset02_Data)
                            Current_Step_ID = Current_Job_Step_Count

                            ' Confirm types outside 0 to 3 keep the earlier Current_Step_Data.
                            Select Case Current_Pset_Confirm_Type
                                Case 0
                                    Current_Step_Data = rm.GetString("Confirm_Message_0", CultureInfo)
                                Case 1
                                    Current_Step_Data = rm.GetString("Confirm_Message_1", CultureInfo)
                                Case 2
                                    Current_Step_Data = rm.GetString("Confirm_Message_2", CultureInfo)
                                Case 3
                                    Current_Step_Data = rm.GetString("Confirm_Message_3", CultureInfo)
                            End Select

                            ' A busy worker means this "Abort" run is skipped. The row is still
                            ' stored.
                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                            End If

                        Case 2
                            ' This is the nine-field row, with the data name at index 5.
                            Dim Pset03_Data(8) As String
                            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset03_Data(0) = Current_Pset_Result_ID
                            Pset03_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset03_Data(2) = User_Name
                            Pset03_Data(3) = Current_Job_Code
                            Pset03_Data(4) = CStr(Current_Pset_Data_In_Type)
                            Pset03_Data(5) = Current_Pset_Data_Name
                            Pset03_Data(6) = "-"
                            Pset03_Data(7) = "Abort"
                            Pset03_Data(8) = CStr(Current_Pset_Redo_Count)
                            Store_Pset03_Data_To_DataTable(Pset03_Data)
                            Current_Step_ID = Current_Job_Step_Count
                            ' The text box is read after the dialog has closed, so it holds
                            ' whatever the box contained at that point.
                            Current_Step_Data = Data_Input_TextEdit.Text

                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                            End If

                        Case 3
                            ' This row has eight fields, with the output type at index 4.
                            Dim Pset04_Data(7) As String
                            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset04_Data(0) = Current_Pset_Result_ID
                            Pset04_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset04_Data(2) = User_Name
                            Pset04_Data(3) = Current_Job_Code
                            Pset04_Data(4) = CStr(Current_Pset_Output_Type)
                            Pset04_Data(5) = "-"
                            Pset04_Data(6) = "Abort"
                            Pset04_Data(7) = CStr(Current_Pset_Redo_Count)
                            Store_Pset04_Data_To_DataTable(Pset04_Data)
                            Current_Step_ID = Current_Job_Step_Count

                            ' Output types 0, 2 and 4 show fixed text, while 1 and 3 come from
                            ' resources in the station culture.
                            Select Case Current_Pset_Output_Type
                                Case 0
                                    Current_Step_Data = "0"
                                Case 1
                                    Current_Step_Data = rm.GetString("Output_Message_1", CultureInfo)
                                Case 2
                                    Current_Step_Data = "ON"
                                Case 3
                                    Current_Step_Data = rm.GetString("Output_Message_3", CultureInfo)
                                Case 4
                                    Current_Step_Data = "OFF"
                            End Select

                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                            End If

                        Case 4
                            ' This row has eight fields, with the IO type at index 4.
                            Dim Pset05_Data(7) As String
                            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset05_Data(0) = Current_Pset_Result_ID
                            Pset05_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset05_Data(2) = User_Name
                            Pset05_Data(3) = Current_Job_Code
                            Pset05_Data(4) = CStr(Current_Pset_IO_Type)
                            Pset05_Data(5) = "-"
                            Pset05_Data(6) = "Abort"
                            Pset05_Data(7) = CStr(Current_Pset_Redo_Count)
                            Store_Pset05_Data_To_DataTable(Pset05_Data)
                            Current_Step_ID = Current_Job_Step_Count

                            ' Only IO types 0 and 1 change the display text.
                            Select Case Current_Pset_IO_Type
                                Case 0
                                    Current_Step_Data = "Input"
                                Case 1
                                    Current_Step_Data = "Output"
                            End Select

                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                            End If

                        Case 5
                            ' This row has eight fields, with the pick-light type at index 4.
                            Dim Pset06_Data(7) As String
                            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset06_Data(0) = Current_Pset_Result_ID
                            Pset06_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset06_Data(2) = User_Name
                            Pset06_Data(3) = Current_Job_Code
                            Pset06_Data(4) = CStr(Current_Pset_Pick_Light_Type)
                            Pset06_Data(5) = "-"
                            Pset06_Data(6) = "Abort"
                            Pset06_Data(7) = CStr(Current_Pset_Redo_Count)
                            Store_Pset06_Data_To_DataTable(Pset06_Data)
                            Current_Step_ID = Current_Job_Step_Count

                            Select Case Current_Pset_Pick_Light_Type
                                Case 0
                                    ' For example, bit 1 with a count of 4 displays "Bit 1 / 4
                                    ' pcs".
                                    Current_Step_Data = "Bit " & Current_Pset_Pick_Light_Bit_Select.ToString() & " / " & Current_Pset_Pick_Light_Count.ToString() & " pcs"
                            End Select

                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                            End If

                        Case 6
                            ' This row has eleven fields, with "0" at indices 6 and 7.
                            Dim Pset07_Data(10) As String
                            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                            End If
                            Pset07_Data(0) = Current_Pset_Result_ID
                            Pset07_Data(1) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                            Pset07_Data(2) = User_Name
                            Pset07_Data(3) = Current_Job_Code
                            Pset07_Data(4) = Current_Pset_Device_Name
                            Pset07_Data(5) = Current_Pset_Vision_Act_Type.ToString()
                            Pset07_Data(6) = "0"
                            Pset07_Data(7) = "0"
                            Pset07_Data(8) = "-"
                            Pset07_Data(9) = "Abort"
                            Pset07_Data(10) = CStr(Current_Pset_Redo_Count)
                            Store_Pset07_Data_To_DataTable(Pset07_Data)
                            Current_Step_ID = Current_Job_Step_Count

                            Select Case Current_Pset_Vision_Act_Type
                                Case 0
                                    ' Only action type 0 writes "-". Other values keep the
                                    ' previous text.
                                    Current_Step_Data = "-"
                            End Select

                            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                                Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                            End If
                    End Select

                    ' This caption is rebuilt only when the abort ran. If Login_Signal is True,
                    ' the grid caption is left unchanged.
                    Job_Display_GridView.ViewCaption = "Job ID : " & Current_Job_ID.ToString() & "  Job Name : " & Current_Job_Name & "  Step : " & Current_Step_ID.ToString() & " / " & Current_Job_Step_Count.ToString()
                End If

                ' A form shown with ShowDialog is not disposed on close, so it is released here on
                ' both outcomes.
                Permission_Form.Dispose()
        End Select
    End Sub

End Class
