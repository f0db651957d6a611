' Tile buttons and editor events here drive a job-running form through shared fields such as
' Current_Job_ID, Current_Step_ID, Current_Job_Status, Current_Pset_Result_ID and
' Current_Step_Data. Abort handlers give status 1 to the current step and to each step with no
' stored result, then give the current step status 2 and run Abort_Assembly_2 on a pool thread.
' Many buttons set status 2 and then rerun the Start handler on a background task; that handler
' picks a start step by Current_Job_Type and calls Main_Start. The Start_Assembly routines stamp a
' report id, start Pset_Finish_BackgroundWorker and branch on the first step that has no result.
' Edit and delete handlers write SQLite UPDATE statements and then rebind the step grid to
' Job_Data_DataSet.
Imports System.Data.SQLite
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports Vision_Inspection
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports HslCommunication

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Acts only when Current_Job_Status is 0; any other status returns before anything is written.
    ''' Worked example: with three steps where only step 2 has a stored result, steps 1 and 3 and
    ''' the current step all get status 1 before the current step moves to status 2.
    ''' </summary>
    Private Sub Abort_Job_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        If Current_Job_Status = 0 Then
            ' The current step is marked before the loop, so it gets status 1 even when it already
            ' has a stored result.
            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
            For i As Integer = 1 To Current_Job_Step_Count
                ' The test below reads Current_Pset_Result_ID right after this call, so each pass
                ' checks the value left for step i; a value left over from an earlier step is
                ' tested if the call does not replace it.
                read_pset_result_data_from_database(Current_Job_ID, i, Current_Pset_Result_ID)
                ' As in the Abort_Button handler, a step whose result is "" or Nothing is set to
                ' status 1.
                If Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing Then
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, i, 1)
                End If
            Next
            ' The pause falls between the status-1 writes and the status-2 write, so those writes
            ' are always issued first.
            Sleep_S(1)
        Else
            Exit Sub
        End If
        ' Abort_Assembly_2 runs on a pool thread so the click returns at once; it starts only
        ' after the status-2 write has been issued.
        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 2)
        Task.Factory.StartNew(Sub()
                                  Abort_Assembly_2()
                              End Sub)
    End Sub
    ''' <summary>
    ''' Its body matches Abort_Job_Button's line for line, so a change to one button's abort
    ''' behaviour must be made in both to keep them the same.
    ''' </summary>
    Private Sub Abort_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        If Current_Job_Status = 0 Then
            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
            For i As Integer = 1 To Current_Job_Step_Count
                read_pset_result_data_from_database(Current_Job_ID, i, Current_Pset_Result_ID)
                If Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing Then
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, i, 1)
                End If
            Next
            Sleep_S(1)
        Else
            Exit Sub
        End If
        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 2)
        Task.Factory.StartNew(Sub()
                                  Abort_Assembly_2()
                              End Sub)
    End Sub
    ''' <summary>
    ''' The status-4 write and Abort_Assembly_2 run as separate tasks with no ordering between them,
    ''' so Abort_Assembly_2 may start before status 4 is stored.
    ''' </summary>
    Private Sub Start_Retest_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Task.Factory.StartNew(Sub()
                                  Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 4)
                              End Sub)
        Task.Factory.StartNew(Sub()
                                  Abort_Assembly_2()
                              End Sub)
    End Sub
    ''' <summary>
    ''' Several handlers call this method through Task.Factory.StartNew, so it often runs off the UI
    ''' thread; that is why every visibility change goes through Run_On_UI_Thread. Type-4 jobs only
    ''' reveal retest controls. Other types first check the hotspot queue, then choose a start step
    ''' and call Main_Start.
    ''' </summary>
    Private Sub Start_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Dim i_temp1 As Short
        ' i_temp1 is read once from DEFAULT_MODULE_ENABLE; 1 shows the Else_Text tile, 2 the Skip
        ' tile, 3 both Jump tiles.
        i_temp1 = DEFAULT_MODULE_ENABLE

Get_Start_Step_Id:
        If Current_Job_Type = 4 Then
            Run_On_UI_Thread(Sub() Retest_Option_TileContainer.Visible = True)
            Select Case i_temp1
                Case 1 '启用FailStep
                    Run_On_UI_Thread(Sub() Else_Text_Button_TileItem.Visible = True)
                Case 2 '启用Skip
                    Run_On_UI_Thread(Sub() Skip_Button_TileItem.Visible = True)
                Case 3 '启用Jump
                    Run_On_UI_Thread(Sub() Jump_Forward_Button_TileItem.Visible = True)
                    Run_On_UI_Thread(Sub() Jump_Back_Button_TileItem.Visible = True)
                ' Values 4 to 7 leave only the retest container visible.
                Case 4, 5, 6, 7
                Case Else
                    GoTo Get_Start_Step_Id
            End Select
            ' A type-4 job never reaches Main_Start from this handler.
            Exit Sub
        End If

        ' Select Case True runs the first Case whose expression is True. If the current hotspot is
        ' already queued, this click takes it out with Remove_From_SeqQueue and runs
        ' Abort_Assembly_4 instead of starting the job.
        Select Case True
            Case seqqueue.Contains(Current_Hotspot)
                Remove_From_SeqQueue(Current_Hotspot)
                Abort_Assembly_4()
                Exit Sub

            Case Else
        End Select

        '每次开始时，会判断启用状态
        Abort_Signal = False
get_current_start_step_id:
        ' Type 0 reads the stored start step and keeps it only inside 1..Current_Job_Step_Count.
        ' Example: with 5 steps, a stored 0 or 6 falls back to Current_Job_Start_Step_ID, and a
        ' stored 3 is kept.
        If Current_Job_Type = 0 Then
            read_job_start_step_from_database(Current_Job_ID, Current_Step_ID)
            If Current_Step_ID > 0 And Current_Step_ID <= Current_Job_Step_Count Then
            Else
                Current_Step_ID = Current_Job_Start_Step_ID
            End If
        ElseIf Current_Job_Type = 1 Then
            ' Type 1 keeps the current step when it lies in 1..Current_Job_Step_Count. Otherwise
            ' it resets it to 1 and runs the check again. Example: with 4 steps, a current step of
            ' 7 becomes 1 and a current step of 3 stays 3.
            If Current_Step_ID > Current_Job_Step_Count Then
                Current_Step_ID = 1
                GoTo get_current_start_step_id
            ElseIf Current_Step_ID < 1 Then
                Current_Step_ID = 1
                GoTo get_current_start_step_id
            Else
            End If
        Else
            ' Every remaining type except 4, which returned above, always starts at step 1.
            Current_Step_ID = 1
        End If

        ' Main_Start runs on whichever thread called this handler, which is a pool thread when the
        ' call came through a task.
        Main_Start()
    End Sub
    ''' <summary>
    ''' When called from a worker thread, Control.Invoke runs the action on the form's thread and
    ''' the caller waits until it finishes. When already on the UI thread, the action simply runs
    ''' inline.
    ''' </summary>
    Private Sub Run_On_UI_Thread(ui_action As Action)
        If Me.InvokeRequired Then
            Me.Invoke(ui_action)
        Else
            ui_action()
        End If
    End Sub
    Private Sub Clear_Step_Data()
        Group_Step_Data = ""
        '组合站
    End Sub
    Private Sub Stop_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        ' This handler only raises Abort_Signal, and the Start handler sets it back to False on
        ' every start, so a stop request lasts only until the next start.
        Abort_Signal = True

    End Sub
    Private Sub Abort_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        ' Current_Step_Data holds the abort command before Device_Operation is called, so the
        ' shared field already carries it when that call runs.
        Current_Step_Data = String_Structure.Abort_Command
        Device_Operation()
    End Sub
    Private Sub Fail_Step_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub
    Private Sub Skip_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub
    Private Sub Jump_Back_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub
    Private Sub Jump_Forward_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub
    Private Sub Confirm_Step_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub


    Private Sub Continue_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub
    Private Sub Reset_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub
    Private Sub Pass_Step_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub


    ''' <summary>
    ''' Each run stamps a fresh report id from the clock and starts the background worker. It then
    ''' scans the steps in order for the first one with no stored result, records it as
    ''' Current_Step_ID, branches on its Pset_Type and stops scanning. Afterwards, status 2 ends the
    ''' run, Pset_Type 5 restarts it, and anything else sets status 2, logs and waits for the
    ''' worker.
    ''' </summary>
    Private Sub Start_Assembly_1()
        Dim i As Integer
MainFlag:
        Current_Report_ID = Str_Data_Conversion(DateTime.Now, Table_Report_ID_Format)
        ' BackgroundWorker.RunWorkerAsync throws InvalidOperationException while the worker is
        ' still busy, so each entry here needs the worker idle, including the jump back to
        ' MainFlag.
        Pset_Finish_BackgroundWorker.RunWorkerAsync(DX_BackgroundWorker_Argument)
        For i = 1 To Current_Job_Step_Count
            read_pset_result_data_from_database(Current_Job_ID, i, Current_Pset_Result_ID)
jmp1:
            ' If every step already has a result, the loop finishes without assigning
            ' Current_Step_ID or Current_Pset_Type, and the tests after the loop use whatever
            ' values those fields held before.
            If Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing Then
                Current_Step_ID = i
get_current_pset_type:
                ' Current_Job_Steps is indexed by step number, so it must have entries for 1
                ' through Current_Job_Step_Count.
                Current_Pset_Type = Current_Job_Steps(i).Pset_Type
                Select Case Current_Pset_Type
                    Case 0 'Pset01 组合站
                    Case 1 'Pset02 写入
                        '2 ————————温度
                        '3 ————————电压
                        '4 ————————电流
                        '5 ————————电阻
                        '6 ————————比特流
                        '7 ————————ASCII码
                        '8 ————————十进制数组
                        '9 ————————十六进制数组
                        '10 ———————二进制数组
                        '11 ———————用户自定义
                        Group_Step_Data = ""
get_current_pset_io_type:
                        ' Current_Pset_IO_Type is not assigned in this method, so it must already
                        ' hold this step's IO type. Only IO type 6 copies the Form_PLC_Write label
                        ' text into Group_Step_Data; every other value leaves it empty.
                        Select Case Current_Pset_IO_Type
                            Case 0
                            Case 1, 2, 3, 4, 11, 5
                            Case 6
                                Group_Step_Data = Form_PLC_Write.Set_Bit_Text_LabelControl.Text
                            Case Else
                                Exit Select
                        End Select
                    Case 2 'Pset03 读取
                    Case 3 'Pset04 判断 依次 完成
                    Case 4 'Pset05 脚本
                    Case 5 'Pset06 等待
                    Case 6 'Pset07 关键操作
                End Select
                ' Only the first pending step is handled per run; later pending steps wait for the
                ' next pass.
                Exit For
            Else
                Continue For
            End If
        Next

        ' Status 2 ends the run with no retry and no log entry.
        If Current_Job_Status = 2 Then
            Exit Sub
        ElseIf Current_Pset_Type = 5 Then
            ' A Pset_Type 5 step makes the last step current and gives it status 1, then the whole
            ' routine repeats from MainFlag with a new report id and a new worker start. Example:
            ' with 4 steps, step 4 gets status 1.
            Current_Step_ID = Current_Job_Step_Count
            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
            GoTo MainFlag
        Else
            ' Other step types close the run with status 2. A failure while writing the log line
            ' is shown in a message box and does not stop the method.
            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 2)
            Try
                logger.Info(Current_User_Name & ": Abort Job " & Current_Job_ID.ToString)
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show("TELVIRIX: " & ex.Message)
            End Try
            ' Polls every 50 ms until Pset_Finish_BackgroundWorker reports IsBusy, and only then
            ' returns.
            While Not (Pset_Finish_BackgroundWorker.IsBusy)
                If Pset_Finish_BackgroundWorker.IsBusy Then
                    Exit While
                End If
                Sleep_MS(50)
            End While
        End If
    End Sub

    ''' <summary>
    ''' Start_Assembly_2 through Start_Assembly_8 share this body. After the report id is stamped
    ''' and the worker started, the loop jumps straight into the type dispatch at the first step
    ''' with no result. If every step has one, control falls through to PsetStart and step 1 is
    ''' used. Example: with 3 steps where steps 1 and 2 have results, step 3 is dispatched; if all 3
    ''' have results, step 1 is.
    ''' </summary>
    Private Sub Start_Assembly_2()
        Dim i As Integer
MainFlag:
        Current_Report_ID = Str_Data_Conversion(DateTime.Now, Table_Report_ID_Format)
        Pset_Finish_BackgroundWorker.RunWorkerAsync(DX_BackgroundWorker_Argument)
        For i = 1 To Current_Job_Step_Count
            read_pset_result_data_from_database(Current_Job_ID, i, Current_Pset_Result_ID)
jmp1:
            If Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing Then
                Current_Step_ID = i
                ' Jumping out of the loop skips PsetStart, so the pending step found here is not
                ' overwritten by the reset to step 1.
                GoTo get_current_pset_type
            Else
                Continue For
            End If
        Next
PsetStart:
        ' Current_Pset_Type is cleared to 0 and then immediately replaced by step 1's own type
        ' below.
        Current_Step_ID = 1
        Current_Pset_Type = 0
get_current_pset_type:
        Current_Pset_Type = Current_Job_Steps(Current_Step_ID).Pset_Type
        Select Case Current_Pset_Type
            Case 0 'Pset01 组合站
            Case 1 'Pset02 写入
                '2 ————————温度
                '3 ————————电压
                '4 ————————电流
                '5 ————————电阻
                '6 ————————比特流
                '7 ————————ASCII码
                '8 ————————十进制数组
                '9 ————————十六进制数组
                '10 ———————二进制数组
                '11 ———————用户自定义
                Group_Step_Data = ""
get_current_pset_io_type:
                ' As in Start_Assembly_1, only IO type 6 fills Group_Step_Data from the
                ' Form_PLC_Write label, and Current_Pset_IO_Type must already be set by the
                ' caller.
                Select Case Current_Pset_IO_Type
                    Case 0
                    Case 1, 2, 3, 4, 11, 5
                    Case 6
                        Group_Step_Data = Form_PLC_Write.Set_Bit_Text_LabelControl.Text
                    Case Else
                        Exit Select
                End Select
            Case 2 'Pset03 读取
            Case 3 'Pset04 判断 依次 完成
            Case 4 'Pset05 脚本
            Case 5 'Pset06 等待
            Case 6 'Pset07 关键操作
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as Start_Assembly_2: dispatch on the first step with no stored result, or on step
    ''' 1 when none is pending.
    ''' </summary>
    Private Sub Start_Assembly_3()
        Dim i As Integer
MainFlag:
        Current_Report_ID = Str_Data_Conversion(DateTime.Now, Table_Report_ID_Format)
        Pset_Finish_BackgroundWorker.RunWorkerAsync(DX_BackgroundWorker_Argument)
        For i = 1 To Current_Job_Step_Count
            read_pset_result_data_from_database(Current_Job_ID, i, Current_Pset_Result_ID)
jmp1:
            If Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing Then
                Current_Step_ID = i
                GoTo get_current_pset_type
            Else
                Continue For
            End If
        Next
PsetStart:
        Current_Step_ID = 1
        Current_Pset_Type = 0
get_current_pset_type:
        Current_Pset_Type = Current_Job_Steps(Current_Step_ID).Pset_Type
        Select Case Current_Pset_Type
            Case 0 'Pset01 组合站
            Case 1 'Pset02 写入
                '2 ————————温度
                '3 ————————电压
                '4 ————————电流
                '5 ————————电阻
                '6 ————————比特流
                '7 ————————ASCII码
                '8 ————————十进制数组
                '9 ————————十六进制数组
                '10 ———————二进制数组
                '11 ———————用户自定义
                Group_Step_Data = ""
get_current_pset_io_type:
                Select Case Current_Pset_IO_Type
                    Case 0
                    Case 1, 2, 3, 4, 11, 5
                    Case 6
                        Group_Step_Data = Form_PLC_Write.Set_Bit_Text_LabelControl.Text
                    Case Else
                        Exit Select
                End Select
            Case 2 'Pset03 读取
            Case 3 'Pset04 判断 依次 完成
            Case 4 'Pset05 脚本
            Case 5 'Pset06 等待
            Case 6 'Pset07 关键操作
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as Start_Assembly_2; the worker must be idle on entry because RunWorkerAsync is
    ''' called first.
    ''' </summary>
    Private Sub Start_Assembly_4()
        Dim i As Integer
MainFlag:
        Current_Report_ID = Str_Data_Conversion(DateTime.Now, Table_Report_ID_Format)
        Pset_Finish_BackgroundWorker.RunWorkerAsync(DX_BackgroundWorker_Argument)
        For i = 1 To Current_Job_Step_Count
            read_pset_result_data_from_database(Current_Job_ID, i, Current_Pset_Result_ID)
jmp1:
            If Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing Then
                Current_Step_ID = i
                GoTo get_current_pset_type
            Else
                Continue For
            End If
        Next
PsetStart:
        Current_Step_ID = 1
        Current_Pset_Type = 0
get_current_pset_type:
        Current_Pset_Type = Current_Job_Steps(Current_Step_ID).Pset_Type
        Select Case Current_Pset_Type
            Case 0 'Pset01 组合站
            Case 1 'Pset02 写入
                '2 ————————温度
                '3 ————————电压
                '4 ————————电流
                '5 ————————电阻
                '6 ————————比特流
                '7 ————————ASCII码
                '8 ————————十进制数组
                '9 ————————十六进制数组
                '10 ———————二进制数组
                '11 ———————用户自定义
                Group_Step_Data = ""
get_current_pset_io_type:
                Select Case Current_Pset_IO_Type
                    Case 0
                    Case 1, 2, 3, 4, 11, 5
                    Case 6
                        Group_Step_Data = Form_PLC_Write.Set_Bit_Text_LabelControl.Text
                    Case Else
                        Exit Select
                End Select
            Case 2 'Pset03 读取
            Case 3 'Pset04 判断 依次 完成
            Case 4 'Pset05 脚本
            Case 5 'Pset06 等待
            Case 6 'Pset07 关键操作
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as Start_Assembly_2; all seven copies must be edited together to keep them the
    ''' same.
    ''' </summary>
    Private Sub Start_Assembly_5()
        Dim i As Integer
MainFlag:
        Current_Report_ID = Str_Data_Conversion(DateTime.Now, Table_Report_ID_Format)
        Pset_Finish_BackgroundWorker.RunWorkerAsync(DX_BackgroundWorker_Argument)
        For i = 1 To Current_Job_Step_Count
            read_pset_result_data_from_database(Current_Job_ID, i, Current_Pset_Result_ID)
jmp1:
            If Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing Then
                Current_Step_ID = i
                GoTo get_current_pset_type
            Else
                Continue For
            End If
        Next
PsetStart:
        Current_Step_ID = 1
        Current_Pset_Type = 0
get_current_pset_type:
        Current_Pset_Type = Current_Job_Steps(Current_Step_ID).Pset_Type
        Select Case Current_Pset_Type
            Case 0 'Pset01 组合站
            Case 1 'Pset02 写入
                '2 ————————温度
                '3 ————————电压
                '4 ————————电流
                '5 ————————电阻
                '6 ————————比特流
                '7 ————————ASCII码
                '8 ————————十进制数组
                '9 ————————十六进制数组
                '10 ———————二进制数组
                '11 ———————用户自定义
                Group_Step_Data = ""
get_current_pset_io_type:
                Select Case Current_Pset_IO_Type
                    Case 0
                    Case 1, 2, 3, 4, 11, 5
                    Case 6
                        Group_Step_Data = Form_PLC_Write.Set_Bit_Text_LabelControl.Text
                    Case Else
                        Exit Select
                End Select
            Case 2 'Pset03 读取
            Case 3 'Pset04 判断 依次 完成
            Case 4 'Pset05 脚本
            Case 5 'Pset06 等待
            Case 6 'Pset07 关键操作
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as Start_Assembly_2, including the fallback to step 1 when every step has a
    ''' result.
    ''' </summary>
    Private Sub Start_Assembly_6()
        Dim i As Integer
MainFlag:
        Current_Report_ID = Str_Data_Conversion(DateTime.Now, Table_Report_ID_Format)
        Pset_Finish_BackgroundWorker.RunWorkerAsync(DX_BackgroundWorker_Argument)
        For i = 1 To Current_Job_Step_Count
            read_pset_result_data_from_database(Current_Job_ID, i, Current_Pset_Result_ID)
jmp1:
            If Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing Then
                Current_Step_ID = i
                GoTo get_current_pset_type
            Else
                Continue For
            End If
        Next
PsetStart:
        Current_Step_ID = 1
        Current_Pset_Type = 0
get_current_pset_type:
        Current_Pset_Type = Current_Job_Steps(Current_Step_ID).Pset_Type
        Select Case Current_Pset_Type
            Case 0 'Pset01 组合站
            Case 1 'Pset02 写入
                '2 ————————温度
                '3 ————————电压
                '4 ————————电流
                '5 ————————电阻
                '6 ————————比特流
                '7 ————————ASCII码
                '8 ————————十进制数组
                '9 ————————十六进制数组
                '10 ———————二进制数组
                '11 ———————用户自定义
                Group_Step_Data = ""
get_current_pset_io_type:
                Select Case Current_Pset_IO_Type
                    Case 0
                    Case 1, 2, 3, 4, 11, 5
                    Case 6
                        Group_Step_Data = Form_PLC_Write.Set_Bit_Text_LabelControl.Text
                    Case Else
                        Exit Select
                End Select
            Case 2 'Pset03 读取
            Case 3 'Pset04 判断 依次 完成
            Case 4 'Pset05 脚本
            Case 5 'Pset06 等待
            Case 6 'Pset07 关键操作
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as Start_Assembly_2; Group_Step_Data is emptied for each write-type step before IO
    ''' type 6 refills it.
    ''' </summary>
    Private Sub Start_Assembly_7()
        Dim i As Integer
MainFlag:
        Current_Report_ID = Str_Data_Conversion(DateTime.Now, Table_Report_ID_Format)
        Pset_Finish_BackgroundWorker.RunWorkerAsync(DX_BackgroundWorker_Argument)
        For i = 1 To Current_Job_Step_Count
            read_pset_result_data_from_database(Current_Job_ID, i, Current_Pset_Result_ID)
jmp1:
            If Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing Then
                Current_Step_ID = i
                GoTo get_current_pset_type
            Else
                Continue For
            End If
        Next
PsetStart:
        Current_Step_ID = 1
        Current_Pset_Type = 0
get_current_pset_type:
        Current_Pset_Type = Current_Job_Steps(Current_Step_ID).Pset_Type
        Select Case Current_Pset_Type
            Case 0 'Pset01 组合站
            Case 1 'Pset02 写入
                '2 ————————温度
                '3 ————————电压
                '4 ————————电流
                '5 ————————电阻
                '6 ————————比特流
                '7 ————————ASCII码
                '8 ————————十进制数组
                '9 ————————十六进制数组
                '10 ———————二进制数组
                '11 ———————用户自定义
                Group_Step_Data = ""
get_current_pset_io_type:
                Select Case Current_Pset_IO_Type
                    Case 0
                    Case 1, 2, 3, 4, 11, 5
                    Case 6
                        Group_Step_Data = Form_PLC_Write.Set_Bit_Text_LabelControl.Text
                    Case Else
                        Exit Select
                End Select
            Case 2 'Pset03 读取
            Case 3 'Pset04 判断 依次 完成
            Case 4 'Pset05 脚本
            Case 5 'Pset06 等待
            Case 6 'Pset07 关键操作
        End Select
    End Sub
    ''' <summary>
    ''' Same flow as Start_Assembly_2, reading the step type from Current_Job_Steps by step number.
    ''' </summary>
    Private Sub Start_Assembly_8()
        Dim i As Integer
MainFlag:
        Current_Report_ID = Str_Data_Conversion(DateTime.Now, Table_Report_ID_Format)
        Pset_Finish_BackgroundWorker.RunWorkerAsync(DX_BackgroundWorker_Argument)
        For i = 1 To Current_Job_Step_Count
            read_pset_result_data_from_database(Current_Job_ID, i, Current_Pset_Result_ID)
jmp1:
            If Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing Then
                Current_Step_ID = i
                GoTo get_current_pset_type
            Else
                Continue For
            End If
        Next
PsetStart:
        Current_Step_ID = 1
        Current_Pset_Type = 0
get_current_pset_type:
        Current_Pset_Type = Current_Job_Steps(Current_Step_ID).Pset_Type
        Select Case Current_Pset_Type
            Case 0 'Pset01 组合站
            Case 1 'Pset02 写入
                '2 ————————温度
                '3 ————————电压
                '4 ————————电流
                '5 ————————电阻
                '6 ————————比特流
                '7 ————————ASCII码
                '8 ————————十进制数组
                '9 ————————十六进制数组
                '10 ———————二进制数组
                '11 ———————用户自定义
                Group_Step_Data = ""
get_current_pset_io_type:
                Select Case Current_Pset_IO_Type
                    Case 0
                    Case 1, 2, 3, 4, 11, 5
                    Case 6
                        Group_Step_Data = Form_PLC_Write.Set_Bit_Text_LabelControl.Text
                    Case Else
                        Exit Select
                End Select
            Case 2 'Pset03 读取
            Case 3 'Pset04 判断 依次 完成
            Case 4 'Pset05 脚本
            Case 5 'Pset06 等待
            Case 6 'Pset07 关键操作
        End Select
    End Sub

    ''' <summary>
    ''' Saves the Pset01 editor fields for Current_Preview_Job_Id and Current_Step_ID. It then marks
    ''' that grid row "waiting" and copies its status to the search table. Finally it swaps the
    ''' grid's data to Job_Data_DataSet and starts the retest and ribbon handlers on tasks. Each
    ''' database failure is logged and the method carries on.
    ''' </summary>
    Private Sub Edit_Pset01_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Dim i As Integer

        ' The combination text is copied from the data memo first, because the UPDATE below reads
        ' Combination_Text_MemoEdit.
        Combination_Text_MemoEdit.Text = Pset_Type01_Data_MemoEdit.Text

        ' Text fields pass through Convert_Sql_Text, or have each ' doubled to '' by Replace,
        ' before they are quoted. CheckState values are concatenated as their numbers: Unchecked
        ' 0, Checked 1, Indeterminate 2.
        Edit_Pset01_SQL = "Update " & Current_Pset01_Table & " Set " &
            "Name " & "='" & Convert_Sql_Text(Pset_Type01_Name_TextEdit.Text) & "' , " &
            "Group_Combination " & "='" & Convert_Sql_Text(Combination_Text_MemoEdit.Text) & "' , " &
            "Description " & "='" & Replace(Pset_Type01_Description_TextEdit.Text, "'", "''") & "' , " &
            "Report_Flag " & "='" & Report_Flag_CheckEdit.CheckState & "' , " &
            "Hotspot_Flag " & "='" & Hotspot_Flag_CheckEdit.CheckState & "' , " &
            "Need_login01 =" & Need_login01_CheckEdit.CheckState & "," & " " &
            "Need_Login_Operator01 = '" & Replace(Convert.ToString(Login_Operator01_LookUpEdit.EditValue), "'", "''") & "'," & " " &
            "Need_Login02 =" & Need_login02_CheckEdit.CheckState & "," & " " &
            "Need_Login_Operator02 = '" & Replace(Convert.ToString(Login_Operator02_LookUpEdit.EditValue), "'", "''") & "'" & " " &
            " Where Job_id=" & Current_Preview_Job_Id & " And " & " Step_id=" & Current_Step_ID
        Try
            operate_sqlite(Data_String, Edit_Pset01_SQL, sqlitedbpath)

        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try

        Dim rows As DataRowCollection = Current_Job_Table_DataSet.Tables(0).Rows
        ' DataRowCollection.Find needs a primary key on the table and returns Nothing when no row
        ' has this step id. The assignment on the next line then throws.
        Dim dr01 As DataRow = rows.Find(Current_Step_ID)
        dr01("Step_Status_Name") = "waiting"

        ' The same string variable is reused for the search-table UPDATE. Status is written back
        ' exactly as the row holds it; only Step_Status_Name changes.
        Edit_Pset01_SQL = "Update " & Current_Job_Search_Table & " Set " &
            "Step_Status_Name" & "='" & dr01("Step_Status_Name") & "' , " &
            "Status " & "='" & dr01("Status") & "' " &
            " Where Job_id=" & Current_Preview_Job_Id & " And " & " Step_id=" & Current_Step_ID
        Try
            operate_sqlite(Data_String, Edit_Pset01_SQL, sqlitedbpath)

        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try

        Dim new_edit_pset_table_dataset As New DataSet

        Try
            operate_sqlite(Data_String, Edit_Pset01_SQL, sqlitedbpath)
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try


        Add_New_Step_TileItem.Visible = True
        Unselect_Pset_Button_TileItem.Visible = False

        ' The old table is disposed and removed before Job_Data_DataSet takes its place. The
        ' binding source is repointed before RefreshData, so the grid redraws from the new table.
        Current_Job_Table_DataSet.Tables(0).Dispose()
        Current_Job_Table_DataSet.Tables.Clear()
        Current_Job_Table_DataSet = Job_Data_DataSet
        Group_Step_BindingSource.DataSource = Current_Job_Table_DataSet.Tables(0)
        Group_Step_GridView.RefreshData()
        ' The retest and ribbon handlers run on separate pool threads, with no order between them
        ' or with this method's end.
        Task.Factory.StartNew(Sub()
                                  Start_Retest_Button_TileItem_ItemClick(sender, e)
                              End Sub)
        Task.Factory.StartNew(Sub()
                                  Add_Step_Ribbon_MouseClick(sender)
                              End Sub)
    End Sub
    Dim Pset01_Command_String As String

    ''' <summary>
    ''' Starts True, and Run_Pset01_Command_Button sets it True again; no code in this class sets it
    ''' to False.
    ''' </summary>
    Dim Pset01_Command_Active As Boolean = True
    ''' <summary>
    ''' Checks the "Pset01 Move Step" permission, gives the current step status 2, then reruns the
    ''' Start handler on a pool thread so the start-step choice runs again.
    ''' </summary>
    Private Sub Synch_Control_Command_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

        Get_Access_Permission("Pset01 Move Step")

        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 2)
        Task.Factory.StartNew(Sub()
                                  Start_Button_TileItem_ItemClick(sender, e)
                              End Sub)
    End Sub
    ''' <summary>
    ''' Same steps as the synchronous button: permission check, status 2, then the Start handler on
    ''' a task.
    ''' </summary>
    Private Sub Asyn_Control_Command_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Get_Access_Permission("Pset01 Move Step")

        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 2)
        Task.Factory.StartNew(Sub()
                                  Start_Button_TileItem_ItemClick(sender, e)
                              End Sub)
    End Sub

    ''' <summary>
    ''' Uses Current_Pset_Sequence_Id, not Current_Step_ID, both to find the grid row and in the
    ''' WHERE clause. The step is marked deleted with Status -1, and the grid is then rebound the
    ''' same way as after an edit.
    ''' </summary>
    Private Sub Del_Pset01_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Dim rows As DataRowCollection = Current_Job_Table_DataSet.Tables(0).Rows
        Dim dr01 As DataRow = rows.Find(Current_Pset_Sequence_Id)
        dr01("Step_Status_Name") = "deleted"

        Edit_Pset01_SQL = "Update " & Current_Job_Search_Table & " Set " &
            "Step_Status_Name ='deleted' , " &
            "Status =-1" &
            " Where Job_id=" & Current_Preview_Job_Id & " And " & "Step_id=" & Current_Pset_Sequence_Id
        Try
            operate_sqlite(Data_String, Edit_Pset01_SQL, sqlitedbpath)
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try

        Dim new_edit_pset_table_dataset As New DataSet

        Try
            operate_sqlite(Data_String, Edit_Pset01_SQL, sqlitedbpath)
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try

        Add_New_Step_TileItem.Visible = True
        Unselect_Pset_Button_TileItem.Visible = False

        Current_Job_Table_DataSet.Tables(0).Dispose()
        Current_Job_Table_DataSet.Tables.Clear()
        Current_Job_Table_DataSet = Job_Data_DataSet
        Group_Step_BindingSource.DataSource = Current_Job_Table_DataSet.Tables(0)
        Group_Step_GridView.RefreshData()
        Task.Factory.StartNew(Sub()
                                  Start_Retest_Button_TileItem_ItemClick(sender, e)
                              End Sub)
        Task.Factory.StartNew(Sub()
                                  Add_Step_Ribbon_MouseClick(sender)
                              End Sub)
    End Sub
    ''' <summary>
    ''' Same permission, status-2 write and background restart as the two control-command buttons.
    ''' </summary>
    Private Sub Run_Pset01_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

        Get_Access_Permission("Pset01 Move Step")

        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 2)
        Task.Factory.StartNew(Sub()
                                  Start_Button_TileItem_ItemClick(sender, e)
                              End Sub)
    End Sub


    Private Sub Tool_Name_TextEdit_EditValueChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Turns the entry into exactly four ':'-separated parts, and empty parts become "All".
    ''' Example: "A::C" gives {"A","All","C","All"} and the box shows "A:All:C:All". "a:b:c:d:e" is
    ''' cut to "a:b:c:d". The single word "All" is kept as a one-item array and the text is left as
    ''' typed.
    ''' </summary>
    Private Sub Tool_Name_TextEdit_Validating(sender As Object, e As CancelEventArgs) Handles Tool_Name_TextEdit.Validating
        Dim i_current_tool_name_array(-1) As String
        Dim i As Integer
        If Tool_Name_TextEdit.Text = "All" Then
            Tool_Name = New String() {"All"}
            Exit Sub
        End If
get_i_current_tool_name_array:
        split_string(Tool_Name_TextEdit.Text, i_current_tool_name_array, ":")
        ' ReDim Preserve to index 3 keeps the first four parts and adds Nothing entries when there
        ' are fewer. Len of Nothing is 0, so the loop below turns those entries into "All".
        ReDim Preserve i_current_tool_name_array(3)
        For i = 0 To 3
            If Len(i_current_tool_name_array(i)) = 0 Then
                i_current_tool_name_array(i) = "All"
            End If
        Next
        Tool_Name = i_current_tool_name_array
        ' Each assignment to Text changes EditValue and raises EditValueChanged, so the alias
        ' rebuild below runs once for each assignment in this rebuild.
        Tool_Name_TextEdit.Text = ""
        For i = 0 To 3
            If i < 3 Then
                Tool_Name_TextEdit.Text = Tool_Name_TextEdit.Text & i_current_tool_name_array(i) & ":"
            Else
                Tool_Name_TextEdit.Text = Tool_Name_TextEdit.Text & i_current_tool_name_array(i)
            End If
        Next
    End Sub

    Private Sub Group_Step_GridView_RowClick(sender As Object, e As RowClickEventArgs) Handles Group_Step_GridView.RowClick
        ' GetFocusedRowCellValue returns an Object, which is converted implicitly to the type of
        ' Current_Step_ID.
        Current_Step_ID = Group_Step_GridView.GetFocusedRowCellValue("Step_ID")

    End Sub

    ''' <summary>
    ''' Rebuilds Tool_Name_Alias from Tool_Name and then calls Device_Operation. An "All" part
    ''' becomes an alias whose Slot, Station and alias are all "All". Any other part reads stored
    ''' JSON and deserializes it on the grid's thread. A part with no stored data keeps an empty new
    ''' alias object.
    ''' </summary>
    Private Sub Tool_Name_TextEdit_EditValueChanged_1(sender As Object, e As EventArgs) Handles Tool_Name_TextEdit.EditValueChanged
        Tool_Name_Alias.Clear()
        Dim i_current_pset_result As String
        Dim cls_current_pset_result As cls_Pset02 = New cls_Pset02

        For Each item_tool_name As String In Tool_Name
            Dim temp_cls_tool_name_alias As cls_Tool_Name_Alias = New cls_Tool_Name_Alias
            If item_tool_name = "All" Then
                temp_cls_tool_name_alias.Slot = item_tool_name
                temp_cls_tool_name_alias.Station = item_tool_name
                temp_cls_tool_name_alias.Tool_Name_Alias = item_tool_name
            Else
                read_tool_name_alias_data_from_database(item_tool_name, i_current_pset_result)
                Tool_Name_Alias_DataGridView.InvokeIfRequired(
               Sub()
                   ' In Visual Basic, comparing a String to Nothing with = is also True for "", so
                   ' an empty result is skipped the same way as a missing one.
                   If Not (i_current_pset_result = Nothing) Then
                       temp_cls_tool_name_alias = json_convert_deserialize_string_to_object_by_class(i_current_pset_result, temp_cls_tool_name_alias)
                   End If
               End Sub)
            End If
            Tool_Name_Alias.Tool_Name_Alias_List.Add(temp_cls_tool_name_alias)
        Next

        Device_Operation()
    End Sub
    ''' <summary>
    ''' Splits the text on ";" and converts each piece to Integer. Example: "1;2;x" fails at "x",
    ''' and "1;;2" fails at the empty piece. On a failure the user is asked for new text. If the
    ''' reply matches an invalid file-name character, the handler shows a message and stops.
    ''' Otherwise the reply replaces the memo text and the whole check starts again.
    ''' </summary>
    Private Sub Combination_Text_MemoEdit_Validating(sender As Object, e As CancelEventArgs) Handles Combination_Text_MemoEdit.Validating
        Dim temp_str_array() As String

Get_String_Data:
        split_string(Combination_Text_MemoEdit.Text, temp_str_array, ";")
        Dim i As Integer
        Dim s As String
        For Each item As String In temp_str_array
            Try
                i = item
            Catch ex As Exception
                logger.Error(ex.ToString)
                s = Input_Message_TextBox("Wrong Input!" & vbCrLf & ex.Message, "Please Input Integer Only")

                If System.IO.Path.GetInvalidFileNameChars().Contains(s) Then
                    MessageBox.Show("Failed!", " Please re-input without special character")
                    Group_Step_GridView.RefreshData()
                    Exit Sub
                Else
                    Combination_Text_MemoEdit.Text = s
                    GoTo Get_String_Data
                End If
            End Try
        Next


    End Sub
    Private Sub Pset_Type01_Data_MemoEdit_Validating(sender As Object, e As CancelEventArgs) Handles Pset_Type01_Data_MemoEdit.Validating
    End Sub
    Private Sub Pset_Type01_Data_MemoEdit_EditValueChanged(sender As Object, e As EventArgs) Handles Pset_Type01_Data_MemoEdit.EditValueChanged
    End Sub
    Private Sub Pset_Type01_Data_MemoEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type01_Data_MemoEdit.Leave
    End Sub

    ''' <summary>
    ''' Current_Step_Data takes the memo text before anything runs. The retest and Start handlers
    ''' then run as two unordered tasks after the status-2 write.
    ''' </summary>
    Private Sub Combination_Pset_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Get_Access_Permission("Pset01")
        Current_Step_Data = Pset_Type01_Data_MemoEdit.Text
        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 2)
        Task.Factory.StartNew(Sub()
                                  Start_Retest_Button_TileItem_ItemClick(sender, e)
                              End Sub)
        Task.Factory.StartNew(Sub()
                                  Start_Button_TileItem_ItemClick(sender, e)
                              End Sub)
    End Sub

    ''' <summary>
    ''' Sets Pset01_Command_Active before the status-2 write, so the restarted flow sees it as True.
    ''' </summary>
    Private Sub Run_Pset01_Command_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

        Get_Access_Permission("Pset01 Edit")

        Pset01_Command_Active = True

        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 2)
        Task.Factory.StartNew(Sub()
                                  Start_Button_TileItem_ItemClick(sender, e)
                              End Sub)
    End Sub

    ''' <summary>
    ''' Shows the command editing panel and tile group and hides the add tile. The status write uses
    ''' Current_Current_Step_Id, not Current_Step_ID.
    ''' </summary>
    Private Sub Run_Pset01_Command_Text_Label_ItemClick(sender As Object, e As TileItemEventArgs)

        Get_Access_Permission("Pset01 Edit")

        Add_New_Step_TileItem.Visible = False
        Unselect_Pset_Button_TileItem.Visible = True

        Command_Group_Step_Panel.Visible = True
        Pset_Type01_Tile_Group.Visible = True

        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Current_Step_Id, 2)
        Task.Factory.StartNew(Sub()
                                  Start_Button_TileItem_ItemClick(sender, e)
                              End Sub)
    End Sub

    ''' <summary>
    ''' Current_Step_Data is replaced before the confirmation box, so it changes whether or not the
    ''' user answers Yes.
    ''' </summary>
    Private Sub Edit_Step_Setting_Ribbon_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Get_Access_Permission("Pset01 Edit")
        Current_Step_Data = Pset_Type01_Data_MemoEdit.Text
        If Dalvero_Message_BoxQuestion("Are you sure to edit this step?", "Data may lost if you edit this step") = DialogResult.Yes Then

        End If
    End Sub

    Private Sub Add_Method_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub

    ''' <summary>
    ''' The permission is looked up by the clicked tile item's own Name. Any exception from the
    ''' question box is shown in a plain message box.
    ''' </summary>
    Private Sub Error_Killer_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Get_Access_Permission(e.Item.Name)

        Try
            If Dalvero_Message_BoxQuestion("Are you sure to abort these Devices?", "Abort ALL Devices Can't Reset Back") = DialogResult.Yes Then
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' The task reads the shared fields when it runs, not at click time. Pass_Command is written
    ''' into Current_Step_Data only after both report calls have used the old value.
    ''' </summary>
    Private Sub Pass_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Task.Factory.StartNew(Sub()
                                  Log_Comment_Report(Current_Job_ID, Current_Report_ID, Step_Status, Current_Step_ID, False, Current_User_Name)
                                  Task_Pass_Fail_Data(Current_Job_ID, Current_Report_ID, Current_Step_ID, Current_Step_Data, Current_Pset_Result_ID, True, False)
                                  Current_Step_Data = String_Structure.Pass_Command
                              End Sub)
    End Sub

    Private Sub Input_Barcode_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        ' The confirm type is set before the task starts, so Confirm_Step sees 3.
        Current_Pset_Confirm_Type = 3
        Task.Factory.StartNew(Sub()
                                  Confirm_Step()
                              End Sub)
    End Sub

    Private Sub Run_Pset02_Command_Sub_Test_ItemClick(sender As Object, e As TileItemEventArgs)
        Task.Factory.StartNew(Sub()
                                  ' EditValue is read on the pool thread when the task runs; with
                                  ' nothing selected, ToString on Nothing throws
                                  ' NullReferenceException inside the task.
                                  Sub_Test_1(Device_Name_LookUpEdit.EditValue.ToString(), Wizard_Detail_Information_DataGridView)
                              End Sub)

    End Sub

    ''' <summary>
    ''' Only a confirmed dialog changes Editing_Step_TextEdit, which then shows the full path of the
    ''' chosen file. Cancelling leaves the box as it was.
    ''' </summary>
    Private Sub Replace_File_SimpleButton_Click(sender As Object, e As EventArgs) Handles Replace_File_SimpleButton.Click
        Dim openfd As OpenFileDialog = New OpenFileDialog()
        openfd.Filter = "*.xls;|"
        openfd.Multiselect = False
        If openfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim filePath As String = openfd.FileName
            Editing_Step_TextEdit.Text = filePath

            Try

            Catch ex As Exception
                MessageBox.Show(ex.ToString, DXCaption)
            End Try

        End If
    End Sub
    Dim ThreadTest As System.Threading.Thread

    Private Sub Sequence_Test_SimpleButton_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Reset_Button_TileItem_ItemClick_1(sender As Object, e As TileItemEventArgs)
        ' Removes the queue entry for the current hotspot and step, using the values held at click
        ' time.
        delete_seqqueue(Current_Hotspot, Current_Step_ID)
    End Sub

    ''' <summary>
    ''' The outer task runs Abort_Assembly_5 and then writes status 3, in that order. It then starts
    ''' a second Abort_Assembly_5 and the Start handler as two tasks with no order between them.
    ''' </summary>
    Private Sub StartRunnigStep01_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Task.Factory.StartNew(Sub()
                                  Abort_Assembly_5()
                                  Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 3)
                                  Task.Factory.StartNew(Sub()
                                                            Abort_Assembly_5()
                                                        End Sub)
                                  Task.Factory.StartNew(Sub()
                                                            Start_Button_TileItem_ItemClick(sender, e)
                                                        End Sub)

                              End Sub)
    End Sub

    Private Sub Run_Generating_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

        ' Switches the main view to tab 7 before generation starts on a pool thread, so the tab
        ' change happens on the UI thread.
        Group_Step_MainView.ActiveTabIndex = 7
        Task.Factory.StartNew(Sub()
                                  Generate_Demo_Data()
                              End Sub)

    End Sub

    Private Sub Stop_Generating_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        ' Only raises Generating_Demo_Data_Abort_Flag; the generation task has to read the flag
        ' for it to take effect.
        Generating_Demo_Data_Abort_Flag = True

    End Sub

    ''' <summary>
    ''' Shows the new-step control and swaps the Add and Unselect tiles. The edit, delete and
    ''' unselect handlers swap them back, so only one of the two is visible at a time.
    ''' </summary>
    Private Sub Add_New_Step_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
        Pset05_Pset01_Pset03_New_Pset_UserControl.Visible = True
        Add_New_Step_TileItem.Visible = False
        Unselect_Pset_Button_TileItem.Visible = True
        Group_Step_MainView.ActiveTabIndex = 0
    End Sub
    Private Sub Run_Position_Loop_Test_1_ItemClick(sender As Object, e As TileItemEventArgs)

        ' Only checks the "Pset06 Sub Test" permission; nothing else runs.
        Get_Access_Permission("Pset06 Sub Test")
    End Sub

    ''' <summary>
    ''' Reverses Add_New_Step's tile swap and returns the view to tab 0.
    ''' </summary>
    Private Sub Unselect_Pset_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

        Add_New_Step_TileItem.Visible = True
        Unselect_Pset_Button_TileItem.Visible = False
        Group_Step_MainView.ActiveTabIndex = 0
    End Sub

    Private Sub Confirm_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub

    Private Sub Reset_Tool_Name_Alais_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub

    Private Sub Reset_Hotspot_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)
    End Sub

    Private Sub Sub_Test_1_Clik_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs)

    End Sub



End Class
