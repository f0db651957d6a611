' Loads the job chosen in the job list and gets it ready to run. The selected row's job record is
' split from delimited text into the class-level Current_Job_* and Current_Step_* fields that the
' rest of Standard_Runtime reads. The load then checks whether a part is in position, drives the
' OK, NG and run outputs on the job's IO box, sets the result pictures and builds the grid table
' for the job. Last, it takes or generates a barcode and, depending on the job type and order
' mode, starts the background worker for the first step. All of this runs as one chain of steps in
' a single event handler, so the order of the steps matters.
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime

    ''' <summary>
    ''' Runs when the job list grid is double-clicked and turns the focused row into a loaded job.
    ''' Results are not returned; they are written into class-level fields. Those fields stay as
    ''' written even when the handler exits early. The in-position gate can reject a job after every
    ''' Current_Job_* field has already been overwritten with that job's values.
    ''' </summary>
    Private Sub Select_List_GridView_DoubleClick(sender As Object, e As EventArgs) Handles Job_List_GridView.DoubleClick
        ' While Enter_Signal is True the double-click does nothing at all: nothing is read,
        ' changed or shown.
        If Not Enter_Signal Then
            ' The focused row's cell must hold an integer job number, or CInt throws. With no
            ' focused row (an empty list) the cell value is Nothing, which CInt reads as 0.
            Current_Select_Assembly_Temp = CInt(Job_List_GridView.GetFocusedRowCellValue(Decode_Text(160202)))
            ' Read_Job_Data_From_DT returns one string per job field. Element 0 equal to the
            ' Decode_Text(18974) text marks a job that was not found, and the whole load is then
            ' skipped. A found job must supply at least 16 elements, since fields 0 through 15 are
            ' indexed directly below.
            Dim Job_Data As String() = Read_Job_Data_From_DT(Job_DataTable, Current_Select_Assembly_Temp)
            If Job_Data(0) <> Decode_Text(18974) Then
                ' The CInt conversions on fields 0, 3, 4, 8 and 14 have no fallback. Non-numeric
                ' text throws out of the handler. Fields assigned before the throw keep the new
                ' job's values, and fields after it keep the previous job's values.
                Current_Job_ID = CInt(Job_Data(0))
                Current_Job_Name = Job_Data(1)
                Current_Job_Description = Job_Data(2)
                Current_Job_Step_Count = CInt(Job_Data(3))
                Current_Job_Cycle_Mode = CInt(Job_Data(4))
                Current_Job_Barcode_Select = Job_Data(5)

                ' The barcode setting is a semicolon list whose part count chooses the layout. Six
                ' parts mean scan count, header and four selections in parts 2 to 5. Twelve parts
                ' mean scan count, header and ten selections in parts 2 to 11. Any other count
                ' resets the barcode fields to defaults.
                Dim Barcode_Select_Array As String() = Current_Job_Barcode_Select.Split(";"c)
                Select Case Barcode_Select_Array.Length
                    Case 6
                        Dim Barcode_Header As String = Barcode_Select_Array(1)
                        ' The count part may carry further '#'-separated items, and only the first
                        ' is used. For example "3#x" gives a scan count of 3, while "abc" fails
                        ' CInt and falls back to 1.
                        Dim Barcode_Count_Array As String() = Barcode_Select_Array(0).Split("#"c)
                        Try
                            Current_Job_Barcode_Scan_Count = CInt(Barcode_Count_Array(0))
                        Catch ex As Exception
                            Current_Job_Barcode_Scan_Count = 1
                        End Try
                        For i As Integer = 0 To 3
                            ' Each selection part has the form value#store. For example "2#5"
                            ' gives selection 2 and store 5. An empty part gives selection 0,
                            ' because CInt("") throws. It also gives store i+1, because item 1 is
                            ' missing and the index throws.
                            Dim Barcode_Selection_Array As String() = Barcode_Select_Array(i + 2).Split("#"c)
                            Try
                                Current_Job_Barcode_Selection(i) = CInt(Barcode_Selection_Array(0))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection(i) = 0
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Store(i) = CInt(Barcode_Selection_Array(1))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Store(i) = i + 1
                            End Try
                            ' The six-part layout carries no description item, so every
                            ' description slot is cleared to an empty string.
                            Try
                                Current_Job_Barcode_Selection_Desc(i) = ""
                            Catch ex As Exception
                            End Try
                        Next
                        ' Slots 4 to 9 have no data in the six-part layout. They get the same
                        ' defaults as Case Else: selection 0 and store number i+1, so 5 through
                        ' 10. CInt((i+1).ToString()) is simply i+1. Because this loop writes index
                        ' 9, the three selection arrays must hold at least ten elements.
                        For i As Integer = 4 To 9
                            Current_Job_Barcode_Selection(i) = 0
                            Current_Job_Barcode_Selection_Store(i) = CInt((i + 1).ToString())
                            Current_Job_Barcode_Selection_Desc(i) = ""
                        Next
                    Case 12
                        Dim Barcode_Header As String = Barcode_Select_Array(1)
                        Dim Barcode_Count_Array As String() = Barcode_Select_Array(0).Split("#"c)
                        Try
                            Current_Job_Barcode_Scan_Count = CInt(Barcode_Count_Array(0))
                        Catch ex As Exception
                            Current_Job_Barcode_Scan_Count = 1
                        End Try
                        ' The loop runs once per element of Current_Job_Barcode_Selection and
                        ' reads part i+2. With ten slots, the twelve parts supply parts 2 through
                        ' 11. A third '#' item becomes the description, and a missing one leaves
                        ' it empty. Each of the three items falls back independently, so one bad
                        ' item does not affect the others.
                        For i As Integer = 0 To Current_Job_Barcode_Selection.Length - 1
                            Dim Barcode_Selection_Array As String() = Barcode_Select_Array(i + 2).Split("#"c)
                            Try
                                Current_Job_Barcode_Selection(i) = CInt(Barcode_Selection_Array(0))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection(i) = 0
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Store(i) = CInt(Barcode_Selection_Array(1))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Store(i) = i + 1
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Desc(i) = Barcode_Selection_Array(2)
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Desc(i) = ""
                            End Try
                        Next
                    ' Any other part count resets every slot. This includes a single part from an
                    ' empty setting, since Split returns one element for "". The scan count
                    ' becomes 1, each selection 0, each store number its slot position plus one,
                    ' and each description empty.
                    Case Else
                        Current_Job_Barcode_Scan_Count = 1
                        For i As Integer = 0 To Current_Job_Barcode_Selection.Length - 1
                            Current_Job_Barcode_Selection(i) = 0
                            Current_Job_Barcode_Selection_Store(i) = i + 1
                            Current_Job_Barcode_Selection_Desc(i) = ""
                        Next
                End Select

                ' Field 6 has the form type,endBarcode. A non-numeric or missing type falls back
                ' to 0, and a missing second item falls back to an empty end barcode. The catches
                ' handle both the conversion error and the out-of-range index.
                Dim Job_Type_Array As String() = Job_Data(6).Split(","c)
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

                ' Field 7 names the signal device. The values "0", "1" and "2" are replaced by the
                ' Decode_Text(18974) text. The same text is compared later to skip both the
                ' in-position check and all output writes, so those three values mean no device is
                ' used.
                Select Case Job_Data(7)
                    Case "0", "1", "2"
                        Current_Job_Signal_Device = Decode_Text(18974)
                    Case Else
                        Current_Job_Signal_Device = Job_Data(7)
                End Select

                Current_Job_Step_Start_Type = CInt(Job_Data(8))
                Current_Job_Signal_Settings_Properties = Job_Data(9)
                ' Field 9 has the form inposSettings;finishSettings. Split returns at least one
                ' part, so one part leaves the finish settings empty. With three or more parts
                ' neither branch runs, and both properties keep the values of the previously
                ' loaded job.
                Dim Signal_Settings_Array As String() = Current_Job_Signal_Settings_Properties.Split(";"c)
                Select Case Signal_Settings_Array.Length
                    Case 0, 1
                        Current_Job_Inpos_Selection_Properties = Signal_Settings_Array(0)
                        Current_Job_Finish_Output_Properties = ""
                    Case 2
                        Current_Job_Inpos_Selection_Properties = Signal_Settings_Array(0)
                        Current_Job_Finish_Output_Properties = Signal_Settings_Array(1)
                End Select

                ' The in-position layout must be exactly 34 comma items. Item 0 is the lose
                ' action, items 1 to 16 are the expected values and items 17 to 32 are the in-use
                ' flags for sixteen inputs. Item 33 is the display message. For example, input 4
                ' reads its value from item 5 and its flag from item 21. Any other item count
                ' zeroes everything, which turns the check below off, since it needs a lose action
                ' above 0. Within a 34-item list, non-numeric items throw.
                Dim Inpos_Selection_Array As String() = Current_Job_Inpos_Selection_Properties.Split(","c)
                If Inpos_Selection_Array.Length = 34 Then
                    Current_Job_Inpos_Lose_Action = CInt(Inpos_Selection_Array(0))
                    Current_Job_Inpos_Selection_Display_Message = Inpos_Selection_Array(33)
                    For i As Integer = 0 To 15
                        Current_Job_Inpos_Selection_Value(i) = CInt(Inpos_Selection_Array(i + 1))
                        Current_Job_Inpos_Selection_In_Used(i) = CInt(Inpos_Selection_Array(i + 17))
                    Next
                Else
                    Current_Job_Inpos_Lose_Action = 0
                    Current_Job_Inpos_Selection_Display_Message = ""
                    For i As Integer = 0 To 15
                        Current_Job_Inpos_Selection_Value(i) = 0
                        Current_Job_Inpos_Selection_In_Used(i) = 0
                    Next
                End If

                ' The finish settings are nine items, read as three triples of bits, type and
                ' delay. Items 0 to 2 are for OK, 3 to 5 for NG and 6 to 8 for the run output. An
                ' empty finish part splits into one item, so every value becomes 0. Every output
                ' write below needs its bits value above 0, so zeros disable all three outputs.
                Dim Finish_Output_Array As String() = Current_Job_Finish_Output_Properties.Split(","c)
                If Finish_Output_Array.Length = 9 Then
                    Current_Job_OK_Finish_Output_Bits = CInt(Finish_Output_Array(0))
                    Current_Job_OK_Finish_Output_Type = CInt(Finish_Output_Array(1))
                    Current_Job_OK_Finish_Output_Delay = CInt(Finish_Output_Array(2))
                    Current_Job_NG_Finish_Output_Bits = CInt(Finish_Output_Array(3))
                    Current_Job_NG_Finish_Output_Type = CInt(Finish_Output_Array(4))
                    Current_Job_NG_Finish_Output_Delay = CInt(Finish_Output_Array(5))
                    Current_Job_Run_Output_Bits = CInt(Finish_Output_Array(6))
                    Current_Job_Run_Output_Type = CInt(Finish_Output_Array(7))
                    Current_Job_Run_Output_Delay = CInt(Finish_Output_Array(8))
                Else
                    Current_Job_OK_Finish_Output_Bits = 0
                    Current_Job_OK_Finish_Output_Type = 0
                    Current_Job_OK_Finish_Output_Delay = 0
                    Current_Job_NG_Finish_Output_Bits = 0
                    Current_Job_NG_Finish_Output_Type = 0
                    Current_Job_NG_Finish_Output_Delay = 0
                    Current_Job_Run_Output_Bits = 0
                    Current_Job_Run_Output_Type = 0
                    Current_Job_Run_Output_Delay = 0
                End If

                ' The video and picture paths are stored exactly as given. Only the two pictures
                ' are checked for existence, further down.
                Current_Job_Initial_Video = Job_Data(10)
                Current_Job_OK_Picture = Job_Data(11)
                Current_Job_NG_Picture = Job_Data(12)

                ' Field 13 has the form abortType,abortProperties. It uses the same fallbacks as
                ' field 6: type 0 and empty properties when the items are missing or non-numeric.
                Dim Abort_Properties As String() = Job_Data(13).Split(","c)
                Try
                    Current_Job_Abort_Type = CInt(Abort_Properties(0))
                Catch ex As Exception
                    Current_Job_Abort_Type = 0
                End Try
                Try
                    Current_Job_Abort_Properties = Abort_Properties(1)
                Catch ex As Exception
                    Current_Job_Abort_Properties = ""
                End Try

                Current_Job_Data_Reserve = CInt(Job_Data(14))

                ' Field 15 has the form signal,path. A missing or non-numeric signal becomes 0.
                Dim Excel_Output_Array As String() = Job_Data(15).Split(","c)
                Try
                    Current_Job_Excel_Output_Signal = CInt(Excel_Output_Array(0))
                Catch ex As Exception
                    Current_Job_Excel_Output_Signal = 0
                End Try
                Try
                    ' An empty or missing path falls back to the default folder. If
                    ' CreateDirectory fails on the configured path, the default is used
                    ' instead. A blank folder (the default is hidden) creates nothing.
                    Current_Job_Excel_Output_Path = Trim(Excel_Output_Array(1))
                    If Current_Job_Excel_Output_Path = "" Then
                        Current_Job_Excel_Output_Path = Decode_Text(376310)
                    End If
                    If Current_Job_Excel_Output_Path <> "" Then Directory.CreateDirectory(Current_Job_Excel_Output_Path)
                Catch ex As Exception
                    Current_Job_Excel_Output_Path = Decode_Text(376310)
                    If Current_Job_Excel_Output_Path <> "" Then Directory.CreateDirectory(Current_Job_Excel_Output_Path)
                End Try

                ' This call is keyed by Current_Job_ID, so it must run after field 0 has been
                ' assigned above.
                Current_Job_Step_Start_Signal = Read_Step_Start_Signal_From_DT(Step_DataTable, Current_Job_ID)

                ' A job that is already in position blocks the load and shows a status message.
                ' Otherwise the check runs only when a device is configured and the lose action is
                ' above 0. Job_Inpos_Detect then gets the device, the sixteen in-use flags and the
                ' sixteen expected values, and a failed check shows a message and stops the load.
                ' Without a device, or with lose action 0, Job_In_Position stays False and loading
                ' goes on.
                If Not Job_In_Position Then
                    If Current_Job_Signal_Device <> Decode_Text(18974) Then
                        If Current_Job_Inpos_Lose_Action > 0 Then
                            If Job_Inpos_Detect(Current_Job_Signal_Device, Current_Job_Inpos_Selection_In_Used, Current_Job_Inpos_Selection_Value) Then
                                Job_In_Position = True
                                ' The check box mirrors the in-position flag so the operator can
                                ' see that the detection passed.
                                Job_Inpos_CheckEdit.Checked = True
                            Else
                                Job_In_Position = False
                                Job_Status_LabelControl.Text = rm.GetString(Decode_Text(24884), CultureInfo)
                                Job_Status_LabelControl.Appearance.ForeColor = Color.Red
                                Job_Status_FlyoutPanel.ShowPopup()
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    Job_Status_LabelControl.Text = rm.GetString(Decode_Text(24926), CultureInfo)
                    Job_Status_LabelControl.Appearance.ForeColor = Color.Red
                    Job_Status_FlyoutPanel.ShowPopup()
                    Exit Sub
                End If

                ' Outputs are written only when a signal device is configured. The OK, NG and run
                ' blocks each repeat the same lookup: they find the first IO_Box_Name equal to the
                ' device. The Try swallows any error during that search and leaves the index at
                ' -1, and then nothing is written.
                If Current_Job_Signal_Device <> Decode_Text(18974) Then
                    If Current_Job_OK_Finish_Output_Bits > 0 Then
                        ' For OK, type 0 writes state 0 and type 1 writes state 1 to the output
                        ' given by the bits value. Other types write nothing. The OK delay is
                        ' parsed above but not used on this path.
                        Select Case Current_Job_OK_Finish_Output_Type
                            Case 0
                                Dim OK_Box_Index As Integer = -1
                                Try
                                    For i As Integer = 0 To Me.IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            OK_Box_Index = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If OK_Box_Index > -1 Then
                                    ' IO_Box_Output_Final_Signal is cleared whenever a matching
                                    ' box is found, before the write to it. IO_Box_Type chooses
                                    ' the class to cast to: types 0 and 10 use IO_Box, 1 uses
                                    ' IO_Box_8, 2 uses IO_Box_16 and 3 uses IO_Box_Com. Other box
                                    ' types write nothing.
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(OK_Box_Index)
                                        Case 0, 10
                                            CType(Me.IO_Box(OK_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 1
                                            CType(Me.IO_Box(OK_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 2
                                            CType(Me.IO_Box(OK_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 3
                                            ' IO_Box_Com takes a Short. CShort throws
                                            ' OverflowException for bits values above 32767, and
                                            ' that exception leaves the handler.
                                            CType(Me.IO_Box(OK_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 0)
                                    End Select
                                End If
                            Case 1
                                Dim OK_Box_Index As Integer = -1
                                Try
                                    For i As Integer = 0 To Me.IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            OK_Box_Index = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If OK_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(OK_Box_Index)
                                        Case 0, 10
                                            CType(Me.IO_Box(OK_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 1
                                            CType(Me.IO_Box(OK_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 2
                                            CType(Me.IO_Box(OK_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 3
                                            CType(Me.IO_Box(OK_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If

                    If Current_Job_NG_Finish_Output_Bits > 0 Then
                        ' NG uses the same mapping as OK: type 0 writes state 0, type 1 writes
                        ' state 1, and other types write nothing. The lookup and cast by box type
                        ' work the same way as above.
                        Select Case Current_Job_NG_Finish_Output_Type
                            Case 0
                                Dim NG_Box_Index As Integer = -1
                                Try
                                    For i As Integer = 0 To Me.IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            NG_Box_Index = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If NG_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(NG_Box_Index)
                                        Case 0, 10
                                            CType(Me.IO_Box(NG_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 1
                                            CType(Me.IO_Box(NG_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 2
                                            CType(Me.IO_Box(NG_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 3
                                            CType(Me.IO_Box(NG_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 0)
                                    End Select
                                End If
                            Case 1
                                Dim NG_Box_Index As Integer = -1
                                Try
                                    For i As Integer = 0 To Me.IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            NG_Box_Index = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If NG_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(NG_Box_Index)
                                        Case 0, 10
                                            CType(Me.IO_Box(NG_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 1
                                            CType(Me.IO_Box(NG_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 2
                                            CType(Me.IO_Box(NG_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 3
                                            CType(Me.IO_Box(NG_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If

                    If Current_Job_Run_Output_Bits > 0 Then
                        ' The run output maps the types the other way round from OK and NG. Type 0
                        ' writes state 1 and type 1 writes state 0. Type 2 pulses the output for
                        ' Current_Job_Run_Output_Delay through IO_Box_Set_Single_Output_Pulse. On
                        ' an IO_Box_Com box, type 2 instead writes a steady state 1 with
                        ' IO_Box_Set_Single_Output.
                        Select Case Current_Job_Run_Output_Type
                            Case 0
                                Dim Run_Box_Index As Integer = -1
                                Try
                                    For i As Integer = 0 To Me.IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            Run_Box_Index = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_Box_Index)
                                        Case 0, 10
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 1
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 2
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 3
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                    End Select
                                End If
                            Case 1
                                Dim Run_Box_Index As Integer = -1
                                Try
                                    For i As Integer = 0 To Me.IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            Run_Box_Index = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_Box_Index)
                                        Case 0, 10
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 1
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 2
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 3
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 0)
                                    End Select
                                End If
                            Case 2
                                Dim Run_Box_Index As Integer = -1
                                Try
                                    For i As Integer = 0 To Me.IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            Run_Box_Index = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_Box_Index)
                                        Case 0, 10
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box).IO_Box_Set_Single_Output_Pulse(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 1
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box_8).IO_Box_Set_Single_Output_Pulse(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 2
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box_16).IO_Box_Set_Single_Output_Pulse(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 3
                                            CType(Me.IO_Box(Run_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If
                End If

                ' Image.FromFile keeps the file locked until the image is disposed. The picture is
                ' therefore copied to bytes, disposed, and then rebuilt from the bytes for
                ' display, which releases the file. When the path does not exist, the default
                ' picture in Job_OK_Byte is shown instead.
                Dim OK_Picture_Path As String = Current_Job_OK_Picture
                If File.Exists(OK_Picture_Path) Then
                    Dim OK_Image As Image = Image.FromFile(OK_Picture_Path)
                    Dim OK_Image_Byte As Byte() = ImageToBytes(OK_Image)
                    OK_Image.Dispose()
                    Job_OK_NavigationPage.BackgroundImage = BytesToImage(OK_Image_Byte)
                Else
                    Job_OK_NavigationPage.BackgroundImage = BytesToImage(Job_OK_Byte)
                End If

                ' The NG picture is handled the same way as the OK picture. The file is released
                ' after it is copied to bytes, and a missing path falls back to Job_NG_Byte.
                Dim NG_Picture_Path As String = Current_Job_NG_Picture
                If File.Exists(NG_Picture_Path) Then
                    Dim NG_Image As Image = Image.FromFile(NG_Picture_Path)
                    Dim NG_Image_Byte As Byte() = ImageToBytes(NG_Image)
                    NG_Image.Dispose()
                    Job_NOK_NavigationPage.BackgroundImage = BytesToImage(NG_Image_Byte)
                Else
                    Job_NOK_NavigationPage.BackgroundImage = BytesToImage(Job_NG_Byte)
                End If

                ' This builds Current_Job_DataTable from the step rows of this job. It must run
                ' before the table is set as the grid's DataSource in either job-type branch
                ' below.
                Create_Current_Job_DataTable(Step_DataTable, Current_Job_ID)

                ' Any error while writing the log entry is swallowed, so a logging failure cannot
                ' stop the job from starting.
                Try
                    logger.Info(Trim(Current_User_Name) & Decode_Text(895150) & Current_Job_ID.ToString() & Decode_Text(895104))
                Catch ex As Exception
                End Try

                ' The job type chooses how the job starts. Types 0, 2 and 3 read step 1 at once,
                ' take a barcode and start that step's worker. Type 1 only prepares the grid and
                ' barcode and leaves the step start to Current_Job_Step_Start_Type. Any other type
                ' stops here with all fields loaded and the job list flyout still open.
                Select Case Current_Job_Type
                    Case 0, 2, 3
                        ' The caption first shows step 0. It is rebuilt with the real step ID once
                        ' step 1 has been read.
                        Current_Step_ID = 0
                        Job_Display_GridView.ViewCaption = Decode_Text(355850) & Current_Job_ID.ToString() & Decode_Text(160238) & Current_Job_Name & Decode_Text(586702) & Current_Step_ID.ToString() & Decode_Text(376562) & Current_Job_Step_Count.ToString()

                        ' Step_Properties holds one Pset number per step, in step order.
                        ' Step_Device_Name is rebuilt at the same length, so an index means the
                        ' same step in both arrays. A Pset number of 0 or less gives the
                        ' Decode_Text(18974) text, meaning no device. Each named device sets the
                        ' matching Tool_In_Used flags. This method only ever sets those flags to
                        ' True. A non-numeric entry throws at CInt.
                        Dim Step_Properties As String() = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                        If Step_Properties(0) <> Decode_Text(18974) Then
                            Step_Device_Name = New String(Step_Properties.Length - 1) {}
                            For i As Integer = 0 To Step_Properties.Length - 1
                                If CInt(Step_Properties(i)) > 0 Then
                                    Step_Device_Name(i) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties(i)))
                                Else
                                    Step_Device_Name(i) = Decode_Text(18974)
                                End If
                                If Step_Device_Name(i) <> Decode_Text(18974) Then
                                    Try
                                        For j As Integer = 0 To Tool_Name.Length - 1
                                            If Tool_Name(j) = Step_Device_Name(i) Then
                                                Tool_In_Used(j) = True
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        End If

                        ' The grid is bound only after Create_Current_Job_DataTable has filled the
                        ' table for this job.
                        Job_Display_GridControl.DataSource = Current_Job_DataTable

                        ' This reads step number 1 of the job. Item 1 is the step ID, 2 the name,
                        ' 3 the description, 4 the screen message and 5 the Pset number. Item 6 is
                        ' the work time, 7 the finish delay, 8 the export signal and 10 the audio.
                        ' When the step is not found, nothing further happens: no barcode is
                        ' taken, no worker starts and the flyout stays open.
                        Dim Step_Data As String() = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, 1)
                        If Step_Data(0) <> Decode_Text(18974) Then
                            Current_Step_ID = CInt(Step_Data(1))
                            Job_Display_GridView.ViewCaption = Decode_Text(355850) & Current_Job_ID.ToString() & Decode_Text(160238) & Current_Job_Name & Decode_Text(586702) & Current_Step_ID.ToString() & Decode_Text(376562) & Current_Job_Step_Count.ToString()
                            Current_Step_Name = Step_Data(2)
                            Current_Step_Description = Step_Data(3)
                            Current_Step_Screen_Message = Step_Data(4)
                            Current_Step_Properties = CInt(Step_Data(5))

                            ' The work time has the form time or time,overTimeAction, and a single
                            ' item gives action 0. Calculate_Work_Time_Millisecond turns the time
                            ' text into Work_Time_Target. With three or more items neither branch
                            ' runs, and the values from the previous step stay in place.
                            Dim Work_Time_Array As String() = Step_Data(6).Split(","c)
                            Select Case Work_Time_Array.Length
                                Case 1
                                    Current_Step_Work_Time = Work_Time_Array(0)
                                    Current_Step_Over_Time_Action = 0
                                    Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                                Case 2
                                    Current_Step_Work_Time = Work_Time_Array(0)
                                    Current_Step_Over_Time_Action = CInt(Work_Time_Array(1))
                                    Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                            End Select

                            Current_Step_Finish_Delay = Step_Data(7)
                            Current_Step_Data_Export_Signal = CInt(Step_Data(8))
                            ' TimeSpan.Parse reads text such as "00:00:02.5", which gives a 2500
                            ' ms timer interval. A zero or negative delay uses 1000 ms instead.
                            ' Text that cannot be parsed throws out of the handler, after the step
                            ' fields above have been assigned.
                            Dim Finish_Delay_Time As TimeSpan = TimeSpan.Parse(Current_Step_Finish_Delay)
                            If Finish_Delay_Time.TotalMilliseconds > 0 Then
                                Step_Delay_Timer.Interval = Finish_Delay_Time.TotalMilliseconds
                            Else
                                Step_Delay_Timer.Interval = 1000
                            End If

                            ' The audio setting must be exactly three items: device, mode and
                            ' volume. A non-numeric volume falls back to 15. Any other item count
                            ' sets the device to the Decode_Text(18974) text, the mode to empty
                            ' and the volume to 15.
                            Dim Audio_Array As String() = Step_Data(10).Split(","c)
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
                                Current_Step_Audio_Device = Decode_Text(18974)
                                Current_Step_Audio_Mode = ""
                                Current_Step_Audio_Volume = 15
                            End If

                            ' Only a step with a Pset number above 0 goes on to the barcode, the
                            ' records and the worker start. Otherwise loading ends with the flyout
                            ' still open.
                            If Current_Step_Properties > 0 Then
                                Create_Pset01_Overview_DataTable()
                                Current_Barcode = ""
                                Current_Store_Barcode = ""
                                ' In start select mode 4, the operator enters the barcode in the
                                ' modal Manual_Barcode dialog. While the dialog is open,
                                ' Barcode_Receive_Status is held at 103. It goes back to its
                                ' earlier value whether the dialog finishes or is cancelled. A
                                ' cancel leaves Current_Barcode empty, so a generated code is
                                ' used.
                                If Station_Start_Select_Mode = 4 Then
                                    Dim Barcode_Status As Integer = Barcode_Receive_Status
                                    Barcode_Receive_Status = 103
                                    Me.Manual_Barcode = New Manual_Barcode(Current_Barcode, 1)
                                    Me.Manual_Barcode.ShowDialog()
                                    If Me.Manual_Barcode.Finish_Signal Then
                                        Current_Barcode = Me.Manual_Barcode.New_Barcode
                                        Barcode_Receive_Status = Barcode_Status
                                    Else
                                        Barcode_Receive_Status = Barcode_Status
                                    End If
                                    Me.Manual_Barcode.Dispose()
                                End If
                                ' A blank or whitespace-only barcode is replaced by a generated
                                ' code. The code is the current time formatted with
                                ' Decode_Text(352740), followed by Current_Barcode_Count + 1
                                ' formatted with Decode_Text(13704). The counter itself is not
                                ' incremented here.
                                If Current_Barcode Is Nothing Or Current_Barcode = "" Then
                                    Current_Barcode = Format(Now, Decode_Text(352740)) & (Current_Barcode_Count + 1).ToString(Decode_Text(13704))
                                ElseIf Trim(Current_Barcode) = "" Then
                                    Current_Barcode = Format(Now, Decode_Text(352740)) & (Current_Barcode_Count + 1).ToString(Decode_Text(13704))
                                End If
                                ' The same code becomes the store barcode, the job code and the
                                ' step code. Current_Job_Code then keys the process-detail records
                                ' and the data file names below.
                                Current_Store_Barcode = Current_Barcode
                                Current_Job_Code = Current_Store_Barcode
                                Current_Step_Code = Current_Job_Code

                                ' Order mode 0 starts the job at once. Mode 1 first looks for data
                                ' files named after the job code. An existing temp file only shows
                                ' a message, and an existing finish file is imported. Only when
                                ' neither file exists does the job start. Other modes start
                                ' nothing, but the flyout is still hidden.
                                Select Case Station_Order_Mode
                                    Case 0
                                        ' The temp process-detail records for the job's steps are
                                        ' created before the controls change. Select is then
                                        ' disabled and the abort, finish, step, bolt, reset and
                                        ' print controls are enabled, so no other job can be
                                        ' chosen while this one runs.
                                        Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                        Barcode_TextEdit.Text = Current_Job_Code
                                        Current_Job_Status = True
                                        Current_Job_Selected = True
                                        Select_Job_Button_TileItem.Enabled = False
                                        Abort_Job_Button_TileItem.Enabled = True
                                        Finish_Job_Button_TileItem.Enabled = True
                                        Job_Step_Button_TileItem.Enabled = True
                                        Previous_Bolt_SimpleButton.Enabled = True
                                        Next_Bolt_SimpleButton.Enabled = True
                                        Reset_Job_Button_TileItem.Enabled = True
                                        Print_Button_TileItem.Enabled = True
                                        ' Barcode_Receive_Status becomes 999 once the job has
                                        ' started. Abort type 1 overrides it with 888, and types 2
                                        ' to 5 start Job_Extra_Abort_BackgroundWorker. If that
                                        ' worker is already busy, RunWorkerAsync throws
                                        ' InvalidOperationException, and the exception is
                                        ' swallowed.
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

                                        ' The Pset type of step 1 decides which tab pages are
                                        ' visible and which background worker runs the step. Type
                                        ' 0 uses Tool_Connect, 1 Action_Confirm, 2 Data_Input, 3
                                        ' Data_Output, 4 IO_Work, 5 Pick_Light and 6
                                        ' Vision_Camera. Any other type starts nothing. A worker
                                        ' that is already busy is skipped without notice, because
                                        ' each start is wrapped in Try.
                                        Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                                        Job_Start_Work_Time = Format(Now, Decode_Text(19536))

                                        Select Case Current_Pset_Type
                                            Case 0
                                                ' Type 0 shows the application ID and IO status
                                                ' tabs. The CPK tab is shown only when
                                                ' CPK_Display_Signal is 1. The bolt operation tab
                                                ' follows User_Module_Display_Array(6): "0" hides
                                                ' it, "1" shows it, and any other value leaves it as
                                                ' it was. The ASD tab is not touched in this branch.
                                                Application_ID_XtraTabPage.PageVisible = True
                                                If CPK_Display_Signal = 1 Then
                                                    CPK_XtraTabPage.PageVisible = True
                                                Else
                                                    CPK_XtraTabPage.PageVisible = False
                                                End If
                                                IO_Status_XtraTabPage.PageVisible = True
                                                Select Case User_Module_Display_Array(6)
                                                    Case "0"
                                                        Bolt_Operation_XtraTabPage.PageVisible = False
                                                    Case "1"
                                                        Bolt_Operation_XtraTabPage.PageVisible = True
                                                End Select
                                                Clear_Device_Status()
                                                ' Subtracting 1 turns the step ID into a
                                                ' Step_Device_Name index, so step 1 reads index 0.
                                                ' The device name may be a comma list. Each device
                                                ' gets two status rows, built from the resource
                                                ' strings looked up through Decode_Text(22430) and
                                                ' Decode_Text(22582), and both start with the
                                                ' Device_Status_NG_Byte image.
                                                If Step_Device_Name(Current_Step_ID - 1) <> Decode_Text(18974) Then
                                                    Dim Device_Name_Array As String() = Step_Device_Name(Current_Step_ID - 1).Split(","c)
                                                    For i As Integer = 0 To Device_Name_Array.Length - 1
                                                        Add_Device_Status_Transfer(Device_Name_Array(i) & rm.GetString(Decode_Text(22430), CultureInfo), Device_Status_NG_Byte)
                                                        Add_Device_Status_Transfer(Device_Name_Array(i) & rm.GetString(Decode_Text(22582), CultureInfo), Device_Status_NG_Byte)
                                                    Next
                                                End If
                                                Try
                                                    Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                            ' Pset types 1 to 6 hide all five tab pages and clear
                                            ' the device status before their worker starts.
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
                                                ' Unlike type 0, type 2 adds one status row for the
                                                ' whole device name without splitting it on commas.
                                                ' It uses only the first of the two resource
                                                ' strings.
                                                If Step_Device_Name(Current_Step_ID - 1) <> Decode_Text(18974) Then
                                                    Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString(Decode_Text(22430), CultureInfo), Device_Status_NG_Byte)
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
                                        ' Both paths are Data_Path followed by a fixed prefix, the
                                        ' job code and a fixed suffix. The temp file is checked
                                        ' first, so when both files exist only the message is
                                        ' shown.
                                        Dim Temp_File_Path As String = Data_Path & Decode_Text(377514) & Current_Job_Code & Decode_Text(376300)
                                        Dim Finish_File_Path As String = Data_Path & Decode_Text(377492) & Current_Job_Code & Decode_Text(376300)
                                        If File.Exists(Temp_File_Path) Then
                                            ' This branch only informs the operator. No records
                                            ' are created, no controls change and no worker
                                            ' starts, yet the flyout is still hidden further down.
                                            Dim Message_Args As New XtraMessageBoxArgs()
                                            Message_Args.Caption = rm.GetString(Decode_Text(23108), CultureInfo)
                                            Message_Args.Text = rm.GetString(Decode_Text(23186), CultureInfo)
                                            Message_Args.Buttons = New DialogResult() {DialogResult.OK}
                                            Message_Args.Icon = Icon.FromHandle(My.Resources.Information.GetHicon())
                                            XtraMessageBox.Show(Message_Args)
                                        ElseIf File.Exists(Finish_File_Path) Then
                                            ' The finish-file rows are stored into the temp
                                            ' process-detail data, and Read_Temp_Job_Process_Data
                                            ' then reloads it. An empty table changes nothing. The
                                            ' job is not started on this path either.
                                            Dim Finish_DataTable As DataTable = Read_All_Order_Job_Process_Data_Finish(Decode_Text(884948) & Current_Job_Code & Decode_Text(376300))
                                            If Finish_DataTable.Rows.Count > 0 Then
                                                Store_Job_Process_Detail_Temp_Data_To_Database(Finish_DataTable)
                                                Read_Temp_Job_Process_Data()
                                            End If
                                        Else
                                            ' This is the same start sequence as order mode 0,
                                            ' except that Job_Start_Work_Time is not recorded
                                            ' here.
                                            Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                            Barcode_TextEdit.Text = Current_Job_Code
                                            Current_Job_Status = True
                                            Current_Job_Selected = True
                                            Select_Job_Button_TileItem.Enabled = False
                                            Abort_Job_Button_TileItem.Enabled = True
                                            Finish_Job_Button_TileItem.Enabled = True
                                            Job_Step_Button_TileItem.Enabled = True
                                            Previous_Bolt_SimpleButton.Enabled = True
                                            Next_Bolt_SimpleButton.Enabled = True
                                            Reset_Job_Button_TileItem.Enabled = True
                                            Print_Button_TileItem.Enabled = True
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
                                                        Case "0"
                                                            Bolt_Operation_XtraTabPage.PageVisible = False
                                                        Case "1"
                                                            Bolt_Operation_XtraTabPage.PageVisible = True
                                                    End Select
                                                    Clear_Device_Status()
                                                    If Step_Device_Name(Current_Step_ID - 1) <> Decode_Text(18974) Then
                                                        Dim Device_Name_Array As String() = Step_Device_Name(Current_Step_ID - 1).Split(","c)
                                                        For i As Integer = 0 To Device_Name_Array.Length - 1
                                                            Add_Device_Status_Transfer(Device_Name_Array(i) & rm.GetString(Decode_Text(22430), CultureInfo), Device_Status_NG_Byte)
                                                            Add_Device_Status_Transfer(Device_Name_Array(i) & rm.GetString(Decode_Text(22582), CultureInfo), Device_Status_NG_Byte)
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
                                                    If Step_Device_Name(Current_Step_ID - 1) <> Decode_Text(18974) Then
                                                        Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString(Decode_Text(22430), CultureInfo), Device_Status_NG_Byte)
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

                                ' This runs for every order mode once step 1 has a Pset number
                                ' above 0. That includes the mode 1 paths that only showed a
                                ' message or imported a finish file.
                                Job_List_FlyoutPanel.HidePopup()
                            End If
                        End If

                    ' Type 1 binds the grid and rebuilds Step_Device_Name and Tool_In_Used in the
                    ' same way as above. It reads no step data, so Current_Step_ID stays 0. The
                    ' flyout is hidden before the barcode dialog opens.
                    Case 1
                        Current_Step_ID = 0
                        Job_Display_GridView.ViewCaption = Decode_Text(355850) & Current_Job_ID.ToString() & Decode_Text(160238) & Current_Job_Name & Decode_Text(586702) & Current_Step_ID.ToString() & Decode_Text(376562) & Current_Job_Step_Count.ToString()
                        Job_Display_GridControl.DataSource = Current_Job_DataTable

                        Dim Step_Properties As String() = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                        If Step_Properties(0) <> Decode_Text(18974) Then
                            Step_Device_Name = New String(Step_Properties.Length - 1) {}
                            For i As Integer = 0 To Step_Properties.Length - 1
                                If CInt(Step_Properties(i)) > 0 Then
                                    Step_Device_Name(i) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties(i)))
                                Else
                                    Step_Device_Name(i) = Decode_Text(18974)
                                End If
                                If Step_Device_Name(i) <> Decode_Text(18974) Then
                                    Try
                                        For j As Integer = 0 To Tool_Name.Length - 1
                                            If Tool_Name(j) = Step_Device_Name(i) Then
                                                Tool_In_Used(j) = True
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        End If

                        ' Here the flyout closes before any barcode prompt, so the job list is
                        ' gone even if the operator cancels the dialog.
                        Job_List_FlyoutPanel.HidePopup()
                        Current_Barcode = ""
                        Current_Store_Barcode = ""
                        If Station_Start_Select_Mode = 4 Then
                            Dim Barcode_Status As Integer = Barcode_Receive_Status
                            Barcode_Receive_Status = 103
                            Me.Manual_Barcode = New Manual_Barcode(Current_Barcode, 1)
                            Me.Manual_Barcode.ShowDialog()
                            If Me.Manual_Barcode.Finish_Signal Then
                                Current_Barcode = Me.Manual_Barcode.New_Barcode
                                Barcode_Receive_Status = Barcode_Status
                            Else
                                Barcode_Receive_Status = Barcode_Status
                            End If
                            Me.Manual_Barcode.Dispose()
                        End If
                        ' The barcode rule is the same as in the other branch. A blank or
                        ' whitespace-only result becomes the time-stamp code followed by
                        ' Current_Barcode_Count + 1.
                        If Current_Barcode Is Nothing Or Current_Barcode = "" Then
                            Current_Barcode = Format(Now, Decode_Text(352740)) & (Current_Barcode_Count + 1).ToString(Decode_Text(13704))
                        ElseIf Current_Barcode.Trim() = "" Then
                            Current_Barcode = Format(Now, Decode_Text(352740)) & (Current_Barcode_Count + 1).ToString(Decode_Text(13704))
                        End If
                        Current_Store_Barcode = Current_Barcode
                        Current_Job_Code = Current_Store_Barcode
                        Current_Step_Code = Current_Job_Code

                        ' The step start type decides what happens next. Type 0 marks the job
                        ' selected at once. Type 1 enables Job_Step_Select_Timer to handle the
                        ' step start. Type 2 and any other value do nothing further. This path
                        ' does not set Current_Job_Status or change any buttons.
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
