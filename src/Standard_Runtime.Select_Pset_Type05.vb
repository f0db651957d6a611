' Loads one pset from Pset_DataTable into the form's shared Current_Pset fields, unpacks its IO
' settings into 16 select and enable bits, updates the screen, and then sets up the step according
' to its stored status. Only a step with status 0 and IO type 0 enables Pset_Type05_Cycle_Scanner.
' Its Elapsed handler then polls the start condition on the pset's device. When the condition is
' met, it records a result row, sets the step status to 1 and starts the finish worker.
' IO_Stop_Work_Signal is shared by both paths: while it is True, the timer ticks do nothing.
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    'Current Pset Info


    Private Sub Select_Pset_Type05(ByVal Pset_ID As Integer, ByVal Barcode As String, ByVal Screen_Message As String)

        ' When the device type is 1, the barcode box is made read-only and cannot take focus, so
        ' it cannot be typed into.
        Dim Barcode_Scanner As Boolean = Barcode_Scanner_Device_Type = 1
        If Barcode_Scanner = True Then
            Barcode_TextEdit.Properties.ReadOnly = True
            Barcode_TextEdit.Properties.AllowFocused = False
        End If

        Pset_Type_Result_View_NavigationFrame.SelectedPageIndex = 4
        Pset_Redo_Button.Enabled = False

        Dim PSet_Data() As String = Read_Pset_Data_From_DT(Pset_DataTable, Pset_ID)
        Dim IO_Box_Index As Integer = 0

        ' An empty first field skips all loading; only the progress panel at the end is hidden.
        If PSet_Data(0) <> "" Then

            Current_VIN = Barcode

            'Pset Info
            Current_Pset_ID = PSet_Data(0)
            Current_Pset_Name = PSet_Data(1)
            Current_Pset_Type = PSet_Data(2)
            Current_Pset_Barcode_Select = PSet_Data(3)
            Current_Pset_Device_Name = PSet_Data(4)

            ' All remaining setup, including arming the timer, needs a device name, because the
            ' start condition is read from that device.
            If Current_Pset_Device_Name <> "" Then

                Try
                    ' Every entry is checked, so the last match wins, and the index stays 0 if
                    ' nothing matches; an exception here is swallowed.
                    For i = 0 To IO_Box.Length - 1
                        If IO_Box_Name(i) = Current_Pset_Device_Name Then
                            IO_Box_Index = i
                        End If
                    Next
                Catch ex As Exception
                End Try

                Current_Pset_Batch_Size = PSet_Data(5)
                Current_Pset_Batch_Count = 0

                Current_Tool_1_Count = 0
                Current_Tool_2_Count = 0

                Current_Pset_Properties = PSet_Data(6)

                Current_Pset_Screen_Background_Image = PSet_Data(7)
                ' The size is fixed at 600 by 450 whatever image is set.
                Current_Pset_Screen_Background_Width = 600
                Current_Pset_Screen_Background_Height = 450

                ' The help document is replaced only by a non-empty value, so otherwise the
                ' previous pset's document stays; the video and message are always replaced.
                If PSet_Data(10) <> "" Then
                    Current_Pset_Help_Document = PSet_Data(10)
                End If
                Current_Pset_Help_Video = PSet_Data(11)
                Current_Pset_Display_Message = PSet_Data(12)

                Picture_Display_NavigationPage_EmptySpaceItem.Text = Current_Pset_Name

                ' Properties are expected as "type,settings", e.g. "0,1#0#...": field 0 is the IO
                ' type and field 1 is the bit string; fewer than two fields throws here.
                Dim Pset_Properties() As String = Current_Pset_Properties.Split(","c)
                Current_Pset_IO_Type = Pset_Properties(0)
                Current_Pset_IO_Properties = Pset_Properties(1)

                Dim IO_Bit_Data() As String = Current_Pset_IO_Properties.Split("#"c)

                ' Each group of 16 fields holds 8 select values followed by 8 enable values. With
                ' 16 fields, bits 1-8 come from fields 0-7 and 8-15, and bits 9-16 are zeroed.
                ' With 32 fields, bits 9-16 come from fields 16-23 and 24-31. Any other count
                ' leaves the arrays as the previous pset left them.
                Select Case IO_Bit_Data.Length
                    Case 16
                        For i = 0 To 7
                            Current_Pset_IO_Bit_Select(i) = IO_Bit_Data(i)
                            Current_Pset_IO_Bit_Enable(i) = IO_Bit_Data(i + 8)
                        Next
                        For i = 8 To 15
                            Current_Pset_IO_Bit_Select(i) = 0
                            Current_Pset_IO_Bit_Enable(i) = 0
                        Next

                    Case 32
                        For i = 0 To 7
                            Current_Pset_IO_Bit_Select(i) = IO_Bit_Data(i)
                            Current_Pset_IO_Bit_Enable(i) = IO_Bit_Data(i + 8)
                        Next
                        For i = 8 To 15
                            Current_Pset_IO_Bit_Select(i) = IO_Bit_Data(i + 8)
                            Current_Pset_IO_Bit_Enable(i) = IO_Bit_Data(i + 16)
                        Next

                End Select

                ' A non-blank message from the caller overrides the pset's own display message.
                If Trim(Screen_Message) = "" Then
                    Screen_Message_LabelControl.Text = Current_Pset_Display_Message
                Else
                    Screen_Message_LabelControl.Text = Screen_Message
                End If

                'Store Pset Info Data to Tab_Current_Pset_Detail Data Table before working on Pset data
                Create_Pset05_Detail_DataTable()

                'Set job step status to In Process
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 4)

                ' Focusing a row further down first moves the grid past the step, then the final
                ' focus lands on row Current_Step_ID - 1, so step 1 is row handle 0.
                Current_Job_GridView.FocusedRowHandle = Current_Step_ID + 5
                Current_Job_GridView.FocusedRowHandle = Current_Step_ID - 1

                'Start Work
                Barcode_TextEdit.Text = Current_Job_Code

                ' The status is read back after being set to 4 above, so this branch depends on
                ' what Read_Step_Status reports.
                Dim Current_Step_Status As Integer
                Current_Step_Status = Read_Step_Status(Current_Job_ID, Current_Step_ID)

                ' Only a step not yet in process gets armed. IO type 0 starts the timer to wait
                ' for the start signal. IO type 1 hands the output settings to the output worker and
                ' keeps the timer off.
                Select Case Current_Step_Status
                    Case 0 'Not in Process

                        Select Case Current_Pset_IO_Type
                            Case 0
                                IO_Stop_Work_Signal = False
                                Pset_Type05_Cycle_Scanner.Enabled = True

                            ' Type 1 passes the raw bit string to the output worker and keeps the
                            ' timer off, so no start-condition polling happens for this type.
                            Case 1
                                Try
                                    IO_Work_Out_Work_BackgroundWorker.RunWorkerAsync(Current_Pset_IO_Properties)
                                Catch ex As Exception
                                End Try

                                IO_Stop_Work_Signal = True
                                Pset_Type05_Cycle_Scanner.Enabled = False

                        End Select

                        'Set job step status to In Process
                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 4)

                    ' Completed and stopped steps are not rerun; the timer is turned off and the
                    ' job status is set to 5 or 6.
                    Case 1 'Completed 
                        IO_Stop_Work_Signal = True
                        Pset_Type05_Cycle_Scanner.Enabled = False
                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 5)

                    Case 2 'Stopped
                        IO_Stop_Work_Signal = True
                        Pset_Type05_Cycle_Scanner.Enabled = False
                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 6)

                End Select

            End If

        End If

        Loading_ProgressPanel.Visible = False

    End Sub

    Private Sub Pset_Type05_Cycle_Scanner_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Pset_Type05_Cycle_Scanner.Elapsed

        ' The stop flag is shared with Select_Pset_Type05, so a tick does nothing unless type 0
        ' armed it.
        Dim Work_Signal = Not IO_Stop_Work_Signal

        If Work_Signal = True Then

            Dim Scan_Count As Integer = 0

            If Current_Pset_Device_Name <> "" Then

                Dim Pset_Start = Pset_Starting_Condition_Detect(Current_Pset_Device_Name, Current_Pset_IO_Bit_Enable, Current_Pset_IO_Bit_Select)

                If Pset_Start = True Then

                    ' The busy check prevents a second finish run while one is active; the timer
                    ' itself keeps running.
                    If Not Pset_Finish_BackgroundWorker.IsBusy Then
                        Dim PSet_Data(7) As String

                        ' The result ID is fetched once per step and reused on later ticks while
                        ' it stays set.
                        If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                        End If

                        PSet_Data(0) = Current_Pset_Result_ID
                        PSet_Data(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
                        PSet_Data(2) = User_Name
                        PSet_Data(3) = Current_Job_Code

                        PSet_Data(4) = Current_Pset_IO_Type

                        Dim Append_Step_Data As String = ""
                        ' Only enabled bits are listed, numbered from 1; select 0 means ON and 1
                        ' means OFF. For example, enables on bits 1 and 3 with selects 0 and 1
                        ' give "1-ON,3-OFF". Any other select value leaves the state empty, giving
                        ' e.g. "2-".
                        For i = 0 To 15 Step 1
                            Dim Append_IO_Box_ON_OFF = Current_Pset_IO_Bit_Enable(i) = 1
                            If Append_IO_Box_ON_OFF = True Then
                                Dim IO_Bit_State As String = ""
                                Select Case Current_Pset_IO_Bit_Select(i)
                                    Case 0
                                        IO_Bit_State = "ON"
                                    Case 1
                                        IO_Bit_State = "OFF"
                                End Select
                                Append_Step_Data = Append_Step_Data + (i + 1).ToString + "-" + IO_Bit_State + ","
                            End If
                        Next
                        Append_Step_Data = Append_Step_Data.TrimEnd(","c)
                        Current_Step_Data = Append_Step_Data

                        ' The stored row has eight fields: result ID, time, user, job code, IO
                        ' type, step data, an empty field and the redo count.
                        PSet_Data(5) = Current_Step_Data
                        PSet_Data(6) = vbNullString
                        PSet_Data(7) = Current_Pset_Redo_Count

                        Store_Pset05_Data_To_DataTable(PSet_Data)
                        ' The step is marked 1 before the finish worker runs; a failure to start
                        ' the worker is swallowed and leaves this status in place.
                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)

                        Try
                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Pset_Type05")
                        Catch ex As Exception
                        End Try

                    End If

                End If

            End If

        End If

    End Sub

End Class
