' Starts a job cycle each time Cycle_Start_Timer fires while no job is in position. The handler
' first stops the timer. It then reads the selected job's row from Job_DataTable and unpacks its
' delimited fields into the shared Current_Job_* state: barcode selection, job type, signal
' device, in-position and finish-output settings, pictures, abort and export options. Next it
' checks the in-position inputs on the signal device, re-arming the timer and returning when they
' do not match, and drives the OK, NG and run outputs on the matching IO box. Finally it loads the
' step list, marks the tools the job uses and settles the job barcode. Depending on the station
' order mode and the first step's Pset type, it then builds the process-detail record, unlocks the
' job buttons and starts the background worker for that kind of step.
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.XamlExport.Converters
Imports System.Drawing.Imaging
Imports System.Globalization
Imports DevExpress.LookAndFeel.Helpers
Imports System.Drawing.Text

Partial Public Class Standard_Runtime 'Runtime_流程
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs on every Elapsed tick, but the body only acts while Job_In_Position is False, so once a
    ''' job is latched in position later ticks pass through without touching any state. All locals
    ''' are declared up front and most belong to a single branch below; the parallel loop and index
    ''' names such as i, j, k, m, n, p, q and the matching box-index variables each serve exactly
    ''' one output case, so they never share a value between cases.
    ''' </summary>
    Private Sub Cycle_Start_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Cycle_Start_Timer.Elapsed
        Dim Job_Data() As String
        Dim Barcode_Select_Array() As String
        Dim Barcode_Header As String
        Dim Barcode_Header_Temp As String
        Dim Scan_Count_Data() As String
        Dim Scan_Count_Data_Temp() As String
        Dim Barcode_Selection_Data() As String
        Dim Barcode_Selection_Data_Temp() As String
        Dim Selection_Index As Integer
        Dim Selection_Clear_Index As Integer
        Dim Selection_Index_Temp As Integer
        Dim Selection_Reset_Index As Integer
        Dim Job_Type_Data() As String
        Dim Signal_Device_Code As String
        Dim Signal_Settings() As String
        Dim Inpos_Data() As String
        Dim Inpos_Index As Integer
        Dim Inpos_Clear_Index As Integer
        Dim Finish_Output_Data() As String
        Dim Abort_Data() As String
        Dim Excel_Data() As String
        Dim OK_Off_Box_Index As Integer
        Dim OK_On_Box_Index As Integer
        Dim NG_Off_Box_Index As Integer
        Dim NG_On_Box_Index As Integer
        Dim Run_On_Box_Index As Integer
        Dim Run_Off_Box_Index As Integer
        Dim Run_Delay_Box_Index As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim m As Integer
        Dim n As Integer
        Dim p As Integer
        Dim q As Integer
        Dim OK_Picture_Path As String
        Dim NG_Picture_Path As String
        Dim OK_Image As Image
        Dim NG_Image As Image
        Dim OK_Image_Byte() As Byte
        Dim NG_Image_Byte() As Byte
        Dim Step_Properties() As String
        Dim Step_Properties_Array() As String
        Dim Step_Index As Integer
        Dim Step_Number As Integer
        Dim Tool_Index As Integer
        Dim Tool_Index_Temp As Integer
        Dim Step_Data() As String
        Dim Work_Time_Data() As String
        Dim Finish_Delay As TimeSpan
        Dim Audio_Data() As String
        Dim Barcode_Receive_Status_Temp As Integer
        Dim Extra_Index As Integer
        Dim Finish_File_Path As String
        Dim Temp_File_Path As String
        Dim Message_Args As DevExpress.XtraEditors.XtraMessageBoxArgs
        Dim Finish_DataTable As DataTable
        Dim User_Module_Display As String
        Dim User_Module_Display_Temp As String
        Dim Device_List() As String
        Dim Device_List_Temp() As String
        Dim Device_Index As Integer
        Dim Device_Number As Integer

        ' Job_In_Position is the gate between this handler and the running cycle. It is set True
        ' below only when the in-position check passes; every other path leaves it False,
        ' including jobs that have no signal device or no lose action.
        If Job_In_Position = False Then
            ' The timer is switched off first so that no second Elapsed call can start while this
            ' long setup runs. It is switched back on only by the failed in-position check further
            ' down; every other path leaves it off, so a new start needs the timer to be enabled
            ' again from outside this handler.
            Cycle_Start_Timer.Enabled = False
            ' Looks up the job chosen for the current assembly. An empty first field means no
            ' matching job, and the whole setup is then skipped with the timer left off.
            Job_Data = Read_Job_Data_From_DT(Job_DataTable, Current_Select_Assembly_Temp)
            If Job_Data(0) <> "" Then
                ' Fields 0 to 4 are converted with CInt without a guard, so a non-numeric ID, step
                ' count or cycle mode raises out of the handler; most sub-fields parsed further
                ' down use Try blocks and fall back to defaults instead.
                Current_Job_ID = CInt(Job_Data(0))
                Current_Job_Name = Job_Data(1)
                Current_Job_Description = Job_Data(2)
                Current_Job_Step_Count = CInt(Job_Data(3))
                Current_Job_Cycle_Mode = CInt(Job_Data(4))
                Current_Job_Barcode_Select = Job_Data(5)
                ' Field 5 holds the barcode scan settings as semicolon-separated entries: entry 0
                ' carries the scan count before any '#', entry 1 a header, and each later entry
                ' one selection slot written as 'selection#store' with an optional third
                ' '#description' part. The number of entries picks the layout in the Select Case
                ' below.
                Barcode_Select_Array = Current_Job_Barcode_Select.Split(";"c)

                Select Case Barcode_Select_Array.Length
                    ' Six entries give four selection slots, taken from entries 2 to 5, with no
                    ' descriptions. For example, entries '2#', 'H', '1#3', '0', ... give scan
                    ' count 2, slot 0 with selection 1 stored to position 3, and slot 1 with
                    ' selection 0 whose store position defaults to 2 because its entry has no
                    ' second part.
                    Case 6
                        Barcode_Header = Barcode_Select_Array(1)
                        Scan_Count_Data = Barcode_Select_Array(0).Split("#"c)
                        Try
                            ' CInt throws on a blank or non-numeric count, and the catch then
                            ' treats the job as needing one scan.
                            Current_Job_Barcode_Scan_Count = CInt(Scan_Count_Data(0))
                        Catch ex As Exception
                            Current_Job_Barcode_Scan_Count = 1
                        End Try
                        ' Slots 0 to 3 map to array entries 2 to 5; the +2 offset skips the
                        ' scan-count and header entries.
                        For Selection_Index = 0 To 3
                            Barcode_Selection_Data = Barcode_Select_Array(Selection_Index + 2).Split("#"c)
                            Try
                                Current_Job_Barcode_Selection(Selection_Index) = CInt(Barcode_Selection_Data(0))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection(Selection_Index) = 0
                            End Try
                            Try
                                ' A missing second part makes the index lookup throw, so the store
                                ' position defaults to the slot number plus one, e.g. slot 3
                                ' stores to 4.
                                Current_Job_Barcode_Selection_Store(Selection_Index) = CInt(Barcode_Selection_Data(1))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Store(Selection_Index) = Selection_Index + 1
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Desc(Selection_Index) = ""
                            Catch ex As Exception
                            End Try
                        Next
                        ' Slots 4 to 9 have no source in the six-entry layout, so they are reset
                        ' to unused (0), their default store position and no description. Writing
                        ' index 9 means the three selection arrays hold at least ten slots.
                        For Selection_Clear_Index = 4 To 9
                            Current_Job_Barcode_Selection(Selection_Clear_Index) = 0
                            Current_Job_Barcode_Selection_Store(Selection_Clear_Index) = Selection_Clear_Index + 1
                            Current_Job_Barcode_Selection_Desc(Selection_Clear_Index) = ""
                        Next
                    ' Twelve entries give the two leading entries plus one entry per slot, and
                    ' each slot may carry a description as its third '#' part. The loop reads
                    ' entry Length + 1 for the last slot, so it stays inside the twelve entries
                    ' only when the selection arrays have ten slots, which together with the reset
                    ' loop above fixes their size at exactly ten.
                    Case 12
                        Barcode_Header_Temp = Barcode_Select_Array(1)
                        Scan_Count_Data_Temp = Barcode_Select_Array(0).Split("#"c)
                        Try
                            Current_Job_Barcode_Scan_Count = CInt(Scan_Count_Data_Temp(0))
                        Catch ex As Exception
                            Current_Job_Barcode_Scan_Count = 1
                        End Try
                        For Selection_Index_Temp = 0 To Current_Job_Barcode_Selection.Length - 1
                            Barcode_Selection_Data_Temp = Barcode_Select_Array(Selection_Index_Temp + 2).Split("#"c)
                            Try
                                Current_Job_Barcode_Selection(Selection_Index_Temp) = CInt(Barcode_Selection_Data_Temp(0))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection(Selection_Index_Temp) = 0
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Store(Selection_Index_Temp) = CInt(Barcode_Selection_Data_Temp(1))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Store(Selection_Index_Temp) = Selection_Index_Temp + 1
                            End Try
                            Try
                                ' Entries written only as 'selection#store' have no third part;
                                ' the index error lands in the catch and leaves the description
                                ' empty rather than keeping the previous job's text.
                                Current_Job_Barcode_Selection_Desc(Selection_Index_Temp) = Barcode_Selection_Data_Temp(2)
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Desc(Selection_Index_Temp) = ""
                            End Try
                        Next
                    ' Any other entry count, including a blank field, which splits into a single
                    ' entry, falls back to one scan and clears every slot to its defaults, so no
                    ' selection from the previous job survives.
                    Case Else
                        Current_Job_Barcode_Scan_Count = 1
                        For Selection_Reset_Index = 0 To Current_Job_Barcode_Selection.Length - 1
                            Current_Job_Barcode_Selection(Selection_Reset_Index) = 0
                            Current_Job_Barcode_Selection_Store(Selection_Reset_Index) = Selection_Reset_Index + 1
                            Current_Job_Barcode_Selection_Desc(Selection_Reset_Index) = ""
                        Next
                End Select

                ' Field 6 is 'type,endBarcode'. Only the first part is needed: without a comma the
                ' end barcode becomes empty, and a non-numeric type becomes 0, which then takes
                ' the job type 0, 2, 3 branch at the end.
                Job_Type_Data = Job_Data(6).Split(","c)
                Try
                    Current_Job_Type = CInt(Job_Type_Data(0))
                Catch ex As Exception
                    Current_Job_Type = 0
                End Try
                Try
                    Current_Job_End_Barcode = Job_Type_Data(1)
                Catch ex As Exception
                    Current_Job_End_Barcode = ""
                End Try

                Signal_Device_Code = Job_Data(7)
                ' The codes 0, 1 and 2 mean no signal device is used. An empty
                ' Current_Job_Signal_Device then skips both the in-position check and every output
                ' write below; any other text is kept as the IO box name matched against
                ' IO_Box_Name.
                If Signal_Device_Code = "0" OrElse Signal_Device_Code = "1" OrElse Signal_Device_Code = "2" Then
                    Current_Job_Signal_Device = ""
                Else
                    Current_Job_Signal_Device = Job_Data(7)
                End If

                ' The step start type read here is acted on only in the job type 1 branch at the
                ' end; the other job types ignore it in this handler.
                Current_Job_Step_Start_Type = CInt(Job_Data(8))
                Current_Job_Signal_Settings_Properties = Job_Data(9)
                ' Field 9 is 'inposSettings;finishOutputSettings'. String.Split always returns at
                ' least one element, so in practice the one-part or two-part case applies; with
                ' three or more parts neither case matches and both property fields keep the
                ' values from the previous job.
                Signal_Settings = Current_Job_Signal_Settings_Properties.Split(";"c)
                Select Case Signal_Settings.Length
                    Case 0, 1
                        ' With a single part the finish output settings become empty, which the
                        ' nine-field check below turns into all outputs off.
                        Current_Job_Inpos_Selection_Properties = Signal_Settings(0)
                        Current_Job_Finish_Output_Properties = ""
                    Case 2
                        Current_Job_Inpos_Selection_Properties = Signal_Settings(0)
                        Current_Job_Finish_Output_Properties = Signal_Settings(1)
                End Select

                ' The in-position list must have exactly 34 comma fields: field 0 the lose action,
                ' fields 1 to 16 the expected value of each of the 16 inputs, fields 17 to 32 the
                ' matching in-use flags, and field 33 the display message.
                Inpos_Data = Current_Job_Inpos_Selection_Properties.Split(","c)
                Select Case Inpos_Data.Length
                    Case 34
                        Current_Job_Inpos_Lose_Action = CInt(Inpos_Data(0))
                        Current_Job_Inpos_Selection_Display_Message = Inpos_Data(33)
                        For Inpos_Index = 0 To 15
                            ' For input 5 the expected value comes from field 6 and the in-use
                            ' flag from field 22; the two arrays are passed side by side to
                            ' Job_Inpos_Detect. CInt is unguarded here, so a non-numeric field
                            ' inside a 34-field list raises.
                            Current_Job_Inpos_Selection_Value(Inpos_Index) = CInt(Inpos_Data(Inpos_Index + 1))
                            Current_Job_Inpos_Selection_In_Used(Inpos_Index) = CInt(Inpos_Data(Inpos_Index + 17))
                        Next
                    ' A missing or malformed list clears all 16 inputs and sets the lose action to
                    ' 0, which the check below reads as no in-position test for this job.
                    Case Else
                        Current_Job_Inpos_Lose_Action = 0
                        Current_Job_Inpos_Selection_Display_Message = ""
                        For Inpos_Clear_Index = 0 To 15
                            Current_Job_Inpos_Selection_Value(Inpos_Clear_Index) = 0
                            Current_Job_Inpos_Selection_In_Used(Inpos_Clear_Index) = 0
                        Next
                End Select

                ' The finish output list needs exactly 9 comma fields in three groups of bits,
                ' type and delay, for OK, NG and run in that order. When field 9 had no second
                ' part the empty string splits into one field, all nine values become 0, and a
                ' bits value of 0 switches off every output write below.
                Finish_Output_Data = Current_Job_Finish_Output_Properties.Split(","c)
                Select Case Finish_Output_Data.Length
                    Case 9
                        Current_Job_OK_Finish_Output_Bits = CInt(Finish_Output_Data(0))
                        Current_Job_OK_Finish_Output_Type = CInt(Finish_Output_Data(1))
                        Current_Job_OK_Finish_Output_Delay = CInt(Finish_Output_Data(2))
                        Current_Job_NG_Finish_Output_Bits = CInt(Finish_Output_Data(3))
                        Current_Job_NG_Finish_Output_Type = CInt(Finish_Output_Data(4))
                        Current_Job_NG_Finish_Output_Delay = CInt(Finish_Output_Data(5))
                        Current_Job_Run_Output_Bits = CInt(Finish_Output_Data(6))
                        Current_Job_Run_Output_Type = CInt(Finish_Output_Data(7))
                        Current_Job_Run_Output_Delay = CInt(Finish_Output_Data(8))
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

                ' Fields 10 to 12 are kept as text. The two picture paths are tested with
                ' File.Exists further down, so a blank or missing path just selects the built-in
                ' picture.
                Current_Job_Initial_Video = Job_Data(10)
                Current_Job_OK_Picture = Job_Data(11)
                Current_Job_NG_Picture = Job_Data(12)
                ' Field 13 is 'abortType,abortProperties'. The abort type chosen here later
                ' decides how a started job may be aborted: 1 sets Barcode_Receive_Status to 888,
                ' and 2 to 5 start Job_Extra_Abort_BackgroundWorker.
                Abort_Data = Job_Data(13).Split(","c)
                Try
                    Current_Job_Abort_Type = CInt(Abort_Data(0))
                Catch ex As Exception
                    Current_Job_Abort_Type = 0
                End Try
                Try
                    Current_Job_Abort_Properties = Abort_Data(1)
                Catch ex As Exception
                    Current_Job_Abort_Properties = ""
                End Try
                ' Field 14 is converted without a guard, unlike the neighbouring split fields, so
                ' a non-numeric value raises here.
                Current_Job_Data_Reserve = CInt(Job_Data(14))
                ' Field 15 is 'exportSignal,path'. The path is trimmed and its folder created at
                ' once; Directory.CreateDirectory does nothing when the folder exists and throws
                ' on an invalid or inaccessible path, in which case the catch clears the path so
                ' the job runs with no export folder.
                Excel_Data = Job_Data(15).Split(","c)
                Try
                    Current_Job_Excel_Output_Signal = CInt(Excel_Data(0))
                Catch ex As Exception
                    Current_Job_Excel_Output_Signal = 0
                End Try
                Try
                    Current_Job_Excel_Output_Path = Trim(Excel_Data(1))
                    If Current_Job_Excel_Output_Path = "" Then
                        Current_Job_Excel_Output_Path = ""
                    End If
                    If Current_Job_Excel_Output_Path <> "" Then
                        Directory.CreateDirectory(Current_Job_Excel_Output_Path)
                    End If
                Catch ex As Exception
                    Current_Job_Excel_Output_Path = ""
                End Try

                Current_Job_Step_Start_Signal = Read_Step_Start_Signal_From_DT(Step_DataTable, Current_Job_ID)

                ' The in-position check runs only when a device is named and the lose action is
                ' above 0. Without a device, or with lose action 0, Job_In_Position stays False
                ' and Job_Cycle_Scanner is not enabled here, yet the setup below still goes on.
                If Current_Job_Signal_Device <> "" Then
                    If Current_Job_Inpos_Lose_Action > 0 Then
                        ' Job_Inpos_Detect compares the device inputs flagged in use with their
                        ' expected values. A True result latches Job_In_Position so the gate at
                        ' the top blocks later ticks, and starts the cycle scanner.
                        If Job_Inpos_Detect(Current_Job_Signal_Device, Current_Job_Inpos_Selection_In_Used, Current_Job_Inpos_Selection_Value) Then
                            Job_In_Position = True
                            Job_Cycle_Scanner.Enabled = True
                        Else
                            ' On a mismatch the status label turns red in the flyout, the timer is
                            ' re-armed and the handler returns before any output, picture or step
                            ' state changes, so each later tick repeats the whole job read and
                            ' check until the part is in position.
                            Job_In_Position = False
                            Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                            Job_Status_LabelControl.Appearance.BackColor = Color.Red
                            Job_Status_FlyoutPanel.ShowPopup()
                            Cycle_Start_Timer.Enabled = True
                            Return
                        End If
                    End If
                End If

                ' Each of the three output groups below finds the IO box whose name equals the
                ' signal device, clears IO_Box_Output_Final_Signal and writes one bit; a bits
                ' value of 0 skips the group. The box is cast by IO_Box_Type: 0 and 10 to IO_Box,
                ' 1 to IO_Box_8, 2 to IO_Box_16, and 3 to IO_Box_Com, which takes the bit as a
                ' Short; any other box type writes nothing.
                If Current_Job_Signal_Device <> "" Then
                    If Current_Job_OK_Finish_Output_Bits > 0 Then
                        ' For the OK output, type 0 drives the bit to 0 and type 1 drives it to 1;
                        ' any other type leaves the output untouched.
                        Select Case Current_Job_OK_Finish_Output_Type
                            Case 0
                                OK_Off_Box_Index = -1
                                ' The lookup stops at the first matching name. The Try swallows
                                ' errors from the name table, such as IO_Box_Name being shorter
                                ' than IO_Box; the index then stays -1 unless a match was found
                                ' before the error, and -1 skips the write.
                                Try
                                    For i = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            OK_Off_Box_Index = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If OK_Off_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(OK_Off_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(OK_Off_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(OK_Off_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(OK_Off_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 3
                                            CType(IO_Box(OK_Off_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 0)
                                    End Select
                                End If
                            Case 1
                                OK_On_Box_Index = -1
                                Try
                                    For j = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(j) = Current_Job_Signal_Device Then
                                            OK_On_Box_Index = j
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If OK_On_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(OK_On_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(OK_On_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(OK_On_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(OK_On_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(OK_On_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If

                    ' The NG output follows the same rule as OK: type 0 writes 0, type 1 writes 1,
                    ' and other types write nothing.
                    If Current_Job_NG_Finish_Output_Bits > 0 Then
                        Select Case Current_Job_NG_Finish_Output_Type
                            Case 0
                                NG_Off_Box_Index = -1
                                Try
                                    For k = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(k) = Current_Job_Signal_Device Then
                                            NG_Off_Box_Index = k
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If NG_Off_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(NG_Off_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(NG_Off_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(NG_Off_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(NG_Off_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 3
                                            CType(IO_Box(NG_Off_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 0)
                                    End Select
                                End If
                            Case 1
                                NG_On_Box_Index = -1
                                Try
                                    For m = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(m) = Current_Job_Signal_Device Then
                                            NG_On_Box_Index = m
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If NG_On_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(NG_On_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(NG_On_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(NG_On_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(NG_On_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(NG_On_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If

                    ' The run output's first two types are ordered the other way round from OK and
                    ' NG: type 0 writes 1 and type 1 writes 0. Type 2 passes the bit and
                    ' Current_Job_Run_Output_Delay to IO_Box_Set_Output_Delay on box types 0, 10,
                    ' 1 and 2, while box type 3 sets the bit to 1 through
                    ' IO_Box_Set_Single_Output.
                    If Current_Job_Run_Output_Bits > 0 Then
                        Select Case Current_Job_Run_Output_Type
                            Case 0
                                Run_On_Box_Index = -1
                                Try
                                    For n = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(n) = Current_Job_Signal_Device Then
                                            Run_On_Box_Index = n
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_On_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_On_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(Run_On_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(Run_On_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(Run_On_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(Run_On_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                    End Select
                                End If
                            Case 1
                                Run_Off_Box_Index = -1
                                Try
                                    For p = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(p) = Current_Job_Signal_Device Then
                                            Run_Off_Box_Index = p
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_Off_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_Off_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(Run_Off_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(Run_Off_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(Run_Off_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 3
                                            CType(IO_Box(Run_Off_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 0)
                                    End Select
                                End If
                            Case 2
                                Run_Delay_Box_Index = -1
                                Try
                                    For q = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(q) = Current_Job_Signal_Device Then
                                            Run_Delay_Box_Index = q
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_Delay_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_Delay_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(Run_Delay_Box_Index), IO_Box).IO_Box_Set_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 1
                                            CType(IO_Box(Run_Delay_Box_Index), IO_Box_8).IO_Box_Set_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 2
                                            CType(IO_Box(Run_Delay_Box_Index), IO_Box_16).IO_Box_Set_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 3
                                            CType(IO_Box(Run_Delay_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If
                End If

                ' Image.FromFile keeps the file open until the image is disposed; copying it to a
                ' byte array and rebuilding the page image from those bytes lets the file be
                ' released at once. When the file is absent the stored default bytes in
                ' Job_OK_Byte are shown instead.
                OK_Picture_Path = Current_Job_OK_Picture
                If File.Exists(OK_Picture_Path) Then
                    OK_Image = Image.FromFile(OK_Picture_Path)
                    OK_Image_Byte = ImageToBytes(OK_Image)
                    OK_Image.Dispose()
                    Job_OK_NavigationPage.BackgroundImage = BytesToImage(OK_Image_Byte)
                Else
                    Job_OK_NavigationPage.BackgroundImage = BytesToImage(Job_OK_Byte)
                End If

                ' Same sequence for the NG page, falling back to Job_NG_Byte when the picture file
                ' is absent.
                NG_Picture_Path = Current_Job_NG_Picture
                If File.Exists(NG_Picture_Path) Then
                    NG_Image = Image.FromFile(NG_Picture_Path)
                    NG_Image_Byte = ImageToBytes(NG_Image)
                    NG_Image.Dispose()
                    Job_NOK_NavigationPage.BackgroundImage = BytesToImage(NG_Image_Byte)
                Else
                    Job_NOK_NavigationPage.BackgroundImage = BytesToImage(Job_NG_Byte)
                End If

                ' Builds Current_Job_DataTable from this job's steps; both job-type branches below
                ' bind the grid to this table, so it has to be built first.
                Create_Current_Job_DataTable(Step_DataTable, Current_Job_ID)

                ' Job types 0, 2 and 3 load the first step and may start the job at once; type 1
                ' only loads the step list and leaves the start to Current_Job_Step_Start_Type.
                ' Any other type value stops after the tables and pictures are set.
                Select Case Current_Job_Type
                    Case 0, 2, 3
                        Current_Step_ID = 0
                        ' The caption shows step 0 until the first step is read, and is rebuilt
                        ' with the real step ID once its step data is loaded.
                        Job_Display_GridView.ViewCaption = "" & Current_Job_ID.ToString & "" & Current_Job_Name & "" & Current_Step_ID.ToString & "" & Current_Job_Step_Count.ToString
                        ' Each element is the Pset number of one step, in step order.
                        ' Step_Device_Name is rebuilt with one slot per step, so slot n - 1 holds
                        ' the device name of step n, and steps with Pset 0 or below get an empty
                        ' name.
                        Step_Properties = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                        ' When the first element is empty Step_Device_Name is not rebuilt, so
                        ' later Step_Device_Name(Current_Step_ID - 1) lookups read whatever array
                        ' the previous job left.
                        If Step_Properties(0) <> "" Then
                            Step_Device_Name = New String(Step_Properties.Length - 1) {}
                            For Step_Index = 0 To Step_Properties.Length - 1
                                ' CInt on each element is unguarded; a non-numeric Pset number
                                ' raises out of the handler.
                                If CInt(Step_Properties(Step_Index)) > 0 Then
                                    Step_Device_Name(Step_Index) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties(Step_Index)))
                                Else
                                    Step_Device_Name(Step_Index) = ""
                                End If
                                ' Every tool whose name equals the step's device name is flagged
                                ' in Tool_In_Used. This handler only sets flags and never clears
                                ' them, so tools flagged for an earlier job stay flagged. The Try
                                ' covers Tool_In_Used being shorter than Tool_Name.
                                If Step_Device_Name(Step_Index) <> "" Then
                                    Try
                                        For Tool_Index = 0 To Tool_Name.Length - 1
                                            If Tool_Name(Tool_Index) = Step_Device_Name(Step_Index) Then
                                                Tool_In_Used(Tool_Index) = True
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        End If

                        Job_Display_GridControl.DataSource = Current_Job_DataTable
                        ' Step number 1 is requested, so the first step becomes current. Its
                        ' fields are: 1 step ID, 2 name, 3 description, 4 screen message, 5 Pset
                        ' number, 6 work time, 7 finish delay, 8 export signal, 10 audio settings.
                        Step_Data = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, 1)
                        If Step_Data(0) <> "" Then
                            ' Current_Step_ID takes the step's own ID field rather than the
                            ' requested number; the Step_Device_Name lookups below use it minus
                            ' one, so step ID 1 reads slot 0.
                            Current_Step_ID = CInt(Step_Data(1))
                            Job_Display_GridView.ViewCaption = "" & Current_Job_ID.ToString & "" & Current_Job_Name & "" & Current_Step_ID.ToString & "" & Current_Job_Step_Count.ToString
                            Current_Step_Name = Step_Data(2)
                            Current_Step_Description = Step_Data(3)
                            Current_Step_Screen_Message = Step_Data(4)
                            Current_Step_Properties = CInt(Step_Data(5))
                            ' Field 6 is 'workTime[,overTimeAction]'. With one part the over-time
                            ' action is 0; with two it is the second part, and
                            ' Calculate_Work_Time_Millisecond turns the text into
                            ' Work_Time_Target. Three or more parts match neither case and leave
                            ' the previous step's values in place.
                            Work_Time_Data = Step_Data(6).Split(","c)
                            Select Case Work_Time_Data.Length
                                Case 1
                                    Current_Step_Work_Time = Work_Time_Data(0)
                                    Current_Step_Over_Time_Action = 0
                                    Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                                Case 2
                                    Current_Step_Work_Time = Work_Time_Data(0)
                                    Current_Step_Over_Time_Action = CInt(Work_Time_Data(1))
                                    Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                            End Select
                            Current_Step_Finish_Delay = Step_Data(7)
                            Current_Step_Data_Export_Signal = CInt(Step_Data(8))
                            ' TimeSpan.Parse reads the finish delay, e.g. '00:00:02.5' gives a
                            ' 2500 ms Step_Delay_Timer interval. A zero or negative delay falls
                            ' back to 1000 ms because a timer interval must be positive; text that
                            ' TimeSpan.Parse cannot read raises out of the handler.
                            Finish_Delay = TimeSpan.Parse(Current_Step_Finish_Delay)
                            If Finish_Delay.TotalMilliseconds > 0 Then
                                Step_Delay_Timer.Interval = Finish_Delay.TotalMilliseconds
                            Else
                                Step_Delay_Timer.Interval = 1000
                            End If

                            ' Field 10 is 'device,mode,volume'. Only an exact three-part value is
                            ' used; any other shape turns audio off with volume 15, and 15 is also
                            ' the fallback when the third part is not a number.
                            Audio_Data = Step_Data(10).Split(","c)
                            If Audio_Data.Length = 3 Then
                                Current_Step_Audio_Device = Audio_Data(0)
                                Try
                                    Current_Step_Audio_Mode = Audio_Data(1)
                                Catch ex As Exception
                                    Current_Step_Audio_Mode = ""
                                End Try
                                Try
                                    Current_Step_Audio_Volume = CInt(Audio_Data(2))
                                Catch ex As Exception
                                    Current_Step_Audio_Volume = 15
                                End Try
                            Else
                                Current_Step_Audio_Device = ""
                                Current_Step_Audio_Mode = ""
                                Current_Step_Audio_Volume = 15
                            End If

                            ' Everything from here runs only when the first step has a Pset. A
                            ' first step without one leaves the job loaded but not started: no
                            ' barcode, no process record, no enabled buttons and no worker.
                            If Current_Step_Properties > 0 Then
                                ' The overview table is created before any worker is started
                                ' below.
                                Create_Pset01_Overview_DataTable()

                                ' Start mode 4 asks the operator for a barcode in a modal dialog.
                                ' Barcode_Receive_Status is saved, held at 103 while the dialog is
                                ' open and restored on both outcomes; only a finished dialog
                                ' replaces Current_Barcode.
                                Select Case Station_Start_Select_Mode
                                    Case 4
                                        Barcode_Receive_Status_Temp = Barcode_Receive_Status
                                        Barcode_Receive_Status = 103
                                        ' A new dialog is built each time from the current
                                        ' barcode. Its Finish_Signal and New_Barcode are read
                                        ' before Dispose, which the code below depends on.
                                        Me.Manual_Barcode = New Manual_Barcode(Current_Barcode, 1)
                                        Manual_Barcode.ShowDialog()
                                        If Manual_Barcode.Finish_Signal Then
                                            Current_Barcode = Manual_Barcode.New_Barcode
                                            Barcode_Receive_Status = Barcode_Receive_Status_Temp
                                        Else
                                            Barcode_Receive_Status = Barcode_Receive_Status_Temp
                                        End If
                                        Manual_Barcode.Dispose()
                                End Select

                                ' A missing, empty or whitespace-only barcode is replaced by a
                                ' code built from the current time and Current_Barcode_Count + 1,
                                ' so the job code below never comes from a blank scan.
                                If Current_Barcode Is Nothing Or Current_Barcode = "" Then
                                    Current_Barcode = Format(Now, "") & (Current_Barcode_Count + 1).ToString("")
                                ElseIf Current_Barcode.Trim() = "" Then
                                    Current_Barcode = Format(Now, "") & (Current_Barcode_Count + 1).ToString("")
                                End If

                                ' The one barcode becomes the stored barcode, the job code and the
                                ' step code; the ten extra codes are cleared so none carry over
                                ' from the last job into the new process record.
                                Current_Store_Barcode = Current_Barcode
                                Current_Job_Code = Current_Store_Barcode
                                For Extra_Index = 0 To 9
                                    Current_Job_Extra_Code(Extra_Index) = ""
                                Next
                                Current_Step_Code = Current_Job_Code

                                ' Order mode 0 always starts a new process record. Order mode 1
                                ' first checks files under Data_Path named from the job code: a
                                ' finished file blocks the start with a warning, a temp file
                                ' resumes from saved data, and only when neither exists is a new
                                ' record started as in mode 0. Any other mode value starts
                                ' nothing.
                                Select Case Station_Order_Mode
                                    Case 0
                                        ' The temp process-detail table is created before the
                                        ' controls are unlocked, so the step, bolt and abort
                                        ' buttons act on this job's record.
                                        Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                        Barcode_TextEdit.Text = Current_Job_Code
                                        ' Current_Job_Status and Current_Job_Selected mark the job
                                        ' as running; job selection is locked while the step,
                                        ' bolt, abort, info and reset controls are unlocked for
                                        ' it.
                                        Current_Job_Status = True
                                        Current_Job_Selected = True
                                        Job_Select_Button_TileItem.Enabled = False
                                        Last_Step_Button_TileItem.Enabled = True
                                        Next_Step_Button_TileItem.Enabled = True
                                        Abort_Job_Button_TileItem.Enabled = True
                                        Last_Bolt_SimpleButton.Enabled = True
                                        Next_Bolt_SimpleButton.Enabled = True
                                        Job_Info_Button_TileItem.Enabled = True
                                        Job_Reset_Button_TileItem.Enabled = True
                                        ' 999 is the receive state set once a job has started.
                                        ' Abort type 1 replaces it with 888; types 2 to 5 keep 999
                                        ' and start the extra-abort worker instead; type 0 and any
                                        ' other value leave 999.
                                        Barcode_Receive_Status = 999

                                        Select Case Current_Job_Abort_Type
                                            Case 0
                                            Case 1
                                                Barcode_Receive_Status = 888
                                            Case 2, 3, 4, 5
                                                ' BackgroundWorker.RunWorkerAsync throws when the
                                                ' worker is still busy. The empty catch lets a run
                                                ' already in progress continue and the start goes
                                                ' on; every worker start below uses the same
                                                ' pattern.
                                                Try
                                                    Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                        End Select

                                        ' The Pset type of the first step decides which tab pages
                                        ' show and which background worker runs the step: 0 tool
                                        ' connection, 1 action confirm, 2 data input, 3 data
                                        ' output, 4 IO work, 5 pick light, 6 vision camera. Any
                                        ' other value starts no worker.
                                        Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                                        ' The new-record paths of order mode 0 and mode 1 both
                                        ' stamp Job_Start_Work_Time.
                                        Job_Start_Work_Time = Format(Now, "")

                                        Select Case Current_Pset_Type
                                            ' Type 0 shows the application and IO status pages,
                                            ' and the CPK page only when CPK_Display_Signal is 1.
                                            ' Element 6 of User_Module_Display_Array shows bolt
                                            ' operation for '1' and hides it for '0'; any other
                                            ' value leaves the page as it was. The ASD control
                                            ' panel page is not touched here.
                                            Case 0
                                                Application_ID_XtraTabPage.PageVisible = True
                                                If CPK_Display_Signal = 1 Then
                                                    CPK_XtraTabPage.PageVisible = True
                                                Else
                                                    CPK_XtraTabPage.PageVisible = False
                                                End If
                                                IO_Status_XtraTabPage.PageVisible = True
                                                User_Module_Display = User_Module_Display_Array(6)
                                                If User_Module_Display = "0" Then
                                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                                ElseIf User_Module_Display = "1" Then
                                                    Bolt_Operation_XtraTabPage.PageVisible = True
                                                End If
                                                Clear_Device_Status()
                                                ' The step's device name may list several devices
                                                ' separated by commas. Each device gets two NG
                                                ' status entries, one per resource-string suffix,
                                                ' before Tool_Connect_BackgroundWorker starts.
                                                If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                    Device_List = Step_Device_Name(Current_Step_ID - 1).Split(","c)
                                                    For Device_Index = 0 To Device_List.Length - 1
                                                        Add_Device_Status_Transfer(Device_List(Device_Index) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                        Add_Device_Status_Transfer(Device_List(Device_Index) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                    Next
                                                End If
                                                Try
                                                    Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                            Case 1
                                                ' Types 1 to 6 hide all five tool-related pages and
                                                ' clear the device status list before starting their
                                                ' worker.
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
                                                ' Data input adds one NG status for the step's whole
                                                ' device name, without splitting it on commas.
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

                                    Case 1
                                        ' Both paths are built from Data_Path and the job code.
                                        ' The checks below run in order, so a finished record
                                        ' takes precedence over a temp one.
                                        Finish_File_Path = Data_Path & "" & Current_Job_Code & ""
                                        Temp_File_Path = Data_Path & "" & Current_Job_Code & ""
                                        ' A finished record for this code shows a one-button
                                        ' warning, and the handler ends without starting the job,
                                        ' unlocking its buttons or starting a worker.
                                        If File.Exists(Finish_File_Path) Then
                                            Message_Args = New DevExpress.XtraEditors.XtraMessageBoxArgs(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0)
                                            Message_Args.Caption = rm.GetString("", CultureInfo)
                                            Message_Args.Text = rm.GetString("", CultureInfo)
                                            Message_Args.Buttons = New System.Windows.Forms.DialogResult() {System.Windows.Forms.DialogResult.OK}
                                            ' One icon handle for every warning of this screen.
                                            Static Warning_Icon As System.Drawing.Icon = System.Drawing.Icon.FromHandle(My.Resources.Warning.GetHicon())
                                            Message_Args.Icon = Warning_Icon
                                            XtraMessageBox.Show(Message_Args)
                                        ElseIf File.Exists(Temp_File_Path) Then
                                            ' A temp record is read back; when it has rows they
                                            ' are stored to the database and reloaded through
                                            ' Read_Temp_Job_Process_Data, and with no rows nothing
                                            ' is restored. This branch does not set
                                            ' Current_Job_Status or the buttons itself.
                                            Finish_DataTable = Read_All_Order_Job_Process_Data_Finish("" & Current_Job_Code & "")
                                            If Finish_DataTable.Rows.Count > 0 Then
                                                Store_Job_Process_Detail_Temp_Data_To_Database(Finish_DataTable)
                                                Read_Temp_Job_Process_Data()
                                            End If
                                        Else
                                            ' Neither file exists, so the job starts fresh; the
                                            ' steps from here on mirror the order mode 0 path.
                                            Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                            Barcode_TextEdit.Text = Current_Job_Code
                                            Current_Job_Status = True
                                            Current_Job_Selected = True
                                            Job_Select_Button_TileItem.Enabled = False
                                            Last_Step_Button_TileItem.Enabled = True
                                            Next_Step_Button_TileItem.Enabled = True
                                            Abort_Job_Button_TileItem.Enabled = True
                                            Last_Bolt_SimpleButton.Enabled = True
                                            Next_Bolt_SimpleButton.Enabled = True
                                            Job_Info_Button_TileItem.Enabled = True
                                            Job_Reset_Button_TileItem.Enabled = True
                                            Barcode_Receive_Status = 999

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

                                            Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                                            Job_Start_Work_Time = Format(Now, "")

                                            Select Case Current_Pset_Type
                                                Case 0
                                                    Application_ID_XtraTabPage.PageVisible = True
                                                    If CPK_Display_Signal = 1 Then
                                                        CPK_XtraTabPage.PageVisible = True
                                                    Else
                                                        CPK_XtraTabPage.PageVisible = False
                                                    End If
                                                    IO_Status_XtraTabPage.PageVisible = True
                                                    User_Module_Display_Temp = User_Module_Display_Array(6)
                                                    If User_Module_Display_Temp = "0" Then
                                                        Bolt_Operation_XtraTabPage.PageVisible = False
                                                    ElseIf User_Module_Display_Temp = "1" Then
                                                        Bolt_Operation_XtraTabPage.PageVisible = True
                                                    End If
                                                    Clear_Device_Status()
                                                    If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                        Device_List_Temp = Step_Device_Name(Current_Step_ID - 1).Split(","c)
                                                        For Device_Number = 0 To Device_List_Temp.Length - 1
                                                            Add_Device_Status_Transfer(Device_List_Temp(Device_Number) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                            Add_Device_Status_Transfer(Device_List_Temp(Device_Number) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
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

                                ' The grid bound to Current_Job_DataTable is refreshed after the
                                ' start steps above, whichever order-mode branch ran.
                                Job_Display_GridControl.Refresh()
                            End If
                        End If

                    ' Job type 1 binds the grid before reading the step list and, in this handler,
                    ' loads no first step, sets no barcode and starts no worker.
                    Case 1
                        Current_Step_ID = 0
                        Job_Display_GridView.ViewCaption = "" & Current_Job_ID.ToString & "" & Current_Job_Name & "" & Current_Step_ID.ToString & "" & Current_Job_Step_Count.ToString
                        Job_Display_GridControl.DataSource = Current_Job_DataTable
                        Step_Properties_Array = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                        ' An empty first element means no step list, and Step_Device_Name then
                        ' keeps the array an earlier job left.
                        If Step_Properties_Array(0) <> "" Then
                            Step_Device_Name = New String(Step_Properties_Array.Length - 1) {}
                            For Step_Number = 0 To Step_Properties_Array.Length - 1
                                If CInt(Step_Properties_Array(Step_Number)) > 0 Then
                                    Step_Device_Name(Step_Number) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties_Array(Step_Number)))
                                Else
                                    Step_Device_Name(Step_Number) = ""
                                End If
                                If Step_Device_Name(Step_Number) <> "" Then
                                    Try
                                        For Tool_Index_Temp = 0 To Tool_Name.Length - 1
                                            If Tool_Name(Tool_Index_Temp) = Step_Device_Name(Step_Number) Then
                                                Tool_In_Used(Tool_Index_Temp) = True
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        End If

                        Job_Display_GridControl.Refresh()

                        ' Start type 0 marks the job selected at once, 1 hands over to
                        ' Job_Step_Select_Timer, and 2 or any other value leaves the job waiting
                        ' with nothing set. Current_Job_Status is unchanged in every case.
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
