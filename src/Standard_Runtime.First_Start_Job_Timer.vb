' Loads the station's default job when the startup timer fires and puts the runtime form into a
' running state for it. The handler reads the job's row from Job_DataTable and splits its packed
' fields, delimited by semicolons, commas and hashes, into the form's Current_Job_* fields. It
' then checks the in-position inputs, drives the configured OK, NG and run outputs on the matching
' I/O box, and loads the OK and NG pictures. For job types 0, 2 and 3 it builds the step table,
' loads step 1, obtains a barcode and starts the background worker that matches the step's Pset
' type. Job type 1 only prepares the step devices and the job code and leaves the start to
' Current_Job_Step_Start_Type. Everything is written into fields of the partial Standard_Runtime
' form, which the other handlers of the form read afterwards.
Imports System.IO
Imports Vision_Inspection
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs each time First_Start_Job_Timer elapses while enabled. When Enter_Signal is True, or
    ''' the default job has no row, nothing happens past the first two assignments. The in-position
    ''' check can also end the load early. Sections wrapped in Try fall back to defaults on
    ''' malformed fields. The bare CInt, CDate and TimeSpan.Parse calls are not wrapped, so they
    ''' throw out of the handler on malformed input and leave the job only partly loaded.
    ''' </summary>
    Private Sub First_Start_Job_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles First_Start_Job_Timer.Elapsed
        ' The timer is disabled before any work so it acts as a one-shot. No further Elapsed event
        ' comes from it while this long handler runs, including while the modal barcode dialog is
        ' open. The timer has to be enabled again before it can load a job a second time.
        First_Start_Job_Timer.Enabled = False
        ' The station's default job is copied into the temporary selection even when Enter_Signal
        ' makes the rest of the handler skip the load.
        Current_Select_Assembly_Temp = Station_Default_Job

        If Not Enter_Signal Then
            ' Job_Data is positional: 0 is the id, 1 the name, 2 the description, 3 the step
            ' count, 4 the cycle mode, 5 the barcode selection, 6 the job type, 7 the signal
            ' device, 8 the step start type, 9 the signal settings, 10 the initial video, 11 and
            ' 12 the OK and NG pictures, 13 the abort settings, 14 the reserve value and 15 the
            ' Excel output. An empty field 0 means no job row was found, and the whole load is
            ' skipped.
            Dim Job_Data() As String = Read_Job_Data_From_DT(Job_DataTable, Current_Select_Assembly_Temp)
            If Job_Data(0) <> "" Then
                ' These conversions are not guarded. A non-numeric id, step count or cycle mode
                ' throws and ends the handler with only some fields set.
                Current_Job_ID = CInt(Job_Data(0))
                Current_Job_Name = Job_Data(1)
                Current_Job_Description = Job_Data(2)
                Current_Job_Step_Count = CInt(Job_Data(3))
                Current_Job_Cycle_Mode = CInt(Job_Data(4))
                Current_Job_Barcode_Select = Job_Data(5)

                'Barcode Selection
                Dim Barcode_Select_Array() As String = Current_Job_Barcode_Select.Split(";"c)
                ' The barcode selection string is split on ';' and its field count chooses the
                ' layout. In a 6-field string, field 0 holds the scan count and fields 2 to 5 hold
                ' four selection entries. In a 12-field string, field 0 holds the scan count and
                ' fields 2 to 11 hold entries that also carry a description. Field 1 is not read
                ' in either layout. Any other count resets the job to one scan and no selections.
                Select Case Barcode_Select_Array.Length
                    Case 6
                        ' Only the part of field 0 before the first '#' is the scan count. For
                        ' '3#x' the count becomes 3, and a non-numeric or empty value falls back
                        ' to 1.
                        Dim Barcode_Count_Array() As String = Barcode_Select_Array(0).Split("#"c)
                        Try
                            Current_Job_Barcode_Scan_Count = CInt(Barcode_Count_Array(0))
                        Catch ex As Exception
                            Current_Job_Barcode_Scan_Count = 1
                        End Try

                        ' Each entry has the form 'selection#store', and field Barcode_Index + 2
                        ' fills slot Barcode_Index. For example, fields 2 to 5 holding '1#2', '0',
                        ' '2#1' and '' give selections 1, 0, 2, 0 and stores 2, 2, 1, 4. A missing
                        ' store part throws IndexOutOfRangeException, so the default store is the
                        ' slot number plus one. An empty entry fails CInt, so its selection falls
                        ' back to 0.
                        For Barcode_Index As Integer = 0 To 3
                            Dim Barcode_Selection_Array() As String = Barcode_Select_Array(Barcode_Index + 2).Split("#"c)
                            Try
                                Current_Job_Barcode_Selection(Barcode_Index) = CInt(Barcode_Selection_Array(0))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection(Barcode_Index) = 0
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Store(Barcode_Index) = CInt(Barcode_Selection_Array(1))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Store(Barcode_Index) = Barcode_Index + 1
                            End Try
                            ' The 6-field layout carries no descriptions, so each of the four
                            ' descriptions is cleared.
                            Try
                                Current_Job_Barcode_Selection_Desc(Barcode_Index) = ""
                            Catch ex As Exception
                            End Try
                        Next

                        ' Slots 4 to 9 have no source in this layout. They get the same defaults
                        ' as an empty entry, so every slot up to 9 is defined and none keeps a
                        ' value from a previously loaded job: no selection, store number slot + 1
                        ' and no description.
                        For Barcode_Index As Integer = 4 To 9
                            Current_Job_Barcode_Selection(Barcode_Index) = 0
                            Current_Job_Barcode_Selection_Store(Barcode_Index) = Barcode_Index + 1
                            Current_Job_Barcode_Selection_Desc(Barcode_Index) = ""
                        Next
                    Case 12
                        ' The scan count is read the same way as in the 6-field layout, from the
                        ' part of field 0 before the first '#'.
                        Dim Barcode_Count_Array() As String = Barcode_Select_Array(0).Split("#"c)
                        Try
                            Current_Job_Barcode_Scan_Count = CInt(Barcode_Count_Array(0))
                        Catch ex As Exception
                            Current_Job_Barcode_Scan_Count = 1
                        End Try

                        ' This loop covers the whole selection array and reads field Barcode_Index
                        ' + 2, so slot 0 comes from field 2 and slot 9 from field 11. An entry
                        ' such as '1#3#Front' gives selection 1, store 3 and description 'Front'.
                        ' Each missing part falls back on its own, to 0, the slot number plus one,
                        ' or an empty description.
                        For Barcode_Index As Integer = 0 To Current_Job_Barcode_Selection.Length - 1
                            Dim Barcode_Selection_Array() As String = Barcode_Select_Array(Barcode_Index + 2).Split("#"c)
                            Try
                                Current_Job_Barcode_Selection(Barcode_Index) = CInt(Barcode_Selection_Array(0))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection(Barcode_Index) = 0
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Store(Barcode_Index) = CInt(Barcode_Selection_Array(1))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Store(Barcode_Index) = Barcode_Index + 1
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Desc(Barcode_Index) = Barcode_Selection_Array(2)
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Desc(Barcode_Index) = ""
                            End Try
                        Next
                    ' Layouts not recognised, including an empty string (which splits into a
                    ' single field), request one scan and clear every slot to its defaults.
                    Case Else
                        Current_Job_Barcode_Scan_Count = 1
                        For Barcode_Index As Integer = 0 To Current_Job_Barcode_Selection.Length - 1
                            Current_Job_Barcode_Selection(Barcode_Index) = 0
                            Current_Job_Barcode_Selection_Store(Barcode_Index) = Barcode_Index + 1
                            Current_Job_Barcode_Selection_Desc(Barcode_Index) = ""
                        Next
                End Select

                'Job Type
                Dim Job_Type_Array() As String = Job_Data(6).Split(","c)
                ' Field 6 has the form 'type,end barcode'. For '2,END' the type is 2 and the end
                ' barcode is 'END'. For '2' alone, the missing second part throws and the end
                ' barcode becomes empty. A non-numeric type becomes 0. The type later chooses
                ' between the full step start (0, 2, 3) and the barcode-only start (1).
                Try
                    Current_Job_Type = CInt(Job_Type_Array(0))
                Catch ex As Exception
                    Current_Job_Type = 0
                End Try
                Try
                    Current_Job_End_Barcode = Job_Type_Array(1)
                Catch ex As Exception
                    Current_Job_End_Barcode = ""
                End Try

                ' Field 7 names the I/O box used for in-position detection and for outputs. Values
                ' matched by the listed cases are stored as an empty device name. An empty device
                ' skips both the in-position check and every output write below.
                Select Case Job_Data(7)
                    Case "", "", ""
                        Current_Job_Signal_Device = ""
                    Case Else
                        Current_Job_Signal_Device = Job_Data(7)
                End Select

                ' The start type only matters for job type 1, at the final selection of this
                ' handler. It is converted without a guard.
                Current_Job_Step_Start_Type = CInt(Job_Data(8))
                ' Field 9 is kept whole and then split into its in-position and finish-output
                ' parts.
                Current_Job_Signal_Settings_Properties = Job_Data(9)

                'Signal Settings
                Dim Signal_Settings_Array() As String = Current_Job_Signal_Settings_Properties.Split(";"c)
                ' Field 9 has the form 'inpos settings;finish output settings'. With one part, the
                ' finish-output settings are cleared. With more than two parts, neither branch
                ' runs, and both properties keep the values left by the previously loaded job.
                Select Case Signal_Settings_Array.Length
                    Case 0, 1
                        Current_Job_Inpos_Selection_Properties = Signal_Settings_Array(0)
                        Current_Job_Finish_Output_Properties = ""
                    Case 2
                        Current_Job_Inpos_Selection_Properties = Signal_Settings_Array(0)
                        Current_Job_Finish_Output_Properties = Signal_Settings_Array(1)
                End Select

                'Inpos Selection
                Dim Inpos_Selection_Array() As String = Current_Job_Inpos_Selection_Properties.Split(","c)
                ' The in-position part must have exactly 34 comma fields. Field 0 is the lose
                ' action, fields 1 to 16 are the expected values of 16 inputs, fields 17 to 32 are
                ' the in-use flags of the same inputs, and field 33 is the display message. Input
                ' 5, for example, takes its value from field 6 and its flag from field 22.
                Select Case Inpos_Selection_Array.Length
                    Case 34
                        Current_Job_Inpos_Lose_Action = CInt(Inpos_Selection_Array(0))
                        Current_Job_Inpos_Selection_Display_Message = Inpos_Selection_Array(33)
                        ' These conversions are not guarded, so a non-numeric value or flag in a
                        ' 34-field string throws.
                        For Inpos_Index As Integer = 0 To 15
                            Current_Job_Inpos_Selection_Value(Inpos_Index) = CInt(Inpos_Selection_Array(Inpos_Index + 1))
                            Current_Job_Inpos_Selection_In_Used(Inpos_Index) = CInt(Inpos_Selection_Array(Inpos_Index + 17))
                        Next
                    ' Any other field count sets the lose action to 0, which later skips the
                    ' in-position detection entirely, and clears all 16 values and flags.
                    Case Else
                        Current_Job_Inpos_Lose_Action = 0
                        Current_Job_Inpos_Selection_Display_Message = ""
                        For Inpos_Index As Integer = 0 To 15
                            Current_Job_Inpos_Selection_Value(Inpos_Index) = 0
                            Current_Job_Inpos_Selection_In_Used(Inpos_Index) = 0
                        Next
                End Select

                'Finish Output
                Dim Finish_Output_Array() As String = Current_Job_Finish_Output_Properties.Split(","c)
                ' The finish-output part holds nine comma fields, as three triples of bits, type
                ' and delay for the OK, NG and run outputs. For example,
                ' '4,1,500,5,1,500,6,2,1000' gives OK bits 4 of type 1, NG bits 5 of type 1, and
                ' run bits 6 of type 2 with a 1000 delay.
                Select Case Finish_Output_Array.Length
                    Case 9
                        Current_Job_OK_Finish_Output_Bits = CInt(Finish_Output_Array(0))
                        Current_Job_OK_Finish_Output_Type = CInt(Finish_Output_Array(1))
                        Current_Job_OK_Finish_Output_Delay = CInt(Finish_Output_Array(2))
                        Current_Job_NG_Finish_Output_Bits = CInt(Finish_Output_Array(3))
                        Current_Job_NG_Finish_Output_Type = CInt(Finish_Output_Array(4))
                        Current_Job_NG_Finish_Output_Delay = CInt(Finish_Output_Array(5))
                        Current_Job_Run_Output_Bits = CInt(Finish_Output_Array(6))
                        Current_Job_Run_Output_Type = CInt(Finish_Output_Array(7))
                        Current_Job_Run_Output_Delay = CInt(Finish_Output_Array(8))
                    ' Any other count, including the empty string set when field 9 has no ';'
                    ' part, zeroes all nine values. Zero bits later means the output is not
                    ' driven.
                    Case Else
                        Current_Job_OK_Finish_Output_Bits = 0
                        Current_Job_OK_Finish_Output_Type = 0
                        Current_Job_OK_Finish_Output_Delay = 0
                        Current_Job_NG_Finish_Output_Bits = 0
                        Current_Job_NG_Finish_Output_Type = 0
                        Current_Job_NG_Finish_Output_Delay = 0
                        Current_Job_Run_Output_Bits = 0
                        Current_Job_Run_Output_Type = 0
                        Current_Job_Run_Output_Delay = 0
                End Select

                ' The video and picture paths are stored as given. The picture paths are only
                ' checked for existence when the pictures are loaded further down.
                Current_Job_Initial_Video = Job_Data(10)
                Current_Job_OK_Picture = Job_Data(11)
                Current_Job_NG_Picture = Job_Data(12)

                'Abort
                Dim Abort_Array() As String = Job_Data(13).Split(","c)
                ' Field 13 has the form 'abort type,abort properties'. When the step starts, the
                ' type decides whether barcode status 888 is set or
                ' Job_Extra_Abort_BackgroundWorker is started. A missing or non-numeric part falls
                ' back to empty or 0.
                Try
                    Current_Job_Abort_Type = CInt(Abort_Array(0))
                Catch ex As Exception
                    Current_Job_Abort_Type = 0
                End Try
                Try
                    Current_Job_Abort_Properties = Abort_Array(1)
                Catch ex As Exception
                    Current_Job_Abort_Properties = ""
                End Try

                ' The reserve value is converted without a guard, so a non-numeric field throws.
                Current_Job_Data_Reserve = CInt(Job_Data(14))

                'Excel Output
                Dim Excel_Output_Array() As String = Job_Data(15).Split(","c)
                ' Field 15 has the form 'signal,path'. A non-numeric signal becomes 0.
                Try
                    Current_Job_Excel_Output_Signal = CInt(Excel_Output_Array(0))
                Catch ex As Exception
                    Current_Job_Excel_Output_Signal = 0
                End Try
                Try
                    ' The path is trimmed, and when it is not empty Directory.CreateDirectory
                    ' creates it; that call does nothing if the folder already exists. A missing
                    ' path part, or any exception while creating the folder, leaves the path
                    ' empty.
                    Current_Job_Excel_Output_Path = Excel_Output_Array(1).Trim()
                    If Current_Job_Excel_Output_Path = "" Then
                        Current_Job_Excel_Output_Path = ""
                    End If
                    If Current_Job_Excel_Output_Path <> "" Then
                        Directory.CreateDirectory(Current_Job_Excel_Output_Path)
                    End If
                Catch ex As Exception
                    Current_Job_Excel_Output_Path = ""
                End Try

                ' The step start signal is read for this job id from the step table, after the job
                ' header fields are set.
                Current_Job_Step_Start_Signal = Read_Step_Start_Signal_From_DT(Step_DataTable, Current_Job_ID)

                'Job In Position
                If Not Job_In_Position Then
                    ' When the job is not yet in position, detection only runs if a device is set
                    ' and the lose action is positive; otherwise the load continues without a
                    ' check. Job_Inpos_Detect is given the device, the in-use flags and the
                    ' expected values. On success it latches Job_In_Position and enables
                    ' Job_Cycle_Scanner. On failure it shows the red status flyout and returns
                    ' before any output, picture or step is set up.
                    If Current_Job_Signal_Device <> "" Then
                        If Current_Job_Inpos_Lose_Action > 0 Then
                            If Job_Inpos_Detect(Current_Job_Signal_Device, Current_Job_Inpos_Selection_In_Used, Current_Job_Inpos_Selection_Value) Then
                                Job_In_Position = True
                                Job_Cycle_Scanner.Enabled = True
                            Else
                                Job_In_Position = False
                                Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                                Job_Status_LabelControl.Appearance.BackColor = Color.Red
                                Job_Status_FlyoutPanel.ShowPopup()
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    ' This branch runs when Job_In_Position was already True on entry. The green
                    ' status flyout is shown and the handler returns, so no outputs, pictures or
                    ' steps are set up on this pass.
                    Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                    Job_Status_LabelControl.Appearance.BackColor = Color.Green
                    Job_Status_FlyoutPanel.ShowPopup()
                    Exit Sub
                End If

                'Signal Output
                If Current_Job_Signal_Device <> "" Then
                    'OK Output
                    If Current_Job_OK_Finish_Output_Bits > 0 Then
                        ' Each output first looks for the I/O box whose name equals the signal
                        ' device; the first match wins, and the index stays -1 when there is none.
                        ' The write then goes through the class that matches IO_Box_Type: 0 and 10
                        ' use IO_Box, 1 uses IO_Box_8, 2 uses IO_Box_16, and 3 uses IO_Box_Com
                        ' with the bits narrowed to Short. Any other box type writes nothing. For
                        ' the OK output, type 0 writes level 0 and type 1 writes level 1 to the
                        ' configured bits.
                        Select Case Current_Job_OK_Finish_Output_Type
                            Case 0
                                Dim OK_Output_Index As Integer = -1
                                ' The search is wrapped in Try, so an exception while scanning,
                                ' for example if IO_Box or IO_Box_Name is not set, leaves the
                                ' index at -1 and skips the write.
                                Try
                                    For IO_Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(IO_Index) = Current_Job_Signal_Device Then
                                            OK_Output_Index = IO_Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If OK_Output_Index > -1 Then
                                    ' IO_Box_Output_Final_Signal is cleared before every output
                                    ' write this handler issues.
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(OK_Output_Index)
                                        Case 0, 10
                                            CType(IO_Box(OK_Output_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(OK_Output_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(OK_Output_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 3
                                            ' CShort throws OverflowException for bits above the
                                            ' Short range, and that exception is not caught here.
                                            CType(IO_Box(OK_Output_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 0)
                                    End Select
                                End If
                            ' Type 1 repeats the same device search and writes level 1 instead of
                            ' 0.
                            Case 1
                                Dim OK_Output_Index As Integer = -1
                                Try
                                    For IO_Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(IO_Index) = Current_Job_Signal_Device Then
                                            OK_Output_Index = IO_Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If OK_Output_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(OK_Output_Index)
                                        Case 0, 10
                                            CType(IO_Box(OK_Output_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(OK_Output_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(OK_Output_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(OK_Output_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If

                    'NG Output
                    If Current_Job_NG_Finish_Output_Bits > 0 Then
                        ' The NG output follows the same steps as the OK output: type 0 writes 0,
                        ' type 1 writes 1, and other types write nothing. The NG delay is not used
                        ' here.
                        Select Case Current_Job_NG_Finish_Output_Type
                            Case 0
                                Dim NG_Output_Index As Integer = -1
                                Try
                                    For IO_Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(IO_Index) = Current_Job_Signal_Device Then
                                            NG_Output_Index = IO_Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If NG_Output_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(NG_Output_Index)
                                        Case 0, 10
                                            CType(IO_Box(NG_Output_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(NG_Output_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(NG_Output_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 3
                                            CType(IO_Box(NG_Output_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 0)
                                    End Select
                                End If
                            Case 1
                                Dim NG_Output_Index As Integer = -1
                                Try
                                    For IO_Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(IO_Index) = Current_Job_Signal_Device Then
                                            NG_Output_Index = IO_Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If NG_Output_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(NG_Output_Index)
                                        Case 0, 10
                                            CType(IO_Box(NG_Output_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(NG_Output_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(NG_Output_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(NG_Output_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If

                    'Run Output
                    If Current_Job_Run_Output_Bits > 0 Then
                        ' The run output reverses the levels used by OK and NG: type 0 writes 1
                        ' and type 1 writes 0. Type 2 calls the delayed write with
                        ' Current_Job_Run_Output_Delay.
                        Select Case Current_Job_Run_Output_Type
                            Case 0
                                Dim Run_Output_Index As Integer = -1
                                Try
                                    For IO_Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(IO_Index) = Current_Job_Signal_Device Then
                                            Run_Output_Index = IO_Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_Output_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_Output_Index)
                                        Case 0, 10
                                            CType(IO_Box(Run_Output_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(Run_Output_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(Run_Output_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(Run_Output_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                    End Select
                                End If
                            Case 1
                                Dim Run_Output_Index As Integer = -1
                                Try
                                    For IO_Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(IO_Index) = Current_Job_Signal_Device Then
                                            Run_Output_Index = IO_Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_Output_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_Output_Index)
                                        Case 0, 10
                                            CType(IO_Box(Run_Output_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(Run_Output_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(Run_Output_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 3
                                            CType(IO_Box(Run_Output_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 0)
                                    End Select
                                End If
                            ' Type 2 searches for the device the same way before the delayed
                            ' write.
                            Case 2
                                Dim Run_Output_Index As Integer = -1
                                Try
                                    For IO_Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(IO_Index) = Current_Job_Signal_Device Then
                                            Run_Output_Index = IO_Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_Output_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_Output_Index)
                                        Case 0, 10
                                            ' The delayed write receives the run bits and the
                                            ' delay from the third finish-output triple.
                                            CType(IO_Box(Run_Output_Index), IO_Box).IO_Box_Set_Single_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 1
                                            CType(IO_Box(Run_Output_Index), IO_Box_8).IO_Box_Set_Single_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 2
                                            CType(IO_Box(Run_Output_Index), IO_Box_16).IO_Box_Set_Single_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 3
                                            ' A Com box (type 3) receives a plain write of level 1
                                            ' here instead of a delayed write.
                                            CType(IO_Box(Run_Output_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If
                End If

                'OK Picture
                Dim OK_Picture_Path As String = Current_Job_OK_Picture
                ' Image.FromFile keeps the file open until the image is disposed. The picture is
                ' therefore copied to bytes, the file image is disposed, and the panel gets a new
                ' image built from the bytes, so the file is not held while the job runs. A
                ' missing file shows the built-in Job_OK_Byte image instead.
                If File.Exists(OK_Picture_Path) Then
                    Dim OK_Picture_Image As Image = Image.FromFile(OK_Picture_Path)
                    Dim OK_Picture_Bytes() As Byte = ImageToBytes(OK_Picture_Image)
                    OK_Picture_Image.Dispose()
                    OK_Picture_PanelControl.BackgroundImage = BytesToImage(OK_Picture_Bytes)
                Else
                    OK_Picture_PanelControl.BackgroundImage = BytesToImage(Job_OK_Byte)
                End If

                'NG Picture
                Dim NG_Picture_Path As String = Current_Job_NG_Picture
                ' The NG picture is loaded the same way, through a byte copy, with Job_NG_Byte as
                ' the fallback.
                If File.Exists(NG_Picture_Path) Then
                    Dim NG_Picture_Image As Image = Image.FromFile(NG_Picture_Path)
                    Dim NG_Picture_Bytes() As Byte = ImageToBytes(NG_Picture_Image)
                    NG_Picture_Image.Dispose()
                    NG_Picture_PanelControl.BackgroundImage = BytesToImage(NG_Picture_Bytes)
                Else
                    NG_Picture_PanelControl.BackgroundImage = BytesToImage(Job_NG_Byte)
                End If

                ' Current_Job_DataTable is built from this job's steps. This must happen before
                ' the grid is bound to it below.
                Create_Current_Job_DataTable(Step_DataTable, Current_Job_ID)

                ' Job types 0, 2 and 3 load step 1 and start its work at once. Type 1 only
                ' prepares the devices and the job code. Any other type stops here, with the job
                ' header and outputs set but no step loaded.
                Select Case Current_Job_Type
                    Case 0, 2, 3
                        ' Current_Step_ID is 0 at this first log entry because no step has been
                        ' loaded yet. It is logged again after step 1 is read.
                        Current_Step_ID = 0
                        Runtime_Logger.Write_Log("" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString())

                        ' The step properties hold one Pset id per step, in step order. For each
                        ' positive id, the Pset's device name is stored at the step's zero-based
                        ' index; an id of 0 or less means the step uses no device. The Pset
                        ' handling below reads Step_Device_Name with Current_Step_ID - 1, so this
                        ' array must be filled first. A non-numeric id throws.
                        Dim Step_Properties_Array() As String = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                        If Step_Properties_Array(0) <> "" Then
                            ReDim Step_Device_Name(Step_Properties_Array.Length - 1)
                            For Step_Index As Integer = 0 To Step_Properties_Array.Length - 1
                                If CInt(Step_Properties_Array(Step_Index)) > 0 Then
                                    Step_Device_Name(Step_Index) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties_Array(Step_Index)))
                                Else
                                    Step_Device_Name(Step_Index) = ""
                                End If

                                If Step_Device_Name(Step_Index) <> "" Then
                                    Try
                                        ' Each tool whose name equals the whole device string is
                                        ' flagged as in use. The flags are only ever set here,
                                        ' never cleared. The Try absorbs an exception from reading
                                        ' Tool_Name or Tool_In_Used.
                                        For Tool_Index As Integer = 0 To Tool_Name.Length - 1
                                            If Tool_Name(Tool_Index) = Step_Device_Name(Step_Index) Then
                                                Tool_In_Used(Tool_Index) = True
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        End If

                        ' The step grid is bound to the table created above.
                        Job_Step_GridControl.DataSource = Current_Job_DataTable

                        ' The data of step 1 is read. Field 1 is the step id. Fields 2 to 5 are
                        ' the name, description, screen message and Pset id
                        ' (Current_Step_Properties). Field 6 is the work time, 7 the finish delay,
                        ' 8 the export signal and 10 the audio settings. An empty field 0 leaves
                        ' the job loaded with no active step and the job list still shown.
                        Dim Step_Data() As String = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, 1)
                        If Step_Data(0) <> "" Then
                            Current_Step_ID = CInt(Step_Data(1))
                            Runtime_Logger.Write_Log("" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString())

                            Current_Step_Name = Step_Data(2)
                            Current_Step_Description = Step_Data(3)
                            Current_Step_Screen_Message = Step_Data(4)
                            Current_Step_Properties = CInt(Step_Data(5))

                            'Work Time
                            Dim Work_Time_Array() As String = Step_Data(6).Split(","c)
                            ' The work time has the form 'time' or 'time,over-time action', and
                            ' only the time part becomes Work_Time_Target. Any other field count
                            ' leaves the previous step's work time, action and target unchanged.
                            Select Case Work_Time_Array.Length
                                Case 1
                                    Current_Step_Work_Time = Work_Time_Array(0)
                                    Current_Step_Over_Time_Action = 0
                                    ' CDate reads the text using the current culture and throws
                                    ' when it cannot convert it.
                                    Work_Time_Target = CDate(Current_Step_Work_Time)
                                Case 2
                                    Current_Step_Work_Time = Work_Time_Array(0)
                                    Current_Step_Over_Time_Action = CInt(Work_Time_Array(1))
                                    Work_Time_Target = CDate(Current_Step_Work_Time)
                            End Select

                            Current_Step_Finish_Delay = Step_Data(7)
                            Current_Step_Data_Export_Signal = CInt(Step_Data(8))

                            ' The finish delay is a TimeSpan string. For example, '00:00:02.5'
                            ' sets Step_Delay_Timer's interval to 2500 ms. Zero or a negative span
                            ' falls back to 1000 ms. A string that TimeSpan.Parse cannot read
                            ' throws out of the handler.
                            Dim Finish_Delay As TimeSpan = TimeSpan.Parse(Current_Step_Finish_Delay)
                            If Finish_Delay.TotalMilliseconds > 0 Then
                                Step_Delay_Timer.Interval = Finish_Delay.TotalMilliseconds
                            Else
                                Step_Delay_Timer.Interval = 1000
                            End If

                            'Audio
                            Dim Audio_Array() As String = Step_Data(10).Split(","c)
                            ' The audio field has the form 'device,mode,volume'. A non-numeric
                            ' volume, or any field count other than three, gives volume 15.
                            If Audio_Array.Length = 3 Then
                                Current_Step_Audio_Device = Audio_Array(0)
                                Try
                                    Current_Step_Audio_Mode = Audio_Array(1)
                                Catch ex As Exception
                                    Current_Step_Audio_Mode = ""
                                End Try
                                Try
                                    Current_Step_Audio_Volume = CInt(Audio_Array(2))
                                Catch ex As Exception
                                    Current_Step_Audio_Volume = 15
                                End Try
                            Else
                                Current_Step_Audio_Device = ""
                                Current_Step_Audio_Mode = ""
                                Current_Step_Audio_Volume = 15
                            End If

                            ' Only a step with a positive Pset id starts work. With 0, the step
                            ' stays loaded, no barcode is taken and no worker starts.
                            If Current_Step_Properties > 0 Then
                                ' The Pset overview table is rebuilt, and both barcodes are
                                ' cleared so nothing carries over from the previous job.
                                Create_Pset01_Overview_DataTable()
                                Current_Barcode = ""
                                Current_Store_Barcode = ""

                                ' In start select mode 4 the operator enters the barcode in a
                                ' modal Manual_Barcode dialog. Barcode_Receive_Status is set to
                                ' 103 while the dialog is open. It is restored to its earlier
                                ' value whether or not the dialog finishes, so it differs from
                                ' that value only while the dialog is shown. A barcode is taken
                                ' only when Finish_Signal is True.
                                If Station_Start_Select_Mode = 4 Then
                                    Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                                    Barcode_Receive_Status = 103
                                    Me.Manual_Barcode = New Manual_Barcode(Current_Barcode, 1)
                                    Me.Manual_Barcode.ShowDialog()
                                    If Me.Manual_Barcode.Finish_Signal Then
                                        Current_Barcode = Me.Manual_Barcode.New_Barcode
                                        Barcode_Receive_Status = Last_Barcode_Receive_Status
                                    Else
                                        Barcode_Receive_Status = Last_Barcode_Receive_Status
                                    End If
                                    ' The dialog is disposed once its result has been read.
                                    Me.Manual_Barcode.Dispose()
                                End If

                                ' When no barcode was entered, or only whitespace, a code is
                                ' generated from the current time followed by
                                ' Current_Barcode_Count + 1. The counter itself is not incremented
                                ' here. VB compares Nothing as equal to an empty string, so the
                                ' first test already covers a Nothing barcode.
                                If Current_Barcode Is Nothing Or Current_Barcode = "" Then
                                    Current_Barcode = Format(DateTime.Now, "") & (Current_Barcode_Count + 1).ToString("")
                                ElseIf Trim(Current_Barcode) = "" Then
                                    Current_Barcode = Format(Now, "") & (Current_Barcode_Count + 1).ToString("")
                                End If

                                ' The barcode is copied into the stored barcode, the job code and
                                ' the step code, so all three hold the same value for step 1.
                                Current_Store_Barcode = Current_Barcode
                                Current_Job_Code = Current_Store_Barcode
                                Current_Step_Code = Current_Job_Code

                                ' Order mode 0 always starts a new process record. Order mode 1
                                ' first checks the data files for this job code, and may refuse
                                ' the code or resume its saved progress.
                                Select Case Station_Order_Mode
                                    Case 0
                                        ' The temporary process-detail table is created for the
                                        ' job code with the current extra codes. Then the step
                                        ' navigation buttons are enabled and job selection is
                                        ' locked while the job runs.
                                        Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                        Barcode_TextEdit.Text = Current_Job_Code
                                        Current_Job_Status = True
                                        Current_Job_Selected = True
                                        Select_Job_Button_TileItem.Enabled = False
                                        Abort_Job_Button_TileItem.Enabled = True
                                        Next_Step_Button_TileItem.Enabled = True
                                        Previous_Step_Button_TileItem.Enabled = True
                                        Last_Bolt_SimpleButton.Enabled = True
                                        Next_Bolt_SimpleButton.Enabled = True
                                        Skip_Step_Button_TileItem.Enabled = True
                                        Redo_Step_Button_TileItem.Enabled = True
                                        ' Status 999 marks the job as started.
                                        Barcode_Receive_Status = 999

                                        ' Abort type 0 keeps status 999. Type 1 replaces it with
                                        ' 888. Types 2 to 5 start
                                        ' Job_Extra_Abort_BackgroundWorker. RunWorkerAsync throws
                                        ' InvalidOperationException when the worker is still busy,
                                        ' and the empty Catch then leaves the running worker as it
                                        ' is.
                                        Select Case Current_Job_Abort_Type
                                            Case 0
                                            Case 1
                                                Barcode_Receive_Status = 888
                                            Case 2, 3, 4, 5
                                                Try
                                                    Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                        End Select

                                        ' The Pset type of step 1 chooses which pages are shown
                                        ' and which worker starts. Type 0 shows the application
                                        ' and I/O pages, the CPK page when CPK_Display_Signal is 1
                                        ' and the bolt page by user setting, then starts
                                        ' Tool_Connect_BackgroundWorker. Types 1 to 6 hide those
                                        ' pages and start Action_Confirm, Data_Input, Data_Output,
                                        ' IO_Work, Pick_Light_Work or Vision_Camera_Work
                                        ' respectively. Any other type changes no page and starts
                                        ' no worker.
                                        Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                                        ' Job_Start_Work_Time is stamped only on this order mode 0
                                        ' path. The fresh-start path of order mode 1 does not set
                                        ' it.
                                        Job_Start_Work_Time = Format(DateTime.Now, "")

                                        Select Case Current_Pset_Type
                                            Case 0
                                                Application_ID_XtraTabPage.PageVisible = True
                                                If CPK_Display_Signal = 1 Then
                                                    CPK_XtraTabPage.PageVisible = True
                                                Else
                                                    CPK_XtraTabPage.PageVisible = False
                                                End If
                                                IO_Status_XtraTabPage.PageVisible = True
                                                ' Element 6 of User_Module_Display_Array switches
                                                ' the bolt operation page. A value that matches
                                                ' neither case leaves the page's visibility
                                                ' unchanged.
                                                Select Case User_Module_Display_Array(6)
                                                    Case ""
                                                        Bolt_Operation_XtraTabPage.PageVisible = False
                                                    Case ""
                                                        Bolt_Operation_XtraTabPage.PageVisible = True
                                                End Select
                                                ' Device status entries are cleared and rebuilt for
                                                ' the devices of the current step. With
                                                ' Current_Step_ID 1 the devices come from
                                                ' Step_Device_Name(0). A comma-separated list such
                                                ' as 'T1,T2' adds two NG entries for each device,
                                                ' each with its own resource suffix, four entries in
                                                ' all.
                                                Clear_Device_Status()
                                                If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                    Dim Device_Name_Array() As String = Step_Device_Name(Current_Step_ID - 1).Split(","c)
                                                    For Device_Index As Integer = 0 To Device_Name_Array.Length - 1
                                                        Add_Device_Status_Transfer(Device_Name_Array(Device_Index) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                        Add_Device_Status_Transfer(Device_Name_Array(Device_Index) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                    Next
                                                End If
                                                ' Each worker is started with argument 0. A worker
                                                ' that is still busy throws, the empty Catch absorbs
                                                ' it, and that worker keeps its current run.
                                                Try
                                                    Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                            ' Types other than 0 hide the application, CPK, bolt,
                                            ' ASD control panel and I/O pages before starting
                                            ' their own worker.
                                            Case 1
                                                Application_ID_XtraTabPage.PageVisible = False
                                                CPK_XtraTabPage.PageVisible = False
                                                Bolt_Operation_XtraTabPage.PageVisible = False
                                                ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                IO_Status_XtraTabPage.PageVisible = False
                                                Clear_Device_Status()
                                                Try
                                                    Action_Confirm_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                            Case 2
                                                Application_ID_XtraTabPage.PageVisible = False
                                                CPK_XtraTabPage.PageVisible = False
                                                Bolt_Operation_XtraTabPage.PageVisible = False
                                                ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                IO_Status_XtraTabPage.PageVisible = False
                                                Clear_Device_Status()
                                                ' The data input type adds a single NG entry for the
                                                ' whole device string, without splitting it on
                                                ' commas as type 0 does.
                                                If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                    Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                End If
                                                Try
                                                    Data_Input_BackgroundWorker.RunWorkerAsync(0)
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
                                                    Data_Output_BackgroundWorker.RunWorkerAsync(0)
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
                                                    IO_Work_BackgroundWorker.RunWorkerAsync(0)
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
                                                    Pick_Light_Work_BackgroundWorker.RunWorkerAsync(0)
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
                                                    Vision_Camera_Work_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                        End Select
                                    ' The finished and temporary data file names are both built
                                    ' from Data_Path and the job code, with different fixed parts.
                                    ' If the finished file exists, the code was already completed:
                                    ' a warning box is shown and nothing starts. If only the
                                    ' temporary file exists, the saved process data is restored.
                                    ' Otherwise the job starts as a new record.
                                    Case 1
                                        Dim Finish_Data_File As String = Data_Path & "" & Current_Job_Code & ""
                                        Dim Temp_Data_File As String = Data_Path & "" & Current_Job_Code & ""

                                        If File.Exists(Finish_Data_File) Then
                                            Dim Message_Args As New XtraMessageBoxArgs()
                                            Message_Args.Caption = rm.GetString("", CultureInfo)
                                            Message_Args.Text = rm.GetString("", CultureInfo)
                                            Message_Args.Buttons = New DialogResult() {DialogResult.OK}
                                            Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                                            XtraMessageBox.Show(Message_Args)
                                        ElseIf File.Exists(Temp_Data_File) Then
                                            ' The saved process rows for this job code are read,
                                            ' stored back to the database and then reloaded
                                            ' through Read_Temp_Job_Process_Data, instead of
                                            ' creating a new record. If no rows come back, nothing
                                            ' is restored and no message is shown.
                                            Dim Job_Process_DataTable As DataTable = Read_All_Order_Job_Process_Data_Finish("" & Current_Job_Code & "")
                                            If Job_Process_DataTable.Rows.Count > 0 Then
                                                Store_Job_Process_Detail_Temp_Data_To_Database(Job_Process_DataTable)
                                                Read_Temp_Job_Process_Data()
                                            End If
                                        Else
                                            ' A code with no data files follows the same start
                                            ' sequence as order mode 0, apart from the work time
                                            ' stamp.
                                            Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                            Barcode_TextEdit.Text = Current_Job_Code
                                            Current_Job_Status = True
                                            Current_Job_Selected = True
                                            Select_Job_Button_TileItem.Enabled = False
                                            Abort_Job_Button_TileItem.Enabled = True
                                            Next_Step_Button_TileItem.Enabled = True
                                            Previous_Step_Button_TileItem.Enabled = True
                                            Last_Bolt_SimpleButton.Enabled = True
                                            Next_Bolt_SimpleButton.Enabled = True
                                            Skip_Step_Button_TileItem.Enabled = True
                                            Redo_Step_Button_TileItem.Enabled = True
                                            Barcode_Receive_Status = 999

                                            ' The abort handling is the same as in order mode 0.
                                            Select Case Current_Job_Abort_Type
                                                Case 0
                                                Case 1
                                                    Barcode_Receive_Status = 888
                                                Case 2, 3, 4, 5
                                                    Try
                                                        Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                            End Select

                                            ' The Pset type of step 1 chooses pages and worker
                                            ' with the same mapping as in order mode 0.
                                            Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)

                                            Select Case Current_Pset_Type
                                                Case 0
                                                    Application_ID_XtraTabPage.PageVisible = True
                                                    If CPK_Display_Signal = 1 Then
                                                        CPK_XtraTabPage.PageVisible = True
                                                    Else
                                                        CPK_XtraTabPage.PageVisible = False
                                                    End If
                                                    IO_Status_XtraTabPage.PageVisible = True
                                                    Select Case User_Module_Display_Array(6)
                                                        Case ""
                                                            Bolt_Operation_XtraTabPage.PageVisible = False
                                                        Case ""
                                                            Bolt_Operation_XtraTabPage.PageVisible = True
                                                    End Select
                                                    Clear_Device_Status()
                                                    ' Step_Device_Name(Current_Step_ID - 1) needs the
                                                    ' device array filled above and a step id of 1 or
                                                    ' more.
                                                    If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                        Dim Device_Name_Array() As String = Step_Device_Name(Current_Step_ID - 1).Split(","c)
                                                        For Device_Index As Integer = 0 To Device_Name_Array.Length - 1
                                                            Add_Device_Status_Transfer(Device_Name_Array(Device_Index) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                            Add_Device_Status_Transfer(Device_Name_Array(Device_Index) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                        Next
                                                    End If
                                                    Try
                                                        Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                                Case 1
                                                    Application_ID_XtraTabPage.PageVisible = False
                                                    CPK_XtraTabPage.PageVisible = False
                                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                                    ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                    IO_Status_XtraTabPage.PageVisible = False
                                                    Clear_Device_Status()
                                                    Try
                                                        Action_Confirm_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                                Case 2
                                                    Application_ID_XtraTabPage.PageVisible = False
                                                    CPK_XtraTabPage.PageVisible = False
                                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                                    ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                    IO_Status_XtraTabPage.PageVisible = False
                                                    Clear_Device_Status()
                                                    If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                        Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                    End If
                                                    Try
                                                        Data_Input_BackgroundWorker.RunWorkerAsync(0)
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
                                                        Data_Output_BackgroundWorker.RunWorkerAsync(0)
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
                                                        IO_Work_BackgroundWorker.RunWorkerAsync(0)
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
                                                        Pick_Light_Work_BackgroundWorker.RunWorkerAsync(0)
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
                                                        Vision_Camera_Work_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                            End Select
                                        End If
                                End Select

                                ' The job list flyout is hidden after the step has been started,
                                ' resumed or refused. It stays shown when step 1 has no Pset.
                                Job_List_FlyoutPanel.HidePopup()
                            End If
                        End If
                    ' Job type 1 binds the grid and collects the step devices like the other
                    ' types. It reads no step data, builds no process-detail table and starts no
                    ' worker; it only sets the job code and the start.
                    Case 1
                        Current_Step_ID = 0
                        Runtime_Logger.Write_Log("" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString())
                        Job_Step_GridControl.DataSource = Current_Job_DataTable

                        ' The Pset ids are mapped to device names and tool flags in the same way
                        ' as for the other job types.
                        Dim Step_Properties_Array() As String = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                        If Step_Properties_Array(0) <> "" Then
                            ReDim Step_Device_Name(Step_Properties_Array.Length - 1)
                            For Step_Index As Integer = 0 To Step_Properties_Array.Length - 1
                                If CInt(Step_Properties_Array(Step_Index)) > 0 Then
                                    Step_Device_Name(Step_Index) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties_Array(Step_Index)))
                                Else
                                    Step_Device_Name(Step_Index) = ""
                                End If

                                If Step_Device_Name(Step_Index) <> "" Then
                                    Try
                                        For Tool_Index As Integer = 0 To Tool_Name.Length - 1
                                            If Tool_Name(Tool_Index) = Step_Device_Name(Step_Index) Then
                                                Tool_In_Used(Tool_Index) = True
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        End If

                        ' Here the job list is hidden before the barcode dialog; for the other job
                        ' types it is hidden only after the step starts.
                        Job_List_FlyoutPanel.HidePopup()
                        Current_Barcode = ""
                        Current_Store_Barcode = ""

                        ' The manual barcode entry uses the same 103 status window as above, with
                        ' the earlier status restored afterwards.
                        If Station_Start_Select_Mode = 4 Then
                            Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                            Barcode_Receive_Status = 103
                            Me.Manual_Barcode = New Manual_Barcode(Current_Barcode, 1)
                            Me.Manual_Barcode.ShowDialog()
                            If Me.Manual_Barcode.Finish_Signal Then
                                Current_Barcode = Me.Manual_Barcode.New_Barcode
                                Barcode_Receive_Status = Last_Barcode_Receive_Status
                            Else
                                Barcode_Receive_Status = Last_Barcode_Receive_Status
                            End If
                            Me.Manual_Barcode.Dispose()
                        End If

                        ' The generated code is built the same way as above, from the time and
                        ' Current_Barcode_Count + 1.
                        If Current_Barcode Is Nothing Or Current_Barcode = "" Then
                            Current_Barcode = Format(Now, "") & (Current_Barcode_Count + 1).ToString("")
                        ElseIf Trim(Current_Barcode) = "" Then
                            Current_Barcode = Format(Now, "") & (Current_Barcode_Count + 1).ToString("")
                        End If

                        ' The barcode is copied into the stored barcode and the job code.
                        Current_Store_Barcode = Current_Barcode
                        Current_Job_Code = Current_Store_Barcode
                        ' All ten extra codes are cleared, so none is carried over from an earlier
                        ' job. The other job types keep the existing values and pass them to the
                        ' process-detail table.
                        For Extra_Code_Index As Integer = 0 To 9
                            Current_Job_Extra_Code(Extra_Code_Index) = ""
                        Next
                        ' The step code starts equal to the job code, as it does for the other job
                        ' types.
                        Current_Step_Code = Current_Job_Code

                        ' Start type 0 marks the job selected immediately, type 1 hands the start
                        ' to Job_Step_Select_Timer, and type 2 leaves the start to something outside
                        ' this method.
                        Select Case Current_Job_Step_Start_Type
                            Case 0
                                Current_Job_Selected = True
                            Case 1
                                Job_Step_Select_Timer.Enabled = True
                            Case 2
                        End Select
                End Select
            End If
        End If
    End Sub

End Class
