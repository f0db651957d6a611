' Restarts the current step of the running job on this runtime form. It records a Redo action
' against the job and reloads the step's row from the step table into the form's Current_Step_*
' fields, the work-time target, the finish-delay timer and the audio settings. The step's
' properties value is a pset id, and that pset's type decides which tab pages are shown and which
' background worker is started. The reload must finish before a worker starts, because the worker
' is started last and the fields it may use are filled first.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Threading.Thread
Imports System.Text
Imports TELVIRIX.Standard_Runtime
Imports System.Globalization


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Redo_Step()
        Dim Step_Info_Strs() As String
        Dim devStrs() As String
        Dim Audio_Strs() As String
        Dim Work_Time_Settings() As String
        Dim Delay_Time As TimeSpan

        ' The Redo status change is recorded before the step row is re-read, so the job table
        ' shows the redo even when the row turns out to be the "ASD" sentinel and nothing else is
        ' reloaded.
        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, Current_Job_Action.Redo)

        Step_Info_Strs = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, Current_Step_ID)

        ' An "ASD" first field means no usable step row, so the form state is left exactly as it
        ' was.
        If Step_Info_Strs(0) <> "ASD" Then
            ' Current_Step_ID is overwritten from the row before the label and the device lookup
            ' use it, so both follow the step that was read.
            Current_Step_ID = CInt(Step_Info_Strs(1))

            Job_Step_Info_Label.Text = "Job: " & Current_Job_ID.ToString() & " (" & Current_Job_Name & ") Step: " & Current_Step_ID.ToString() & "/" & Current_Job_Step_Count.ToString()

            Current_Step_Name = Step_Info_Strs(2)
            Current_Step_Description = Step_Info_Strs(3)
            Current_Step_Screen_Message = Step_Info_Strs(4)
            Current_Step_Properties = CInt(Step_Info_Strs(5))

            ' One part leaves over-time action at 0, e.g. "00:05:00" gives action 0, and two parts
            ' set it, e.g. "00:05:00,2" gives action 2. Any other count leaves the previous work
            ' time, action and target unchanged.
            Work_Time_Settings = Split(Step_Info_Strs(6), ",")
            Select Case Work_Time_Settings.Length
                Case 1
                    Current_Step_Work_Time = Work_Time_Settings(0)
                    Current_Step_Over_Time_Action = 0
                    Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                Case 2
                    Current_Step_Work_Time = Work_Time_Settings(0)
                    Current_Step_Over_Time_Action = CInt(Work_Time_Settings(1))
                    Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
            End Select

            Current_Step_Finish_Delay = Step_Info_Strs(7)
            Current_Step_Data_Export_Signal = CInt(Step_Info_Strs(8))

            ' The delay is parsed as a TimeSpan, e.g. "00:00:03" gives a 3000 ms interval. A zero
            ' or negative delay falls back to 1000 ms, because a timer interval must be positive.
            Delay_Time = TimeSpan.Parse(Current_Step_Finish_Delay)
            If Delay_Time.TotalMilliseconds > 0 Then
                Step_Delay_Timer.Interval = Delay_Time.TotalMilliseconds
            Else
                Step_Delay_Timer.Interval = 1000
            End If

            ' Field 9 is not read here. The audio field needs exactly three comma parts: device,
            ' mode, volume.
            Audio_Strs = Split(Step_Info_Strs(10), ",")
            If Audio_Strs.Length = 3 Then
                Current_Step_Audio_Device = Audio_Strs(0)
                Try
                    Current_Step_Audio_Mode = Audio_Strs(1)
                Catch ex As Exception
                    Current_Step_Audio_Mode = ""
                End Try

                Try
                    ' A volume that is not numeric, e.g. "abc", makes CInt throw and falls back to
                    ' 15.
                    Current_Step_Audio_Volume = CInt(Audio_Strs(2))
                Catch ex As Exception
                    Current_Step_Audio_Volume = 15
                End Try
            Else
                ' Without three parts, the audio device is set to the "ASD" sentinel and the mode
                ' and volume get their defaults.
                Current_Step_Audio_Device = "ASD"
                Current_Step_Audio_Mode = ""
                Current_Step_Audio_Volume = 15
            End If

            ' A properties value of 0 or less means no pset, so tabs and workers are left as they
            ' were.
            If Current_Step_Properties > 0 Then
                Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                Select Case Current_Pset_Type
                    Case 0
                        Application_ID_XtraTabPage.PageVisible = True
                        ' Only a signal of exactly 1 shows the CPK page.
                        If CPK_Display_Signal = 1 Then
                            CPK_XtraTabPage.PageVisible = True
                        Else
                            CPK_XtraTabPage.PageVisible = False
                        End If
                        IO_Status_XtraTabPage.PageVisible = True

                        ' Any value other than "0" or "1" leaves the bolt page's visibility
                        ' unchanged.
                        Select Case User_Module_Display_Array(6)
                            Case "0"
                                Bolt_Operation_XtraTabPage.PageVisible = False
                            Case "1"
                                Bolt_Operation_XtraTabPage.PageVisible = True
                        End Select

                        Clear_Device_Status()

                        ' Step IDs are 1-based and Step_Device_Name is 0-based, so step 1 reads
                        ' index 0.
                        If Me.Step_Device_Name(Current_Step_ID - 1) <> "ASD" Then
                            ' Each comma-separated device gets two status entries, one per suffix,
                            ' and both start at the NG byte. For example, "D1,D2" adds four
                            ' entries.
                            devStrs = Split(Me.Step_Device_Name(Current_Step_ID - 1), ",")
                            For i As Integer = 0 To (devStrs.Length - 1)
                                Add_Device_Status_Transfer(devStrs(i) & rm.GetString("Device_Status_Suffix_A", CultureInfo), Device_Status_NG_Byte)
                                Add_Device_Status_Transfer(devStrs(i) & rm.GetString("Device_Status_Suffix_B", CultureInfo), Device_Status_NG_Byte)
                            Next
                        End If

                        ' RunWorkerAsync throws when the worker is already busy. The empty Catch
                        ' then leaves the running worker going instead of starting a second run.
                        ' The same holds for each worker below.
                        Try
                            Tool_Connect_BackgroundWorker.RunWorkerAsync(1)
                        Catch ex As Exception
                        End Try

                    ' Types 1 to 6 hide every tab page, including the ASD control panel, and clear
                    ' device status before starting their own worker.
                    Case 1
                        Application_ID_XtraTabPage.PageVisible = False
                        CPK_XtraTabPage.PageVisible = False
                        Bolt_Operation_XtraTabPage.PageVisible = False
                        ASD_ControlPanel_XtraTabPage.PageVisible = False
                        IO_Status_XtraTabPage.PageVisible = False
                        Clear_Device_Status()

                        Try
                            Action_Confirm_BackgroundWorker.RunWorkerAsync(1)
                        Catch ex As Exception
                        End Try

                    Case 2
                        Application_ID_XtraTabPage.PageVisible = False
                        CPK_XtraTabPage.PageVisible = False
                        Bolt_Operation_XtraTabPage.PageVisible = False
                        ASD_ControlPanel_XtraTabPage.PageVisible = False
                        IO_Status_XtraTabPage.PageVisible = False
                        Clear_Device_Status()

                        ' Unlike type 0, the whole device string is registered as one entry,
                        ' without splitting on commas, and only with suffix A.
                        If Me.Step_Device_Name(Current_Step_ID - 1) <> "ASD" Then
                            Add_Device_Status_Transfer(Me.Step_Device_Name(Current_Step_ID - 1) & rm.GetString("Device_Status_Suffix_A", CultureInfo), Device_Status_NG_Byte)
                        End If

                        Try
                            Data_Input_BackgroundWorker.RunWorkerAsync(1)
                        Catch ex As Exception
                        End Try

                    Case 3
                        Application_ID_XtraTabPage.PageVisible = False
                        CPK_XtraTabPage.PageVisible = False
                        Bolt_Operation_XtraTabPage.PageVisible = False
                        ASD_ControlPanel_XtraTabPage.PageVisible = False
                        IO_Status_XtraTabPage.PageVisible = False
                        Clear_Device_Status()

                        Try
                            Data_Output_BackgroundWorker.RunWorkerAsync(1)
                        Catch ex As Exception
                        End Try

                    Case 4
                        Application_ID_XtraTabPage.PageVisible = False
                        CPK_XtraTabPage.PageVisible = False
                        Bolt_Operation_XtraTabPage.PageVisible = False
                        ASD_ControlPanel_XtraTabPage.PageVisible = False
                        IO_Status_XtraTabPage.PageVisible = False
                        Clear_Device_Status()

                        Try
                            IO_Work_BackgroundWorker.RunWorkerAsync(1)
                        Catch ex As Exception
                        End Try

                    Case 5
                        Application_ID_XtraTabPage.PageVisible = False
                        CPK_XtraTabPage.PageVisible = False
                        Bolt_Operation_XtraTabPage.PageVisible = False
                        ASD_ControlPanel_XtraTabPage.PageVisible = False
                        IO_Status_XtraTabPage.PageVisible = False
                        Clear_Device_Status()

                        Try
                            Pick_Light_Work_BackgroundWorker.RunWorkerAsync(1)
                        Catch ex As Exception
                        End Try

                    Case 6
                        Application_ID_XtraTabPage.PageVisible = False
                        CPK_XtraTabPage.PageVisible = False
                        Bolt_Operation_XtraTabPage.PageVisible = False
                        ASD_ControlPanel_XtraTabPage.PageVisible = False
                        IO_Status_XtraTabPage.PageVisible = False
                        Clear_Device_Status()

                        Try
                            Vision_Camera_Work_BackgroundWorker.RunWorkerAsync(1)
                        Catch ex As Exception
                        End Try
                End Select
            End If
        End If
    End Sub
End Class
