' Turns the integer status that Pset_Start_BackgroundWorker leaves in its result into changes on
' the operator screen: the step banner, the bar buttons, the navigation page, the hotspots and the
' work-time timer. Every case reads the form-wide Current_* step fields that other code fills, and
' most cases clear Standby_Signal. Cases that redraw the screen follow one order: Reset_Display,
' then the page index, String_Display and Pic_Display, then Dispose_Hotspot. After any status,
' Step_Read_Signal is cleared and Button_Display(True) runs.
Imports System.Threading
Imports HslCommunication.ModBus
Imports System.IO.Ports
Imports System.Management
Imports System.Text
Imports System.ComponentModel
Imports DevExpress.Utils.Text
Imports System.Timers

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' RunWorkerCompleted is raised through the worker's synchronization context, so this is where
    ''' the worker's outcome reaches the controls.
    ''' </summary>
    Private Sub Pset_Start_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Pset_Start_BackgroundWorker.RunWorkerCompleted

        ' The result goes through ToString and then CInt, so the worker may return either an
        ' Integer or a numeric string. A value outside 0 to 7 matches no case, and only the two
        ' statements after End Select run.
        Select Case CInt(e.Result.ToString)

            ' Status 0 shows a red prompt asking the operator to start work and leaves the rest of
            ' the screen unchanged.
            Case 0

                Current_Step_Message_LabelControl.ForeColor = System.Drawing.Color.White
                Current_Step_Message_LabelControl.BackColor = System.Drawing.Color.Red
                Current_Step_Message_LabelControl.Text = rm.GetString("Please_Start_Working")
                Standby_Signal = False

            ' Status 1 starts a step. It is the only case that adds hotspots, starts
            ' Work_Time_Display_Timer, resets the restart count and can raise Task_Ready_Event.
            Case 1

                Select Case Order_Mode
                    Case 0
                        If Not Current_Job_Status Then
                            If Current_Step_ID = 1 Then
                                ' Dim with an upper bound of 3 gives four elements, indices 0 to
                                ' 3, and each is set to an empty string before the array is passed
                                ' on.
                                Dim Job_Current_Steps_Array(3) As String
                                For i As Integer = 0 To 3
                                    Job_Current_Steps_Array(i) = ""
                                Next
                                Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Job_Current_Steps_Array)
                            End If
                        End If
                End Select

                ' Only Pset type 0 shows and enables the hotspot-completed button and builds the
                ' Pset01 overview table. Every other type hides and disables the button.
                Select Case Current_Pset_Type
                    Case 0
                        Hotspot_Completed_BarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        Hotspot_Completed_BarButtonItem.Enabled = True
                        Create_Pset01_Overview_DataTable()
                    Case Else
                        Hotspot_Completed_BarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        Hotspot_Completed_BarButtonItem.Enabled = False
                End Select

                Reset_Display(Current_Pset_Type)

                Current_Job_Status = True

                ' The event is raised only on step 1. RaiseEvent does nothing when no handler is
                ' attached.
                If Current_Step_ID = 1 Then
                    ' 引發事件
                    RaiseEvent Task_Ready_Event(Me, Nothing)
                End If

                ' The page index is taken straight from the Pset type, so the pages in
                ' NavigationFrame must be in the same order as the type numbers.
                NavigationFrame.SelectedPageIndex = Current_Pset_Type
                String_Display(Current_Pset_Type, Current_Hotspot_ID)
                Pic_Display(Current_Pset_Type)
                ' Old hotspots are removed before Add_Hotspot creates the new set, so the two sets
                ' never overlap.
                Dispose_Hotspot()

                ' Hotspot_Display runs only when Add_Hotspot returns True. When it returns False,
                ' the step goes on with no hotspots on screen.
                If Add_Hotspot(Current_Pset_Screen_Background_Width, Current_Pset_Screen_Background_Height, Current_Hotspot_Size_Array) Then
                    Hotspot_Display(Current_Hotspot_ID, 0, True)
                End If

                ' CDate parses the step time using the current culture. The "ss.ff" format then
                ' shows only seconds and hundredths, so a time of 00:01:05.25 gives the caption
                ' "Process_Time05.25" and the minute is not shown.
                Work_Time_Target = CDate(Current_Step_Work_Time)

                Work_Time_BarStaticItem.Caption = "Process_Time" & Work_Time_Target.ToString("ss.ff")

                Work_Time_Display_Timer.Enabled = True

                Current_Step_No_LabelControl.Text = rm.GetString("Hotspot_Position") & Current_Step_ID.ToString & "/" & Current_Job_Step_Count.ToString

                Current_Step_Name_LabelControl.Text = Current_Step_Name

                Create_Pset01_Detail_DataTable()

                ' The restart count starts again at 0 whenever a step begins normally. Status 4
                ' shows this counter.
                Current_Step_Restart_Count = 0
                Standby_Signal = False

            ' Status 2 redraws the screen without adding hotspots, stops the work-time timer and
            ' shows a blue Step_Completed banner.
            Case 2

                Hotspot_Completed_BarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Hotspot_Completed_BarButtonItem.Enabled = False

                Reset_Display(Current_Pset_Type)

                NavigationFrame.SelectedPageIndex = Current_Pset_Type
                String_Display(Current_Pset_Type, Current_Hotspot_ID)
                Pic_Display(Current_Pset_Type)
                Dispose_Hotspot()

                Work_Time_Target = CDate(Current_Step_Work_Time)

                Work_Time_BarStaticItem.Caption = "Process_Time" & Work_Time_Target.ToString("ss.ff")

                Work_Time_Display_Timer.Enabled = False

                Current_Step_No_LabelControl.Text = rm.GetString("Hotspot_Position") & Current_Step_ID.ToString & "/" & Current_Job_Step_Count.ToString

                Current_Step_Name_LabelControl.Text = Current_Step_Name

                Create_Pset01_Detail_DataTable()

                Current_Step_Message_LabelControl.ForeColor = System.Drawing.Color.White
                Current_Step_Message_LabelControl.BackColor = System.Drawing.Color.Blue
                Current_Step_Message_LabelControl.Text = rm.GetString("Step_Completed")

                Standby_Signal = False

            ' Status 3 does not redraw the page. It only hides the next-bolt button, refreshes the
            ' detail table and shows a green waiting banner.
            Case 3

                Next_Bolt_BarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Next_Bolt_BarButtonItem.Enabled = False

                Create_Pset01_Detail_DataTable()

                Current_Step_Message_LabelControl.ForeColor = System.Drawing.Color.White
                Current_Step_Message_LabelControl.BackColor = System.Drawing.Color.Green
                Current_Step_Message_LabelControl.Text = rm.GetString("Wait_For_Assignment")

                Standby_Signal = False

            ' Status 4 redraws the screen the same way as status 2, shows the restart count in red
            ' and enables Restart_Step_Timer. Unlike the other cases, it leaves Standby_Signal as
            ' it was.
            Case 4

                Hotspot_Completed_BarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Hotspot_Completed_BarButtonItem.Enabled = False

                Reset_Display(Current_Pset_Type)

                NavigationFrame.SelectedPageIndex = Current_Pset_Type
                String_Display(Current_Pset_Type, Current_Hotspot_ID)
                Pic_Display(Current_Pset_Type)
                Dispose_Hotspot()

                Work_Time_Target = CDate(Current_Step_Work_Time)

                Work_Time_BarStaticItem.Caption = "Process_Time" & Work_Time_Target.ToString("ss.ff")

                Work_Time_Display_Timer.Enabled = False

                Current_Step_No_LabelControl.Text = rm.GetString("Hotspot_Position") & Current_Step_ID.ToString & "/" & Current_Job_Step_Count.ToString

                Current_Step_Name_LabelControl.Text = Current_Step_Name

                Create_Pset01_Detail_DataTable()

                Current_Step_Message_LabelControl.ForeColor = System.Drawing.Color.White
                Current_Step_Message_LabelControl.BackColor = System.Drawing.Color.Red
                Current_Step_Message_LabelControl.Text = rm.GetString("Restart_Count") & Current_Step_Restart_Count.ToString

                Restart_Step_Timer.Enabled = True

            ' Statuses 5, 6 and 7 redraw the screen the same way as status 2 and differ only in
            ' the banner. Status 5 shows a green Order_Processing banner.
            Case 5

                Hotspot_Completed_BarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Hotspot_Completed_BarButtonItem.Enabled = False

                Reset_Display(Current_Pset_Type)

                NavigationFrame.SelectedPageIndex = Current_Pset_Type
                String_Display(Current_Pset_Type, Current_Hotspot_ID)
                Pic_Display(Current_Pset_Type)
                Dispose_Hotspot()

                Work_Time_Target = CDate(Current_Step_Work_Time)

                Work_Time_BarStaticItem.Caption = "Process_Time" & Work_Time_Target.ToString("ss.ff")

                Work_Time_Display_Timer.Enabled = False

                Current_Step_No_LabelControl.Text = rm.GetString("Hotspot_Position") & Current_Step_ID.ToString & "/" & Current_Job_Step_Count.ToString

                Current_Step_Name_LabelControl.Text = Current_Step_Name

                Create_Pset01_Detail_DataTable()

                Current_Step_Message_LabelControl.ForeColor = System.Drawing.Color.White
                Current_Step_Message_LabelControl.BackColor = System.Drawing.Color.Green
                Current_Step_Message_LabelControl.Text = rm.GetString("Order_Processing")

                Standby_Signal = False

            ' Status 6 shows the Step_Error text on a red banner.
            Case 6

                Hotspot_Completed_BarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Hotspot_Completed_BarButtonItem.Enabled = False

                Reset_Display(Current_Pset_Type)

                NavigationFrame.SelectedPageIndex = Current_Pset_Type
                String_Display(Current_Pset_Type, Current_Hotspot_ID)
                Pic_Display(Current_Pset_Type)
                Dispose_Hotspot()

                Work_Time_Target = CDate(Current_Step_Work_Time)

                Work_Time_BarStaticItem.Caption = "Process_Time" & Work_Time_Target.ToString("ss.ff")

                Work_Time_Display_Timer.Enabled = False

                Current_Step_No_LabelControl.Text = rm.GetString("Hotspot_Position") & Current_Step_ID.ToString & "/" & Current_Job_Step_Count.ToString

                Current_Step_Name_LabelControl.Text = Current_Step_Name

                Create_Pset01_Detail_DataTable()

                Current_Step_Message_LabelControl.ForeColor = System.Drawing.Color.White
                Current_Step_Message_LabelControl.BackColor = System.Drawing.Color.Red
                Current_Step_Message_LabelControl.Text = rm.GetString("Step_Error")

                Standby_Signal = False

            ' Status 7 shows the Step_Timeout text on a green banner.
            Case 7

                Hotspot_Completed_BarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Hotspot_Completed_BarButtonItem.Enabled = False

                Reset_Display(Current_Pset_Type)

                NavigationFrame.SelectedPageIndex = Current_Pset_Type
                String_Display(Current_Pset_Type, Current_Hotspot_ID)
                Pic_Display(Current_Pset_Type)
                Dispose_Hotspot()

                Work_Time_Target = CDate(Current_Step_Work_Time)

                Work_Time_BarStaticItem.Caption = "Process_Time" & Work_Time_Target.ToString("ss.ff")

                Work_Time_Display_Timer.Enabled = False

                Current_Step_No_LabelControl.Text = rm.GetString("Hotspot_Position") & Current_Step_ID.ToString & "/" & Current_Job_Step_Count.ToString

                Current_Step_Name_LabelControl.Text = Current_Step_Name

                Create_Pset01_Detail_DataTable()

                Current_Step_Message_LabelControl.ForeColor = System.Drawing.Color.White
                Current_Step_Message_LabelControl.BackColor = System.Drawing.Color.Green
                Current_Step_Message_LabelControl.Text = rm.GetString("Step_Timeout")

                Standby_Signal = False

        End Select

        ' This runs after every status, including codes that match no case, so a new step read can
        ' be started.
        Step_Read_Signal = False

        ' Button_Display(True) runs last, after the case has finished changing the screen.
        Button_Display(True)

    End Sub
End Class
