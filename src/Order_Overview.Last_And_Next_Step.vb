' Moves the running order one work step back or forward. Both methods run in the same order. First
' they raise the stop flags, clear the other tool flags and disable Step_Work_Timer. Next they
' report the step being left, with its ID and status, to AccordionControlElement_Pic_Change on the
' UI thread. Only then do they load the neighbouring step's row from Step_DataTable into the
' shared Current_Step_* fields. Step_Start_Timer gets a new interval here but is not started.
Partial Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IDisposable

    ''' <summary>
    ''' Looks up the previous step by numeric ID (Current_Step_ID - 1), not by row position, so a
    ''' gap in the IDs finds nothing.
    ''' </summary>
    Private Sub Last_Step()
        Current_Tool_Stop_Work_Signal = True
        Current_Tool_Ready_Signal = False
        Current_Tool_Final_Enable = False
        Current_Tool_Final_Disable = False
        Current_Tool_Offline_Signal = False
        Current_Force_Tool_Signal = False
        Current_Tool_Force_Disable = False
        Current_Tool_Parameter_Transfer_Signal = False
        Current_Tool_IO_Output_Signal = False
        Current_Tool_Inpos_Signal = False
        Current_IO_Stop_Work_Signal = True

        Step_Work_Timer.Enabled = False
        '-------------------------------------------------
        Dim Last_Workstep_State As Integer = Read_Step_Status(Current_Job_ID, Current_Step_ID)
        ' Index 0 holds the step ID and index 1 holds the status to show. Control.Invoke passes an
        ' EventHandler's first argument as sender, so the handler receives this array as its
        ' sender.
        Dim Current_Workstep_Status_Update(1) As Integer
        Current_Workstep_Status_Update(0) = Current_Step_ID

        ' A stored status of 0 is reported as 3, so a step read as 0 sends {ID, 3}. Any other
        ' status is sent unchanged.
        Dim Execute_OT_Timer As Boolean = Last_Workstep_State = 0

        If Execute_OT_Timer Then
            Last_Workstep_State = 3
        End If

        Current_Workstep_Status_Update(1) = Last_Workstep_State

        ' Invoke blocks until the UI handler returns, so the old step is reported before
        ' Current_Step_ID changes below.
        Me.Invoke(New EventHandler(AddressOf AccordionControlElement_Pic_Change), New Object() {Current_Workstep_Status_Update})
        '-------------------------------------------------

        Dim Last_Step_Data() As String = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, Current_Step_ID - 1)

        ' When field 0 is "ALL", nothing is loaded and every Current_Step_* field keeps the old
        ' step's values, so another call looks up the same neighbour again.
        If Not Last_Step_Data(0) = "ALL" Then

            ' The string fields are converted implicitly to the field types, so text that cannot
            ' be converted throws here, partway through the update.
            Current_Step_ID = Last_Step_Data(1)
            Current_Step_Name = Last_Step_Data(2)
            Current_Step_Description = Last_Step_Data(3)
            Current_Step_Screen_Message = Last_Step_Data(4)

            Current_Step_Properties = Last_Step_Data(5)

            ' Field 6 is "time" or "time,action". For example, "30" gives a work time of 30 and
            ' action 0, while "30,2" gives 30 and 2. Three or more parts leave both values from
            ' the previous step.
            Dim Work_Time() As String = Last_Step_Data(6).Split(",")
            If Work_Time.Length = 1 Then
                Current_Step_Work_Time = Work_Time(0)
                Current_Step_Over_Time_Action = 0
            ElseIf Work_Time.Length = 2 Then
                Current_Step_Work_Time = Work_Time(0)
                Current_Step_Over_Time_Action = Work_Time(1)
            End If

            Current_Step_Finish_Delay = Last_Step_Data(7)

            Current_Step_Data_Export_Signal = Last_Step_Data(8)

            Dim Work_Time_OT_ms As TimeSpan = Calculate_Sql_TimeSpan(Current_Step_Finish_Delay)

            ' A finish delay that converts to 2.5 seconds sets an interval of 2500. A zero or
            ' negative delay falls back to 1000.
            Dim Activate_Timer As Boolean = Work_Time_OT_ms.TotalMilliseconds > 0

            If Activate_Timer Then

                Step_Start_Timer.Interval = Work_Time_OT_ms.TotalMilliseconds

            Else

                Step_Start_Timer.Interval = 1000

            End If

            ' Field 10 must split into exactly three parts: device, mode and volume. A volume that
            ' CInt rejects becomes 15. Any other number of parts resets the device to "ALL", the
            ' mode to empty and the volume to 15.
            Dim Audio_Info() As String = Last_Step_Data(10).Split(",")
            Dim Audio_Info_Complete As Boolean = Audio_Info.Length = 3

            If Audio_Info_Complete Then
                Current_Step_Audio_Device = Audio_Info(0)
                Try
                    Current_Step_Audio_Mode = Audio_Info(1)
                Catch ex As Exception
                    Current_Step_Audio_Mode = ""
                End Try
                Try
                    Current_Step_Audio_Volume = CInt(Audio_Info(2))
                Catch ex As Exception
                    Current_Step_Audio_Volume = 15
                End Try
            Else
                Current_Step_Audio_Device = "ALL"
                Current_Step_Audio_Mode = ""
                Current_Step_Audio_Volume = 15
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Last_Step but looks up Current_Step_ID + 1. The status report still goes out before
    ''' the lookup, even when no next step exists.
    ''' </summary>
    Private Sub Next_Step()
        Current_Tool_Stop_Work_Signal = True
        Current_Tool_Ready_Signal = False
        Current_Tool_Final_Enable = False
        Current_Tool_Final_Disable = False
        Current_Tool_Offline_Signal = False
        Current_Force_Tool_Signal = False
        Current_Tool_Force_Disable = False
        Current_Tool_Parameter_Transfer_Signal = False
        Current_Tool_IO_Output_Signal = False
        Current_Tool_Inpos_Signal = False
        Current_IO_Stop_Work_Signal = True

        Step_Work_Timer.Enabled = False
        '-------------------------------------------------
        Dim Last_Workstep_State As Integer = Read_Step_Status(Current_Job_ID, Current_Step_ID)
        Dim Current_Workstep_Status_Update(1) As Integer
        Current_Workstep_Status_Update(0) = Current_Step_ID

        Dim Execute_OT_Timer As Boolean = Last_Workstep_State = 0

        If Execute_OT_Timer Then
            Last_Workstep_State = 3
        End If

        Current_Workstep_Status_Update(1) = Last_Workstep_State

        Me.Invoke(New EventHandler(AddressOf AccordionControlElement_Pic_Change), New Object() {Current_Workstep_Status_Update})
        '------------------------------------------------

        Dim Next_Step_Data() As String = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, Current_Step_ID + 1)

        ' As in Last_Step, an "ALL" row leaves the current step in place.
        If Not Next_Step_Data(0) = "ALL" Then

            Current_Step_ID = Next_Step_Data(1)
            Current_Step_Name = Next_Step_Data(2)
            Current_Step_Description = Next_Step_Data(3)

            Current_Step_Screen_Message = Next_Step_Data(4)

            Current_Step_Properties = Next_Step_Data(5)

            ' Only one or two comma parts are taken. Any other count keeps the previous work time
            ' and action.
            Dim Work_Time() As String = Next_Step_Data(6).Split(",")
            If Work_Time.Length = 1 Then
                Current_Step_Work_Time = Work_Time(0)
                Current_Step_Over_Time_Action = 0
            ElseIf Work_Time.Length = 2 Then
                Current_Step_Work_Time = Work_Time(0)
                Current_Step_Over_Time_Action = Work_Time(1)
            End If

            Current_Step_Finish_Delay = Next_Step_Data(7)

            Current_Step_Data_Export_Signal = Next_Step_Data(8)

            Dim Work_Time_OT_ms As TimeSpan = Calculate_Sql_TimeSpan(Current_Step_Finish_Delay)

            Dim Activate_Timer As Boolean = Work_Time_OT_ms.TotalMilliseconds > 0

            ' Step_Start_Timer receives the delay in milliseconds, or 1000 when the delay is not
            ' positive.
            If Activate_Timer Then

                Step_Start_Timer.Interval = Work_Time_OT_ms.TotalMilliseconds

            Else

                Step_Start_Timer.Interval = 1000

            End If

            Dim Audio_Info() As String = Next_Step_Data(10).Split(",")
            Dim Audio_Info_Complete As Boolean = Audio_Info.Length = 3

            ' Without exactly three audio parts, the defaults "ALL", empty mode and volume 15
            ' apply.
            If Audio_Info_Complete Then
                Current_Step_Audio_Device = Audio_Info(0)
                Try
                    Current_Step_Audio_Mode = Audio_Info(1)
                Catch ex As Exception
                    Current_Step_Audio_Mode = ""
                End Try
                Try
                    Current_Step_Audio_Volume = CInt(Audio_Info(2))
                Catch ex As Exception
                    Current_Step_Audio_Volume = 15
                End Try
            Else
                Current_Step_Audio_Device = "ALL"
                Current_Step_Audio_Mode = ""
                Current_Step_Audio_Volume = 15
            End If
        End If
    End Sub
End Class
