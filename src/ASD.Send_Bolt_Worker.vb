' Runs the bolt-switching sequence for one slave cell on a BackgroundWorker thread, driven by the
' ActionClass settings and Device_Type. It writes M coils through ASD_PLC, then polls coils once
' per second until the PLC reports the expected states. A final reset stage then either clears a
' completion coil or hands it off. Each cell owns a block of M addresses starting at (slave_cell -
' 1) * 10, and every address below is an offset from that base. CoilString turns a coil read into
' a bit string so the SMC position checks can compare whole patterns.
Imports HslCommunication
Imports HslCommunication.Profinet.Melsec
Imports System.ComponentModel
Imports HslCommunication.ModBus
Imports System.Threading

Partial Public Class ASD
    Implements IDisposable

    ''' <summary>
    ''' Expects e.Argument to be indexable, with the slave cell number at 0 and a Bolt_PositionType
    ''' value at 1. e.Result ends as 0 when the control-method coil write fails, as 2 when an EP
    ''' switch write fails, and as 1 on completion or when an SMC Center switch finishes. A pending
    ''' cancellation at entry, or an exception, leaves it unset. Cancellation is checked only at
    ''' entry, so once the polling loops start they run until their coil conditions are met.
    ''' </summary>
    Private Sub Send_Bolt_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Send_Bolt_BackgroundWorker.DoWork
        If Send_Bolt_BackgroundWorker.CancellationPending Then Exit Sub
        Try
            Dim args As Object = e.Argument
            ' args is an Object, so these indexes are late-bound and the Integer conversions
            ' happen at run time; a non-numeric element throws and lands in the Catch.
            Dim slave_cell As Integer = args(0)
            Dim pos As Integer = args(1)

            ' comm_class chooses between the PLC and Ethernet paths below, and action is compared
            ' with Bolt_AxisAction_Type.Rotate in the reset stage.
            Dim comm_class = ensure_enough_flats(slave_cell, 1)
            Dim action = ensure_enough_flats(slave_cell, 2)

            ' Coils are driven only when ASD = 0 and ASD_Branch = 0, with ASD_IO_Control at 0 or
            ' 1; any other combination falls straight through to the reset stage.
            Select Case ActionClass.ASD
                Case 0
                    Select Case ActionClass.ASD_Branch
                        Case 0
                            Select Case ActionClass.ASD_IO_Control
                                Case 0
                                    Select Case ActionClass.ASD_Control_Method
                                        Case 0 'None
                                        Case 1
                                            Dim ASD_Control_Method_Data As Integer = ActionClass.ASD_Control_Method_Data
                                            ' With data 1 the cell is started and then held until
                                            ' its sensors confirm; any other data value leaves the
                                            ' coils untouched.
                                            If ASD_Control_Method_Data = 1 Then
                                                Select Case Device_Type
                                                    Case DeviceType.EP
                                                        ' EP starts at base + 1 while SMC starts at base
                                                        ' itself; for cell 3 that is M21 versus M20.
                                                        Dim Plan = "M" & ((slave_cell - 1) * 10 + 1).ToString
                                                        If Not ASD_PLC.Write(Plan, True).IsSuccess Then
                                                            e.Result = 0 : Exit Sub
                                                        End If
                                                    Case DeviceType.SMC
                                                        Dim control_address As String = "M" & ((slave_cell - 1) * 10).ToString
                                                        If Not ASD_PLC.Write(control_address, True).IsSuccess Then
                                                            e.Result = 0 : Exit Sub
                                                        End If
                                                End Select
                                                ' Ten coils are read from base + 2, so Content(4)
                                                ' and Content(5) are base + 6 and base + 7; for cell
                                                ' 3 the loop waits for M26 on and M27 off. A failed
                                                ' read just retries after another second.
                                                Dim Plan_Check = "M" & ((slave_cell - 1) * 10 + 2).ToString
                                                Do
                                                    Thread.Sleep(1000)
                                                    Dim re_data = ASD_PLC.ReadCoil(Plan_Check, 10)
                                                    '检查感应器状态
                                                    If re_data.IsSuccess AndAlso re_data.Content(4) = True AndAlso re_data.Content(5) = False Then
                                                        logger.Info(slave_cell.ToString & " ^^^^^^^^是支撑点,x5为1,x6为0,对端复位 ^^^^^^")
                                                        Exit Do
                                                    End If
                                                Loop
                                                ' Once the sensor condition holds, Plan_Check is
                                                ' cleared and the write is retried every second
                                                ' until the PLC accepts it. The logged status comes
                                                ' from a second Write call, so each pass writes the
                                                ' coil twice.
                                                Do
                                                    Thread.Sleep(1000)
                                                    Dim write_result = ASD_PLC.Write(Plan_Check, False)
                                                    logger.Info(slave_cell.ToString & "  结果*****   " & ASD_PLC.Write(Plan_Check, False).IsSuccess.ToString)
                                                    If write_result.IsSuccess Then
                                                        Exit Do
                                                    End If
                                                Loop
                                            End If
                                        Case 2
                                            Dim ASD_Control_Method_Data_Used As Boolean = ActionClass.ASD_Control_Method_Data_Used
                                            If ASD_Control_Method_Data_Used = True Then
                                            End If
                                    End Select
                                Case 1
                                    Select Case Device_Type
                                        Case DeviceType.EP
                                            ' For EP, the PLC path sets the base coil. The
                                            ' Ethernet path sets base + 1, but only when
                                            ' Read_Ethernet_Input returns True for input 1 of this
                                            ' cell; otherwise nothing is written and the run
                                            ' continues to the reset stage.
                                            Dim inter As Integer = ((slave_cell - 1) * 10)
                                            Dim outer As Integer
                                            Select Case pos
                                                Case Bolt_PositionType.Outer
                                                    outer = ((slave_cell - 1) * 10 + 0)
                                                Case Bolt_PositionType.Center
                                                    outer = ((slave_cell - 1) * 10 + 1)
                                                Case Bolt_PositionType.Inner
                                                    outer = ((slave_cell - 1) * 10 + 2)
                                            End Select

                                            If comm_class = CommClass.PLC Then
                                                Dim re = ASD_PLC.Write("M" & inter.ToString, True)
                                                logger.Info("Switch " & slave_cell.ToString() & " Plan_Control :" & inter.ToString() & " Data" & " 1" & " " & re.Message)
                                                If Not re.IsSuccess Then
                                                    e.Result = 2 : Exit Sub
                                                End If
                                            ElseIf comm_class = CommClass.Ethernet Then
                                                If Read_Ethernet_Input(ASD_Ethernet, slave_cell, 1) Then
                                                    If Not ASD_PLC.Write("M" & (inter + 1).ToString, True).IsSuccess Then
                                                        e.Result = 2 : Exit Sub
                                                    End If
                                                End If
                                            End If
                                        Case DeviceType.SMC
                                            ' SMC uses a command coil at base, a four-coil status
                                            ' window starting at base + 1 and a done pair at base
                                            ' + 2 and base + 3.
                                            Dim inter As String = "M" & ((slave_cell - 1) * 10).ToString
                                            Dim inter_Status As String = "M" & ((slave_cell - 1) * 10 + 1).ToString
                                            Dim inter_Done_Status As String = "M" & ((slave_cell - 1) * 10 + 2).ToString
                                            Dim outer As String
                                            Dim outer_status As String
                                            Dim outer_done_status As String
                                            ' The position picks a second status and done block,
                                            ' four coils apart per position: Outer uses base + 6
                                            ' and base + 7, Center uses base + 10 and base + 11,
                                            ' and Inner uses base + 14 and base + 15. For cell 2
                                            ' at Center, the later loops read status from M20 and
                                            ' done from M21.
                                            Select Case pos
                                                Case Bolt_PositionType.Outer
                                                    outer = "M" & ((slave_cell - 1) * 10 + 5).ToString : outer_status = "M" & ((slave_cell - 1) * 10 + 6).ToString
                                                    outer_done_status = "M" & ((slave_cell - 1) * 10 + 7).ToString
                                                Case Bolt_PositionType.Center
                                                    outer = "M" & ((slave_cell - 1) * 10 + 9).ToString : outer_status = "M" & ((slave_cell - 1) * 10 + 10).ToString
                                                    outer_done_status = "M" & ((slave_cell - 1) * 10 + 11).ToString
                                                Case Bolt_PositionType.Inner
                                                    outer = "M" & ((slave_cell - 1) * 10 + 13).ToString : outer_status = "M" & ((slave_cell - 1) * 10 + 14).ToString
                                                    outer_done_status = "M" & ((slave_cell - 1) * 10 + 15).ToString
                                            End Select

                                            ' All four waits run only if the command write
                                            ' succeeds. If it fails they are skipped, and the
                                            ' method still continues to the position check and the
                                            ' reset stage.
                                            If ASD_PLC.Write(inter, True).IsSuccess Then
                                                logger.Info(slave_cell.ToString & " write" & inter & " " & True.ToString())

                                                '一直循环检查读到运动状态为1--(运动中)--然后再读到运动状态为0(表示已经运动到位了,)
                                                Dim old_motion_status As Boolean = False
                                                ' old_motion_status latches once any moving pattern
                                                ' is seen, and new_motion_status can only be set
                                                ' after that, so a settled pattern read before
                                                ' motion starts is ignored.
                                                Dim new_motion_status As Boolean = False

                                                '判断内圈动作结束
                                                Do
                                                    Thread.Sleep(1000)
                                                    ' Two coils are read from the done address; the wait
                                                    ' ends when the first is on and the second off, e.g.
                                                    ' M12 on and M13 off for cell 2. A Nothing or failed
                                                    ' read retries.
                                                    Dim re_data = ASD_PLC.ReadCoil(inter_Done_Status, 2)
                                                    If re_data IsNot Nothing AndAlso re_data.IsSuccess AndAlso re_data.Content(0) = True AndAlso re_data.Content(1) = False Then
                                                        Exit Do
                                                    End If
                                                Loop

                                                '判断内圈位置
                                                Do
                                                    Thread.Sleep(1000)
                                                    ' CoilString gives one character per coil in address
                                                    ' order, so "0101" means base + 2 and base + 4 are
                                                    ' on. A failed read yields an empty string that
                                                    ' matches no pattern, so the loop tries again. The
                                                    ' log line does its own separate read.
                                                    Dim re_data = CoilString(ASD_PLC.ReadCoil(inter_Status, 4))
                                                    logger.Info(slave_cell.ToString & " Switch " & inter_Status.ToString & " " & ASD_PLC.ReadCoil(inter_Status, 4).Message)
                                                    If "0101".Equals(re_data) OrElse "0100".Equals(re_data) OrElse "1001".Equals(re_data) OrElse
                                               "0110".Equals(re_data) OrElse "1010".Equals(re_data) Then
                                                        old_motion_status = True
                                                    End If
                                                    ' The inner switch counts as finished only when
                                                    ' "0010" (just base + 3 on) follows a moving
                                                    ' pattern.
                                                    If old_motion_status = True AndAlso "0010".Equals(re_data) Then
                                                        new_motion_status = True
                                                    End If

                                                    If old_motion_status = True AndAlso new_motion_status = True Then
                                                        logger.Info(slave_cell.ToString & " SMC Circle " & ((slave_cell - 1) * 10 + 1).ToString & "  切换完成")

                                                        Exit Do
                                                    End If
                                                Loop

                                                '再次检查
                                                old_motion_status = False
                                                ' Both flags are cleared so the outer check must see
                                                ' its own motion before it can finish.
                                                new_motion_status = False


                                                '判断外圈动作结束
                                                Do
                                                    Thread.Sleep(1000)
                                                    ' Applies the same on/off rule as the inner done
                                                    ' pair, this time to outer_done_status and the coil
                                                    ' after it.
                                                    Dim re_data_forth = ASD_PLC.ReadCoil(outer_done_status, 2)
                                                    If re_data_forth IsNot Nothing AndAlso re_data_forth.IsSuccess AndAlso re_data_forth.Content(0) = True AndAlso re_data_forth.Content(1) = False Then
                                                        Exit Do
                                                    End If
                                                Loop

                                                '判断外圈位置
                                                Do
                                                    Thread.Sleep(1000)
                                                    Dim re_data_third = CoilString(ASD_PLC.ReadCoil(outer_status, 4))
                                                    logger.Info(slave_cell.ToString & " Switch " & outer_status.ToString & "  " & ASD_PLC.ReadCoil(outer_status, 4).Message)
                                                    ' The outer moving set also accepts "0001", and the
                                                    ' finished state is all four coils off rather than
                                                    ' "0010".
                                                    If "0001".Equals(re_data_third) OrElse "0101".Equals(re_data_third) OrElse "0100".Equals(re_data_third) OrElse "1001".Equals(re_data_third) OrElse
                                               "0110".Equals(re_data_third) OrElse "1010".Equals(re_data_third) Then
                                                        old_motion_status = True
                                                    End If
                                                    If old_motion_status = True AndAlso "0000".Equals(re_data_third) Then
                                                        new_motion_status = True
                                                    End If

                                                    If old_motion_status = True AndAlso new_motion_status = True Then
                                                        logger.Info(slave_cell.ToString & " SMC Circle " & ((slave_cell - 1) * 10 + 5).ToString & "  切换完成")

                                                        Exit Do
                                                    End If
                                                Loop
                                            End If


                                            ' Center returns 1 here, so it skips the reset stage
                                            ' and the final half-second pause.
                                            If pos = Bolt_PositionType.Center Then
                                                e.Result = 1 : Exit Sub
                                            Else
                                                If comm_class = CommClass.PLC Then
                                                    ' On the PLC path these eight ASD_485 reads only
                                                    ' print their messages to debug output and never
                                                    ' affect e.Result.
                                                    Debug.Print(ASD_485.ReadCoil(slave_cell.ToString & "#0000380" & " Hex").Message)
                                                    Debug.Print(ASD_485.ReadCoil(slave_cell.ToString & "#0000381" & " Hex").Message)
                                                    Debug.Print(ASD_485.ReadCoil(slave_cell.ToString & "#0000382" & " Hex").Message)
                                                    Debug.Print(ASD_485.ReadCoil(slave_cell.ToString & "#0000383" & " Hex").Message)
                                                    Debug.Print(ASD_485.ReadCoil(slave_cell.ToString & "#0000384" & " Hex").Message)
                                                    Debug.Print(ASD_485.ReadCoil(slave_cell.ToString & "#0000385" & " Hex").Message)
                                                    Debug.Print(ASD_485.ReadCoil(slave_cell.ToString & "#0000386" & " Hex").Message)
                                                    Debug.Print(ASD_485.ReadCoil(slave_cell.ToString & "#0000387" & " Hex").Message)
                                                ElseIf comm_class = CommClass.Ethernet Then
                                                End If
                                            End If
                                    End Select
                                Case 2
                            End Select
                    End Select
            End Select
            ' The reset stage runs after every switching path except the SMC Center return and the
            ' early exits with 0 or 2.
            Select Case ActionClass.ASD_Rst_Temporary
                Case 0
                    Select Case ActionClass.ASD_Rst_Temporary_Comm_Method
                        Case 0
                        Case 1
                            Select Case Device_Type
                                Case DeviceType.EP
                                    ' For EP the completion coil is base + 2, the same address
                                    ' Plan_Check uses above.
                                    Dim comm_check_done = "M" & ((slave_cell - 1) * 10 + 2).ToString
                                    '进入到下一个动作不用再复位了

                                    Dim on_temp As Boolean = False
                                    ' The load wait runs only for a Rotate action under ASD = 0
                                    ' and ASD_Branch = 0; otherwise on_temp stays False and the
                                    ' coil is cleared below.
                                    If (ActionClass.ASD = 0 And ActionClass.ASD_Branch = 0) AndAlso action = Bolt_AxisAction_Type.Rotate Then
                                        Dim load_value As Integer = 0
                                        Do
                                            Thread.Sleep(1000)
                                            ' For cell 1 this polls coils M23 and M24 and, when
                                            ' both are off, also reads a 16-bit value from the
                                            ' address M24.
                                            Dim Coils_Address = "M" & ((slave_cell - 1) * 10 + 23).ToString
                                            Dim Word_Address = "M" & ((slave_cell - 1) * 10 + 24).ToString
                                            Dim reading = ASD_PLC.ReadCoil(Coils_Address, 2)
                                            ' A failed coil read skips to the next one-second poll
                                            ' without touching load_value.
                                            If Not reading.IsSuccess Then Continue Do
                                            Dim Coil_States As Boolean() = reading.Content
                                            If Coil_States(0) = False AndAlso Coil_States(1) = False Then
                                                Dim reading2 = ASD_PLC.ReadUInt16(Word_Address)

                                                ' A value of 1 sets on_temp, which tells the code
                                                ' below to leave the completion coil set.
                                                If reading2.Content = 1 Then
                                                    on_temp = True
                                                    Exit Do
                                                End If
                                                If reading2.Content = 2 AndAlso load_value = 1 Then
                                                    Exit Do
                                                End If
                                                ' load_value keeps the last value read while both
                                                ' coils were off.
                                                load_value = reading2.Content
                                            End If
                                        Loop
                                    End If
                                    ' Clearing the completion coil is skipped whenever on_temp is
                                    ' True.
                                    Select Case comm_class
                                        Case CommClass.PLC
                                            If on_temp = False Then
                                                logger.Info(slave_cell.ToString & " write MEL_Meg ：" & comm_check_done & "  False  ")
                                                Dim re_status = ASD_PLC.Write(comm_check_done, False)
                                                logger.Info(slave_cell.ToString & " write MEL_Meg Status : " & comm_check_done & "  False  " & re_status.IsSuccess)
                                            End If
                                        Case CommClass.Ethernet
                                            Debug.Print(slave_cell.ToString & "swith read MEL_Meg ：" & comm_check_done & " True " & Read_Ethernet_Input(ASD_Ethernet, slave_cell, 1))
                                            ' On Ethernet the coil is cleared only when input 1 of
                                            ' this cell also reads True; Read_Ethernet_Input is
                                            ' called again here, separately from the debug print.
                                            If on_temp = False AndAlso Read_Ethernet_Input(ASD_Ethernet, slave_cell, 1) = True Then
                                                Dim re_status = ASD_PLC.Write(comm_check_done, False)
                                                logger.Info(slave_cell.ToString & " write MEL_Meg Status : " & comm_check_done & "  False  " & re_status.IsSuccess)
                                            End If
                                    End Select

                                Case DeviceType.SMC
                                    ' SMC hands its base coil, this cell and the current
                                    ' ActionClass to Logger_Writer_For_SMC_Device instead of
                                    ' writing the coil here.
                                    Dim comm_check_done As String = "M" & ((slave_cell - 1) * 10).ToString

                                    Logger_Writer_For_SMC_Device(ActionClass, slave_cell, True, comm_check_done, logger, leave_for_future_test)
                            End Select
                    End Select
            End Select



            ' A half-second pause comes before reporting success. 1 is reported even when an SMC
            ' command write or an EP coil clear did not succeed.
            Thread.Sleep(500)
            e.Result = 1
        Catch ex As Exception
            ' e.Result is left unset here, which keeps an exception distinct from the 0, 1 and 2
            ' codes set elsewhere.
            ErrorHandling(logger, GetExceptionMessages(ex)) : Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Turns a coil read into a string of "1" and "0", one character per coil in order; Nothing, a
    ''' failed read or a missing Content yields an empty string. For example, four coils true,
    ''' false, true, false give "1010".
    ''' </summary>
    Private Shared Function CoilString(result As OperateResult(Of Boolean())) As String
        If result Is Nothing OrElse Not result.IsSuccess OrElse result.Content Is Nothing Then Return ""
        Return String.Concat(Array.ConvertAll(result.Content, Function(b) If(b, "1", "0")))
    End Function

End Class
