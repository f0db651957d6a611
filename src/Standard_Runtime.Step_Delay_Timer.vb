' Advances a running job to its next step each time the step delay timer elapses. The handler
' reads the following step's row from the step table, copies its fields into the form's shared
' Current_Step_* state, and sets the timer interval to that step's finish delay. It then checks
' the stored status of the new step. A fresh step (status 0) that has a pset number sets up the
' tab pages and device status for the pset type, stops the timer and hands control to
' Show_Pset_Pages. A finished step (status 1 or 2) that is the job's last stops the timer, and for
' job types 2 and 3 asks for the end barcode.
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports Sygole.HFReader
Imports System.Text

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The timer is disabled only in the pset branch and on the last finished step. Every other
    ''' path leaves it enabled with a new Interval, so it keeps firing and walking through the
    ''' steps.
    ''' </summary>
    Private Sub Step_Delay_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Step_Delay_Timer.Elapsed
        Dim Step_Data() As String
        ' Looks up the row for Current_Step_ID + 1, so a counter of 3 reads step 4. The returned
        ' array is read by fixed field positions further down.
        Step_Data = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, Current_Step_ID + 1)
        ' A first field of "==" means no next step was found. The handler then changes nothing,
        ' including the timer's interval and enabled state.
        Dim Step_Data_Signal As Boolean = Step_Data(0) <> "=="
        If Step_Data_Signal Then
            ' The step ID is taken from the row rather than incremented. Step_Device_Name is later
            ' indexed with Current_Step_ID - 1, so step 1 uses element 0.
            Current_Step_ID = CInt(Step_Data(1))
            Job_Step_Info_LabelControl.Text = "" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()
            Current_Step_Name = Step_Data(2)
            Current_Step_Description = Step_Data(3)
            Current_Step_Screen_Message = Step_Data(4)
            ' Field 5 is the pset number. A value of zero or less means the step has no pset,
            ' which the Pset_Signal test checks.
            Current_Step_Properties = CInt(Step_Data(5))
            ' Field 6 is the work time, optionally followed by a comma and an over-time action.
            ' One part gives action 0 and two parts take the action from the second part. Any
            ' other number of parts keeps the previous step's work time, action and
            ' Work_Time_Target.
            Dim Step_Properties() As String = Step_Data(6).Split(",")
            Select Case Step_Properties.Length
                Case 1
                    Current_Step_Work_Time = Step_Properties(0)
                    Current_Step_Over_Time_Action = 0
                    Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                Case 2
                    Current_Step_Work_Time = Step_Properties(0)
                    Current_Step_Over_Time_Action = CInt(Step_Properties(1))
                    Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
            End Select
            Current_Step_Finish_Delay = Step_Data(7)
            Current_Step_Data_Export_Signal = CInt(Step_Data(8))
            ' TimeSpan.Parse turns the finish delay into milliseconds, so "00:00:02" gives an
            ' interval of 2000. A string it can't parse throws out of the handler before any later
            ' fields are applied.
            Dim Step_Delay_Time As TimeSpan = TimeSpan.Parse(Current_Step_Finish_Delay)
            Dim Finish_Delay_Signal As Boolean = Step_Delay_Time.TotalMilliseconds > 0
            If Finish_Delay_Signal Then
                Step_Delay_Timer.Interval = Step_Delay_Time.TotalMilliseconds
            Else
                ' Timers.Timer rejects an Interval of zero or less. A zero or negative delay
                ' therefore falls back to one second between step reads.
                Step_Delay_Timer.Interval = 1000
            End If
            ' Field 10 counts as audio settings only when it splits into exactly three parts:
            ' device, mode and volume. Otherwise the device becomes "==" with an empty mode and
            ' volume 15. A third part that CInt can't convert also gives volume 15.
            Dim Step_Audio_Data() As String = Step_Data(10).Split(",")
            Dim Audio_Driver_Signal As Boolean = Step_Audio_Data.Length = 3
            If Audio_Driver_Signal Then
                Current_Step_Audio_Device = Step_Audio_Data(0)
                Try
                    Current_Step_Audio_Mode = Step_Audio_Data(1)
                Catch ex As Exception
                    Current_Step_Audio_Mode = ""
                End Try
                Try
                    Current_Step_Audio_Volume = CInt(Step_Audio_Data(2))
                Catch ex As Exception
                    Current_Step_Audio_Volume = 15
                End Try
            Else
                Current_Step_Audio_Device = "=="
                Current_Step_Audio_Mode = ""
                Current_Step_Audio_Volume = 15
            End If
            ' Status is read for the step just loaded. Statuses other than 0, 1 and 2 do nothing
            ' beyond the field updates above.
            Dim Step_Status As Integer = Read_Step_Status(Current_Job_ID, Current_Step_ID)
            Select Case Step_Status
                Case 0
                    Dim Pset_Signal As Boolean = Current_Step_Properties > 0
                    If Pset_Signal Then
                        'Pset mapping
                        Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                        ' The pset type picks which tab pages to hide or show and which counter
                        ' editor to zero. Every type clears the device status first. Types with no
                        ' matching case only stop the timer and call Show_Pset_Pages.
                        Select Case Current_Pset_Type
                            Case 0
                                ' Type 0 also clears the final enable and disable flags for every
                                ' tool, one entry per Tool_Name element.
                                For n = 0 To Tool_Name.Length - 1
                                    Tool_Final_Enable(n) = False
                                    Tool_Final_Disable(n) = False
                                Next
                                Application_ID_XtraTabPage.PageVisible = True
                                If CPK_Display_Signal = 1 Then
                                    CPK_Chart_XtraTabPage.PageVisible = True
                                Else
                                    CPK_XtraTabPage.PageVisible = False
                                End If
                                IO_Status_XtraTabPage.PageVisible = True
                                ' Element 6 of the user module display settings controls the user
                                ' module page. Values other than "0" and "1" leave its visibility
                                ' as it was.
                                Dim User_Module_Display As String = User_Module_Display_Array(6)
                                If User_Module_Display = "0" Then
                                    User_Module_XtraTabPage.PageVisible = False
                                ElseIf User_Module_Display = "1" Then
                                    User_Module_XtraTabPage.PageVisible = True
                                End If
                                Clear_Device_Status()
                                'Display config for Linked Tool
                                If Step_Device_Name(Current_Step_ID - 1) <> "==" Then
                                    Dim CurDevTool() As String = Step_Device_Name(Current_Step_ID - 1).Split(",")
                                    For n = 0 To CurDevTool.Length - 1
                                        Add_Device_Status_Transfer(CurDevTool(n) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                        Add_Device_Status_Transfer(CurDevTool(n) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                    Next
                                End If
                                Try
                                    ' The empty Catch lets the step setup go on even if the
                                    ' counter editor can't take the value. The other types reset
                                    ' their counters the same way.
                                    Job_Counter_TextEdit.EditValue = 0
                                Catch ex As Exception
                                End Try
                            Case 1
                                Screw_Count_XtraTabPage.PageVisible = False
                                CPK_Chart_XtraTabPage.PageVisible = False
                                User_Module_XtraTabPage.PageVisible = False
                                Torque_Chart_XtraTabPage.PageVisible = False
                                Angle_Chart_XtraTabPage.PageVisible = False
                                Clear_Device_Status()
                                Try
                                    Tool_Counter_TextEdit.EditValue = 0
                                Catch ex As Exception
                                End Try
                            Case 2
                                Screw_Count_XtraTabPage.PageVisible = False
                                CPK_Chart_XtraTabPage.PageVisible = False
                                Bolt_Operation_XtraTabPage.PageVisible = False
                                Torque_Chart_XtraTabPage.PageVisible = False
                                Angle_Chart_XtraTabPage.PageVisible = False
                                Clear_Device_Status()
                                ' Unlike type 0, type 2 adds the whole entry as one device name
                                ' without splitting on commas.
                                If Step_Device_Name(Current_Step_ID - 1) <> "==" Then
                                    Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                End If
                                Try
                                    Bolt_Counter_TextEdit.EditValue = 0
                                Catch ex As Exception
                                End Try
                            Case 3
                                Screw_Count_XtraTabPage.PageVisible = False
                                CPK_Chart_XtraTabPage.PageVisible = False
                                User_Module_XtraTabPage.PageVisible = False
                                Torque_Chart_XtraTabPage.PageVisible = False
                                IO_Status_XtraTabPage.PageVisible = False
                                Clear_Device_Status()
                                Try
                                    Vision_Counter_TextEdit.EditValue = 0
                                Catch ex As Exception
                                End Try
                            Case 4
                                Screw_Count_XtraTabPage.PageVisible = False
                                CPK_Chart_XtraTabPage.PageVisible = False
                                User_Module_XtraTabPage.PageVisible = False
                                ASD_ControlPanel_XtraTabPage.PageVisible = False
                                IO_Status_XtraTabPage.PageVisible = False
                                Clear_Device_Status()
                                Try
                                    Scanner_Counter_TextEdit.EditValue = 0
                                Catch ex As Exception
                                End Try
                            Case 5
                                Screw_Count_XtraTabPage.PageVisible = False
                                CPK_XtraTabPage.PageVisible = False
                                User_Module_XtraTabPage.PageVisible = False
                                ASD_ControlPanel_XtraTabPage.PageVisible = False
                                Angle_Chart_XtraTabPage.PageVisible = False
                                Clear_Device_Status()
                                Try
                                    Press_Counter_TextEdit.EditValue = 0
                                Catch ex As Exception
                                End Try
                            Case 6
                                Screw_Count_XtraTabPage.PageVisible = False
                                CPK_Chart_XtraTabPage.PageVisible = False
                                User_Module_XtraTabPage.PageVisible = False
                                Torque_Chart_XtraTabPage.PageVisible = False
                                Angle_Chart_XtraTabPage.PageVisible = False
                                Clear_Device_Status()
                                Try
                                    Sensor_Counter_TextEdit.EditValue = 0
                                Catch ex As Exception
                                End Try
                        End Select
                        ' Stopping the timer here holds the job on this step, whose worker starts
                        ' as the job start's does (Show_Pset_Pages). Steps without a pset leave the
                        ' timer running.
                        Step_Delay_Timer.Enabled = False
                        ' Show_Pset_Pages runs after the timer is stopped, so no further tick can
                        ' load another step while this one is being set up.
                        Show_Pset_Pages()
                    End If
                Case 1, 2
                    ' Statuses 1 and 2 act only on the last step, for example step 5 of a 5-step
                    ' job, where the timer is stopped. Earlier steps leave it running, so the next
                    ' tick reads the following step.
                    Dim Next_Step_Signal As Boolean = Current_Step_ID < Current_Job_Step_Count
                    If Not Next_Step_Signal Then
                        Step_Delay_Timer.Enabled = False
                        Select Case Current_Job_Type
                            Case 0, 1
                                ' The job code is written back only while the editor doesn't have
                                ' focus, so text the operator is typing is not overwritten.
                                Dim Job_Code_Signal As Boolean = Not Job_Code_TextEdit.Focused
                                If Job_Code_Signal Then
                                    Job_Code_TextEdit.EditValue = Current_Job_Code
                                End If
                            Case 2, 3
                                Dim Job_Code_Signal As Boolean = Not Job_Code_TextEdit.Focused
                                If Job_Code_Signal Then
                                    Dim End_Barcode As String = ""
                                    ' An empty end barcode falls back to the job code, so the
                                    ' dialog always has a barcode to check against.
                                    If Current_Job_End_Barcode = "" Then
                                        End_Barcode = Current_Job_Code
                                    Else
                                        End_Barcode = Current_Job_End_Barcode
                                    End If
                                    ' The dialog appears only if the job isn't already aborted. An
                                    ' earlier abort skips it and leaves Abort_Signal and the NG
                                    ' flag as they were.
                                    If Not Abort_Signal Then
                                        Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                                        ' The current barcode receive status is saved, set to 106
                                        ' while the modal dialog is open, and restored once the
                                        ' dialog closes.
                                        Barcode_Receive_Status = 106
                                        Dim Job_End_Form As New Job_End_Barcode_Enter(End_Barcode, Current_Job_Type, Remote_Vision_Inspection_Signal, Current_Job_ID)
                                        Job_End_Form.ShowDialog()
                                        ' A false Signal from the dialog marks the job aborted.
                                        ' The same value is copied to
                                        ' Current_Job_End_Barcode_NG_Signal.
                                        If Job_End_Form.Signal Then
                                            Abort_Signal = False
                                        Else
                                            Abort_Signal = True
                                        End If
                                        Current_Job_End_Barcode_NG_Signal = Abort_Signal
                                        Barcode_Receive_Status = Last_Barcode_Receive_Status
                                    End If
                                    ' For job types 2 and 3 the job code is put back after the
                                    ' dialog whatever its outcome, as long as the editor still
                                    ' lacks focus.
                                    Job_Code_TextEdit.EditValue = Current_Job_Code
                                End If
                        End Select
                    End If
            End Select
        End If
    End Sub
End Class
