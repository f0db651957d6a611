' Runs when either the job-finish or the step-finish background worker completes, and returns the
' form from a running job to an idle state. Abort_Signal picks one of two branches. Both branches
' lock the job controls. Each branch can also clear the hotspot drawing and set the tower light.
' After that, the method schedules the next cycle, checks the count limit and resets the shared
' per-tool signal arrays. It then stops the cycle scanners, logs the job in the history grid and
' re-arms barcode input. Abort_Signal and Job_All_Finish are read and then cleared here, so they
' must be set before the worker finishes.
Imports System.ComponentModel

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' One handler serves both workers, so it cannot tell which worker finished. Every decision
    ''' rests on the shared form fields, not on sender or e.
    ''' </summary>
    Private Sub Job_Finish_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Job_Finish_BackgroundWorker.RunWorkerCompleted, Job_Step_Finish_BackgroundWorker.RunWorkerCompleted
        Dim i As Integer
        Dim ii As Integer
        Dim n As Integer
        Dim Count_Confirm_Form As Count_Confirm
        Dim Tower_Light_Parameter() As Integer
        Dim Count_Current As Integer
        Dim Count_Limit As Integer

        ' The finish-check timer is stopped before any flag or array below is reset.
        Job_Finish_Check_Timer.Enabled = False

        ' The barcode text is cleared only when Remote_DatabaseType is 0.
        If Remote_DatabaseType = 0 Then
            Barcode_TextEdit.Text = ""
        End If

        If Abort_Signal Then
            'Abort Job Finish
            Job_Select_Button_TileItem.Enabled = True
            Start_Pause_Button_TileItem.Enabled = False
            Next_Step_Button_TileItem.Enabled = False
            Abort_Job_Button_TileItem.Enabled = False
            Station_Main.Enabled = False
            Step_Display_Panel.Enabled = False
            Help_Button_TileItem.Enabled = False
            Setting_Button_TileItem.Enabled = False

            ' Hotspot teardown happens only when Current_Job_Data_Reserve is 0. The abort path
            ' shows page 4, while the normal path shows page 3.
            If Current_Job_Data_Reserve = 0 Then
                Detail_Display_NavigationFrame.SelectedPageIndex = 4

                ' Each teardown step has its own empty Try, so a failure while disposing shapes
                ' still lets the clear and container disposal run.
                Try
                    If Hotspot_OvalShape IsNot Nothing Then
                        For i = 0 To Hotspot_OvalShape.Length - 1
                            Hotspot_OvalShape(i).Dispose()
                        Next
                    End If
                Catch ex As Exception
                End Try

                Try
                    Hotspot_Data_ShapeContainer.Shapes.Clear()
                Catch ex As Exception
                End Try

                Try
                    Hotspot_Data_ShapeContainer.Dispose()
                Catch ex As Exception
                End Try
            End If

            ' The tower light is driven only when a device name is set. Type 0 goes through
            ' Tower_Light_Work with the IO box name. Types 1 and 2 do nothing. Type 3 sends a
            ' four-value array to the Tower_Light device.
            If Tower_Light_Device_Name <> "" Then
                Select Case Tower_Light_Device_Type
                    Case 0
                        Tower_Light_Yellow_Status = 1
                        Call Tower_Light_Work(Tower_Light_IO_Box_Name, Tower_Light_Red_Status, Tower_Light_Yellow_Status, Tower_Light_Blue_Status, Tower_Light_Green_Status, Tower_Light_Buzzer_Status)
                    Case 1
                    Case 2
                    Case 3
                        Try
                            Tower_Light_Yellow_Status = 1
                            Tower_Light_Red_Status = 1

                            ' The buzzer gets status 2 only when Tower_Light_Buzzer_Used is 1;
                            ' otherwise it is 0.
                            If Tower_Light_Buzzer_Used = 1 Then
                                Tower_Light_Buzzer_Status = 2
                            Else
                                Tower_Light_Buzzer_Status = 0
                            End If

                            ' New Integer(3) makes four slots, indexed 0 to 3. The order sent is
                            ' yellow, green, red, buzzer.
                            Tower_Light_Parameter = New Integer(3) {}
                            Tower_Light_Parameter(0) = Tower_Light_Yellow_Status
                            Tower_Light_Parameter(1) = Tower_Light_Green_Status
                            Tower_Light_Parameter(2) = Tower_Light_Red_Status
                            Tower_Light_Parameter(3) = Tower_Light_Buzzer_Status
                            Call Tower_Light_Status_Set(Tower_Light, Tower_Light_Parameter)

                            ' Buzzer_Timer is started only on the abort path for a type 3 device.
                            Buzzer_Timer.Enabled = True
                        Catch ex As Exception
                        End Try
                End Select
            End If
        Else
            'Normal Job Finish
            Job_Select_Button_TileItem.Enabled = True
            Start_Pause_Button_TileItem.Enabled = False
            Next_Step_Button_TileItem.Enabled = False
            Abort_Job_Button_TileItem.Enabled = False
            Station_Main.Enabled = False
            Step_Display_Panel.Enabled = False
            Help_Button_TileItem.Enabled = False
            Setting_Button_TileItem.Enabled = False

            ' When the job finished without Job_All_Finish set, only the control lock above
            ' applies. The display and light stay as they were.
            If Job_All_Finish Then
                If Current_Job_Data_Reserve = 0 Then
                    Detail_Display_NavigationFrame.SelectedPageIndex = 3

                    Try
                        If Hotspot_OvalShape IsNot Nothing Then
                            For i = 0 To Hotspot_OvalShape.Length - 1
                                Hotspot_OvalShape(i).Dispose()
                            Next
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        Hotspot_Data_ShapeContainer.Shapes.Clear()
                    Catch ex As Exception
                    End Try

                    Try
                        Hotspot_Data_ShapeContainer.Dispose()
                    Catch ex As Exception
                    End Try
                End If

                If Tower_Light_Device_Name <> "" Then
                    Select Case Tower_Light_Device_Type
                        Case 0
                            Tower_Light_Yellow_Status = 1
                            Call Tower_Light_Work(Tower_Light_IO_Box_Name, Tower_Light_Red_Status, Tower_Light_Yellow_Status, Tower_Light_Blue_Status, Tower_Light_Green_Status, Tower_Light_Buzzer_Status)
                        Case 1
                        Case 2
                        Case 3
                            Try
                                Tower_Light_Yellow_Status = 1
                                ' Yellow and green are set to 1, while red and buzzer keep
                                ' whatever values they held before.
                                Tower_Light_Green_Status = 1

                                Tower_Light_Parameter = New Integer(3) {}
                                Tower_Light_Parameter(0) = Tower_Light_Yellow_Status
                                Tower_Light_Parameter(1) = Tower_Light_Green_Status
                                Tower_Light_Parameter(2) = Tower_Light_Red_Status
                                Tower_Light_Parameter(3) = Tower_Light_Buzzer_Status
                                Call Tower_Light_Status_Set(Tower_Light, Tower_Light_Parameter)
                            Catch ex As Exception
                            End Try
                    End Select
                End If
            End If
        End If

        'Next Cycle Mode
        If Current_Job_Cycle_Mode = 1 Then
            ' The next cycle is timed to start only when cycle mode is 1, start-select mode is 0
            ' and the job was not aborted.
            If Station_Start_Select_Mode = 0 Then
                If Not Abort_Signal Then
                    Cycle_Start_Timer.Enabled = True
                End If
            End If
        End If

        'Count Confirm
        If Not Abort_Signal Then
            ' The count check runs only for a non-aborted job when Count_Confirmed_Signal is 1.
            If Count_Confirmed_Signal = 1 Then
                Count_Current = CInt(Count_Data_Read("", "", "", Format(Now, "")))
                Count_Limit = CInt(Count_Data_Read("", "", "", Format(Now, "")))

                ' Both values come from Count_Data_Read through CInt. For example, current 50 and
                ' limit 50 opens the modal Count_Confirm dialog, and the rest of this method waits
                ' until the dialog closes.
                If Count_Current >= Count_Limit Then
                    Count_Confirm_Form = New Count_Confirm(Station_Login_Device, 0)
                    Count_Confirm_Form.ShowDialog()
                End If
            End If
        End If

        ' Both flags are cleared only after the branches, the cycle check and the count check have
        ' read them.
        Abort_Signal = False
        Job_All_Finish = False

        'Tool Signal Reset
        For i = 0 To Tool_Name.Length - 1
            Tool_Stop_Work_Signal(i) = True
            Tool_Ready_Signal(i) = False
            Tool_Socket_Ready_Signal(i) = False
            Tool_Final_Enable(i) = False
            Tool_Final_Disable(i) = False
            Tool_Offline_Signal(i) = False
            Force_Tool_Signal(i) = False
            Tool_Force_Disable(i) = False
            Tool_Parameter_Transfer_Signal(i) = False
            Tool_IO_Output_Signal(i) = False
            Tool_Socket_Output_Signal(i) = False
            Tool_Inpos_Signal(i) = False
        Next

        'Tool In Used Reset
        For n = 0 To Step_Device_Name.Length - 1
            If Step_Device_Name(n) <> "" Then
                Try
                    For ii = 0 To Tool_Name.Length - 1
                        If Tool_Name(ii) = Step_Device_Name(n) Then
                            Tool_In_Used(ii) = False
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
        Next

        ' This sets the IO stop flag, alongside the per-tool stop flags set above.
        IO_Stop_Work_Signal = True

        Pset_Type01_Cycle_Scanner_1.Enabled = False
        Pset_Type01_Cycle_Scanner_2.Enabled = False
        Pset_Type01_Cycle_Scanner_3.Enabled = False
        Pset_Type01_Cycle_Scanner_4.Enabled = False
        Pset_Type01_Cycle_Scanner_5.Enabled = False
        Pset_Type01_Cycle_Scanner_6.Enabled = False
        Pset_Type01_Cycle_Scanner_7.Enabled = False
        Pset_Type01_Cycle_Scanner_8.Enabled = False
        Pset_Type05_Cycle_Scanner.Enabled = False
        Pset_Type06_Cycle_Scanner.Enabled = False
        Pset_Type07_Cycle_Scanner.Enabled = False

        ' The IO detect timer restarts only when the settings display is not showing.
        If Settings_Display_Signal Then
            Job_Finish_IO_Detect_Timer.Enabled = False
        Else
            Job_Finish_IO_Detect_Timer.Enabled = True
        End If

        'Job History
        Dim Row_Index As Integer = History_Barcode_DataGridView.Rows.Add()
        History_Barcode_DataGridView.Rows(Row_Index).Cells(0).Value = Row_Index + 1
        History_Barcode_DataGridView.Rows(Row_Index).Cells(1).Value = Current_Job_Code
        History_Barcode_DataGridView.Rows(Row_Index).Cells(2).Value = Format(Now, "")

        History_Barcode_DataGridView.Sort(History_Barcode_DataGridView.Columns(0), System.ComponentModel.ListSortDirection.Descending)
        ' The Pset status flags are cleared so the next job starts without a carried-over result.
        Current_Pset_Type01_Status = False
        Current_Pset_Status = False

        'Barcode Scanner
        If Station_Start_Select_Device <> "" Then
            ' The scanner is closed only for device type 4, and only when a start-select device is
            ' configured.
            If Barcode_Scanner_Device_Type = 4 Then
                Try
                    Barcode_Scanner.Close()
                Catch ex As Exception
                End Try
            End If
        End If

        ' For scanner type 1, the barcode box is made editable and focused so the next code can be
        ' entered directly.
        If Barcode_Scanner_Device_Type = 1 Then
            Barcode_TextEdit.Properties.ReadOnly = False
            Barcode_TextEdit.Properties.AllowFocused = True
            Barcode_TextEdit.Focus()
        End If

        'Screen Protect
        If Screen_Protect_Signal Then
            Screen_Protect_Timer.Enabled = True
        End If

    End Sub

End Class
