' Advances the workflow to the next step of the current job when the step-start timer fires. It
' hides the buttons, sets the step-read flag, stops the release-tool timer and reads the next
' step's row from the step table. Unless the row's device field equals the audio-stop string, its
' fields become the current step's state and set the release timer interval and audio settings. A
' positive properties value also starts the Pset background worker.
Imports System.ComponentModel
Imports System.Timers

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Step change start timer event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Step_Start_Timer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Step_Start_Timer.Elapsed
        Button_Display(False)
        Step_Read_Signal = True
        Release_Tool_Timer.Enabled = False
        Dim Next_Step_Info() As String
        Dim Next_Step_Info_Device As String
        ' Looks up Current_Step_ID + 1, so the step number taken from field 1 becomes the base for
        ' the next advance.
        Next_Step_Info = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, Current_Step_ID + 1)
        Next_Step_Info_Device = Next_Step_Info(0)
        If Not Next_Step_Info_Device = TELVIRIX_String_TELVIRIX_Audio_Stop Then
            Current_Step_ID = Next_Step_Info(1)
            Current_Step_Name = Next_Step_Info(2)
            Current_Step_Description = Next_Step_Info(3)
            Current_Step_Screen_Message = Next_Step_Info(4)
            Current_Step_Properties = Next_Step_Info(5)
            Dim Next_Step_work_time_info() As String
            ' Field 6 is split on commas: "5,2" gives work time 5 and action 2, and "5" gives
            ' action 0. Any other count keeps the previous values.
            Next_Step_work_time_info = Next_Step_Info(6).Split(",")
            Dim Next_Step_work_time_info_length As Integer
            Next_Step_work_time_info_length = Next_Step_work_time_info.Length
            If Next_Step_work_time_info_length = 2 Then
                Current_Step_Work_Time = Next_Step_work_time_info(0)
                Current_Step_Over_Time_Action = Next_Step_work_time_info(1)
            Else
                If Next_Step_work_time_info_length = 1 Then
                    Current_Step_Work_Time = Next_Step_work_time_info(0)
                    Current_Step_Over_Time_Action = 0
                End If
            End If

            Current_Step_Finish_Delay = Next_Step_Info(7)
            Current_Step_Data_Export_Signal = Next_Step_Info(8)

            ' The finish delay is parsed as a TimeSpan, so "00:00:02.5" sets a 2500 ms interval. A
            ' zero or negative delay falls back to 1000 ms.
            Dim Next_Step_finish_delay_timespan As TimeSpan = TimeSpan.Parse(Current_Step_Finish_Delay)
            Dim Next_Step_Delay_Flag As Boolean = Next_Step_finish_delay_timespan.TotalMilliseconds > 0

            If Next_Step_Delay_Flag = True Then
                Release_Tool_Timer.Interval = Next_Step_finish_delay_timespan.TotalMilliseconds
            Else
                Release_Tool_Timer.Interval = 1000
            End If

            Dim Next_Step_Audio_Info() As String
            ' Audio needs exactly three comma parts, otherwise it uses the stop device, empty mode
            ' and volume 15. The Try blocks set the same defaults when a part fails to convert.
            Next_Step_Audio_Info = Next_Step_Info(10).Split(",")
            If Next_Step_Audio_Info.Length = 3 Then
                Current_Step_Audio_Device = Next_Step_Audio_Info(0)
                Try
                    Current_Step_Audio_Mode = Next_Step_Audio_Info(1)
                Catch ex As Exception
                    Current_Step_Audio_Mode = ""
                End Try
                Try
                    Current_Step_Audio_Volume = Next_Step_Audio_Info(2)
                Catch ex As Exception
                    Current_Step_Audio_Volume = 15
                End Try
            Else
                Current_Step_Audio_Device = TELVIRIX_String_TELVIRIX_Audio_Stop
                Current_Step_Audio_Mode = ""
                Current_Step_Audio_Volume = 15
            End If

            If Current_Step_Properties > 0 Then
                Current_Step_Code = Current_Job_Code
                Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                Try
                    ' The empty Catch ignores the exception RunWorkerAsync throws while the worker
                    ' is still busy.
                    Pset_Start_BackgroundWorker.RunWorkerAsync(0)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

End Class
