' Closes out the current job on a background thread, taking the order name from the worker
' argument. The temporary process rows are read, stamped with the order name, and checked for
' steps still at state 0. The abort flag, read once, then chooses between the abort path and the
' normal path. Each path first stores the rows and the barcode record and plays a sound. A second
' block then updates the barcode count, the order file and the temporary table, and sets the
' finish and run outputs on the job's signal device. A normal job with unfinished steps keeps its
' temporary rows, barcode and selection for a later call.
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both workers share this handler, so the finish work is the same whichever one runs it.
    ''' e.Argument must not be Nothing, since its ToString is read on both paths. An exception
    ''' thrown here ends the worker and, as with any BackgroundWorker, reaches its
    ''' RunWorkerCompleted handler through e.Error.
    ''' </summary>
    Private Sub Job_Finish_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Job_Finish_BackgroundWorker.DoWork, Job_Step_Finish_BackgroundWorker.DoWork

        Dim Temp_DataTable As DataTable

        ' Work_Time_Display_Timer is stopped before any state changes, and nothing in this method turns it back
        ' on.
        Work_Time_Display_Timer.Enabled = False

        'Do the synchronization in background process
        Temp_DataTable = Read_All_Temp_Job_Process_Data_Finish()

        ' Column 4 of every temporary row is overwritten with the order name before anything is
        ' stored, so rows written on either path carry the order passed to the worker. An empty
        ' table skips the loop.
        For Row_Index As Integer = 0 To Temp_DataTable.Rows.Count - 1
            Temp_DataTable.Rows(Row_Index)(4) = e.Argument.ToString
        Next

        ' Current_Order_Name is the suffix of the order file that is copied in station order mode
        ' 1 further down.
        Current_Order_Name = e.Argument.ToString & ""

        ' This is used only on the path without abort. There, any row it returns keeps the job
        ' open: a step whose state on its row (Read_Step_Status) is still 0, neither PASS nor FAIL.
        Dim Unfinish_DataRow() As DataRow = Temp_DataTable.Select("").Where(Function(Row) Read_Step_Status(CInt(Row("JOB_ID")), CInt(Row("PROCESS_NO"))) = 0).ToArray()

        ' Abort_Signal is read once, so both halves take the same path even when another thread
        ' sets or clears it while this runs.
        Dim Job_Aborted As Boolean = Abort_Signal

        ' On abort the rows are stored whatever their step states, so a partly done job is still
        ' recorded. The normal path stores only when no step is left at 0.
        If Job_Aborted = True Then

            ' An empty temporary table stores nothing, but the job state below is still reset.
            If Temp_DataTable.Rows.Count > 0 Then

                Store_Job_Process_Detail_Data_To_Database(Temp_DataTable)

            End If

            ' Clearing the barcodes, job status, selection and receive state returns the station
            ' to waiting for a new job. On the normal path the same reset happens only when every
            ' step is done.
            Current_Barcode = ""
            Current_Store_Barcode = ""
            Current_Job_Status = False
            Current_Job_Selected = False
            Barcode_Receive_Status = 0

            ' The ten extra-code slots, indices 0 to 9, are cleared, so Current_Job_Extra_Code
            ' must hold at least ten entries or this throws.
            For Code_Index As Integer = 0 To 9
                Current_Job_Extra_Code(Code_Index) = ""
            Next

            ' Element 0 holds the current time and element 1 the order name. The array goes with
            ' Station_Order_Mode to Store_Barcode_Data_To_Database.
            Dim Barcode_Data_Array(1) As String
            Barcode_Data_Array(0) = Format(DateTime.Now, "")
            Barcode_Data_Array(1) = e.Argument.ToString

            ' This is stored before the second block, so in station order mode 1
            ' Read_Barcode_Count_From_DB runs only after this record has been written.
            Store_Barcode_Data_To_Database(Barcode_Data_Array, Station_Order_Mode)

            'Read Current Job Step Audio
            If Current_Step_Audio_Device <> "" Then

                ' An index of -1 means no audio row matched the device. The loop keeps the first
                ' matching row, so a duplicate name later in the table is never used.
                Dim Audio_Index As Integer = -1

                For Index As Integer = 0 To Audio_DataTable.Rows.Count - 1
                    If Audio_DataTable.Rows(Index)("").ToString = Current_Step_Audio_Device Then
                        Audio_Index = Index
                        Exit For
                    End If
                Next

                ' Audio_Play gets code 5 on this abort path and code 4 on the normal path below.
                ' No sound plays when the device has no row in Audio_DataTable or no audio mode is
                ' set.
                If Audio_Index > -1 Then
                    If Current_Step_Audio_Mode <> "" Then
                        If Current_Step_Audio_Mode.Contains("") Then
                            Audio_Play(Audio_Index, 5)
                        End If
                    End If
                End If

            End If

        Else

            ' Example: three temporary rows, two finished and one at status 0, give one unfinished
            ' row. Job_All_Finish is then False, nothing is stored, and the barcode and selection
            ' stay as they were for the next call.
            If Unfinish_DataRow.Length > 0 Then

                ' With Job_All_Finish False, the second block below does nothing on this path, so
                ' the temporary rows are neither stored nor deleted.
                Job_All_Finish = False

            Else

                ' This branch is also reached with an empty temporary table, since then no row can
                ' be unfinished. The job state is then reset without any storing, marking or Excel
                ' output.
                Job_All_Finish = True

                If Temp_DataTable.Rows.Count > 0 Then

                    ' Column 16 is set to "Y" on each row before the rows are stored, matching the
                    ' "Y" passed to Update_Job_All_Finish_Database.
                    For Row_Index As Integer = 0 To Temp_DataTable.Rows.Count - 1
                        Temp_DataTable.Rows(Row_Index)(16) = "Y"
                    Next

                    'Update All Job Finish to True
                    Update_Job_All_Finish_Database("Y")

                    ' The rows are stored after the column 16 mark and before Save_Excel, so the
                    ' database and the report receive the same marked rows.
                    Store_Job_Process_Detail_Data_To_Database(Temp_DataTable)

                    ' A job with its Excel output set adds its rows to the report named at its start
                    ' (Current_Job_Excel_FileName), from the template of its output setting.
                    If Current_Job_Excel_Output_Signal > 0 Then
                        Save_Excel(Temp_DataTable, CShort(Current_Job_Excel_Output_Signal))
                    End If

                End If

                ' The reset runs only after storage. If storing or Save_Excel throws, the job
                ' state is not cleared and the job stays selected.
                Current_Barcode = ""
                Current_Store_Barcode = ""
                Current_Job_Status = False
                Current_Job_Selected = False
                Barcode_Receive_Status = 0

                For Code_Index As Integer = 0 To 9
                    Current_Job_Extra_Code(Code_Index) = ""
                Next

                ' This is the same two-element record as on the abort path: the current time and
                ' the order name.
                Dim Barcode_Data_Array(1) As String
                Barcode_Data_Array(0) = Format(Now, "")
                Barcode_Data_Array(1) = e.Argument.ToString

                Store_Barcode_Data_To_Database(Barcode_Data_Array, Station_Order_Mode)

            End If

            'Read Current Job Step Audio
            If Current_Step_Audio_Device <> "" Then

                ' The device is found the same way as on the abort path. This sound plays after
                ' every normal-path call, including one that leaves steps unfinished.
                Dim Audio_Index As Integer = -1

                For Index As Integer = 0 To Audio_DataTable.Rows.Count - 1
                    If Audio_DataTable.Rows(Index)("").ToString = Current_Step_Audio_Device Then
                        Audio_Index = Index
                        Exit For
                    End If
                Next

                If Audio_Index > -1 Then
                    If Current_Step_Audio_Mode <> "" Then
                        If Current_Step_Audio_Mode.Contains("") Then
                            ' Code 4 marks a normal-path call; the abort path above uses 5.
                            Audio_Play(Audio_Index, 4)
                        End If
                    End If
                End If

            End If

        End If

        ' The abort read above decides this half too, so temp rows that the first half left
        ' unstored are not deleted here.
        If Job_Aborted = True Then

            ' Forced to False, so an aborted job never reads as finished, whatever an earlier call
            ' left in Job_All_Finish.
            Job_All_Finish = False

            ' Mode 0 counts locally, for example 7 becomes 8. Mode 1 replaces the count with the
            ' database value, read after the barcode record above was stored. Any other mode
            ' leaves the count unchanged.
            Select Case Station_Order_Mode
                Case 0
                    Current_Barcode_Count += 1
                Case 1
                    Current_Barcode_Count = Read_Barcode_Count_From_DB()
            End Select

            ' Only mode 1 keeps an order file; mode 0 and any other mode skip file work.
            Select Case Station_Order_Mode
                Case 0

                Case 1
                    ' The copy runs only when the source file exists, so a missing file is skipped
                    ' without an error.
                    If File.Exists(Data_Path & "") Then
                        ' A copy left by an earlier abort of the same order is overwritten.
                        File.Copy(Data_Path & "", Data_Path & "" & Current_Order_Name, True)
                    End If
            End Select

            ' The temporary table is cleared after the rows, when there were any, were written to
            ' the detail table above.
            Delete_Job_Process_Detail_Temp_Database()

            ' An empty Current_Job_Signal_Device skips every hardware output for the aborted job.
            If Current_Job_Signal_Device <> "" Then

                ' A bit value of 0 or less means no NG finish output is set. On abort the NG
                ' finish output is written, while a normal finish writes the OK one.
                If Current_Job_NG_Finish_Output_Bits > 0 Then

                    ' Output type 0 sets the bit to 1, type 1 sets it to 0, and type 2 pulses it
                    ' for Current_Job_NG_Finish_Output_Delay through IO_Box_Set_Output_Delay. Any
                    ' other type sends nothing.
                    Select Case Current_Job_NG_Finish_Output_Type
                        Case 0
                            ' Each branch looks up the device by name in IO_Box_Name and keeps the
                            ' first match. An index of -1 means no box has that name.
                            Dim IO_Box_Index As Integer = -1

                            ' Any exception during the search, such as IO_Box being Nothing or
                            ' IO_Box_Name being shorter than IO_Box, is caught and leaves the
                            ' index at -1. The output is then skipped instead of ending the
                            ' worker.
                            Try
                                For Index As Integer = 0 To IO_Box.Length - 1
                                    If IO_Box_Name(Index) = Current_Job_Signal_Device Then
                                        IO_Box_Index = Index
                                        Exit For
                                    End If
                                Next
                            Catch ex As Exception
                            End Try

                            ' Only a found box gets the output, and IO_Box_Output_Final_Signal is
                            ' cleared just before the write in every branch.
                            If IO_Box_Index > -1 Then
                                IO_Box_Output_Final_Signal = False

                                ' IO_Box_Type picks the class the box is cast to: 0 and 10 share
                                ' IO_Box, 1 is IO_Box_8, 2 is IO_Box_16 and 3 is IO_Box_Com. Any
                                ' other type writes nothing. The entry must be of the class its
                                ' type selects, since CType throws InvalidCastException otherwise,
                                ' and that is not caught here.
                                Select Case IO_Box_Type(IO_Box_Index)
                                    Case 0, 10
                                        CType(IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                    Case 1
                                        CType(IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                    Case 2
                                        CType(IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                    Case 3
                                        ' IO_Box_Com takes the bit number as a Short, so CShort
                                        ' throws OverflowException for any value above 32767.
                                        CType(IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 1)
                                End Select
                            End If

                        Case 1
                            Dim IO_Box_Index As Integer = -1

                            Try
                                For Index As Integer = 0 To IO_Box.Length - 1
                                    If IO_Box_Name(Index) = Current_Job_Signal_Device Then
                                        IO_Box_Index = Index
                                        Exit For
                                    End If
                                Next
                            Catch ex As Exception
                            End Try

                            If IO_Box_Index > -1 Then
                                IO_Box_Output_Final_Signal = False

                                Select Case IO_Box_Type(IO_Box_Index)
                                    Case 0, 10
                                        CType(IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                    Case 1
                                        CType(IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                    Case 2
                                        CType(IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                    Case 3
                                        CType(IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 0)
                                End Select
                            End If

                        Case 2
                            Dim IO_Box_Index As Integer = -1

                            Try
                                For Index As Integer = 0 To IO_Box.Length - 1
                                    If IO_Box_Name(Index) = Current_Job_Signal_Device Then
                                        IO_Box_Index = Index
                                        Exit For
                                    End If
                                Next
                            Catch ex As Exception
                            End Try

                            If IO_Box_Index > -1 Then
                                IO_Box_Output_Final_Signal = False

                                Select Case IO_Box_Type(IO_Box_Index)
                                    Case 0, 10
                                        CType(IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Output_Delay(Current_Job_NG_Finish_Output_Bits, Current_Job_NG_Finish_Output_Delay)
                                    Case 1
                                        CType(IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Output_Delay(Current_Job_NG_Finish_Output_Bits, Current_Job_NG_Finish_Output_Delay)
                                    Case 2
                                        CType(IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Output_Delay(Current_Job_NG_Finish_Output_Bits, Current_Job_NG_Finish_Output_Delay)
                                    Case 3
                                        ' For IO_Box_Com the delay type sets the bit to 1 with no
                                        ' delay, the same as type 0; only the other classes are
                                        ' called through IO_Box_Set_Output_Delay.
                                        CType(IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 1)
                                End Select
                            End If
                    End Select

                End If

                ' The run output is written after the finish output. For the run output, type 0
                ' writes 0 and type 1 writes 1, the reverse of the finish outputs, and there is no
                ' delay type.
                If Current_Job_Run_Output_Bits > 0 Then

                    Select Case Current_Job_Run_Output_Type
                        Case 0
                            Dim IO_Box_Index As Integer = -1

                            Try
                                For Index As Integer = 0 To IO_Box.Length - 1
                                    If IO_Box_Name(Index) = Current_Job_Signal_Device Then
                                        IO_Box_Index = Index
                                        Exit For
                                    End If
                                Next
                            Catch ex As Exception
                            End Try

                            If IO_Box_Index > -1 Then
                                IO_Box_Output_Final_Signal = False

                                Select Case IO_Box_Type(IO_Box_Index)
                                    Case 0, 10
                                        CType(IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                    Case 1
                                        CType(IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                    Case 2
                                        CType(IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                    Case 3
                                        CType(IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 0)
                                End Select
                            End If

                        Case 1
                            Dim IO_Box_Index As Integer = -1

                            Try
                                For Index As Integer = 0 To IO_Box.Length - 1
                                    If IO_Box_Name(Index) = Current_Job_Signal_Device Then
                                        IO_Box_Index = Index
                                        Exit For
                                    End If
                                Next
                            Catch ex As Exception
                            End Try

                            If IO_Box_Index > -1 Then
                                IO_Box_Output_Final_Signal = False

                                Select Case IO_Box_Type(IO_Box_Index)
                                    Case 0, 10
                                        CType(IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                    Case 1
                                        CType(IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                    Case 2
                                        CType(IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                    Case 3
                                        CType(IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                End Select
                            End If
                    End Select

                End If

            End If

        Else

            ' Only a fully finished job reaches the count, file, cleanup and output steps. An
            ' unfinished one leaves the temporary table for the next call.
            If Job_All_Finish = True Then

                ' This is the same count update as on abort, for example mode 0 turns 12 into 13.
                Select Case Station_Order_Mode
                    Case 0
                        Current_Barcode_Count += 1
                    Case 1
                        Current_Barcode_Count = Read_Barcode_Count_From_DB()
                End Select

                Select Case Station_Order_Mode
                    Case 0

                    Case 1
                        ' The abort path overwrites the target through File.Copy. This path
                        ' instead deletes any earlier copy first and then uses FileCopy, so the
                        ' old copy is gone even when the source is missing.
                        If File.Exists(Data_Path & "" & Current_Order_Name) Then
                            File.Delete(Data_Path & "" & Current_Order_Name)
                        End If

                        If File.Exists(Data_Path & "") Then
                            FileCopy(Data_Path & "", Data_Path & "" & Current_Order_Name)
                        End If
                End Select

                ' The table is cleared only after the rows were stored and the order file copied.
                ' An exception in those steps leaves the rows in place.
                Delete_Job_Process_Detail_Temp_Database()

                ' With Count_Confirmed_Signal at 1, a confirmed count kept in an INI file goes up
                ' by one per finished job; for example 41 read becomes 42 written. Any other value
                ' leaves the count untouched.
                Select Case Count_Confirmed_Signal
                    Case 0

                    Case 1
                        Dim Confirmed_Count As Integer

                        ' CInt needs the stored text to be numeric. A non-numeric value throws
                        ' InvalidCastException and ends the worker before the outputs below are
                        ' set.
                        Confirmed_Count = CInt(INI.GetStrFromINI("", "", "", Application.StartupPath & ""))
                        Confirmed_Count += 1
                        INI.WriteStrINI("", "", Confirmed_Count.ToString, Application.StartupPath & "")
                End Select

                ' As on abort, an empty signal device skips the outputs.
                If Current_Job_Signal_Device <> "" Then

                    ' The OK finish output follows the same type rules as the NG output on abort:
                    ' 0 sets the bit, 1 clears it, and 2 pulses it for
                    ' Current_Job_OK_Finish_Output_Delay.
                    If Current_Job_OK_Finish_Output_Bits > 0 Then

                        Select Case Current_Job_OK_Finish_Output_Type
                            Case 0
                                Dim IO_Box_Index As Integer = -1

                                Try
                                    For Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(Index) = Current_Job_Signal_Device Then
                                            IO_Box_Index = Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try

                                If IO_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False

                                    Select Case IO_Box_Type(IO_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 1)
                                    End Select
                                End If

                            Case 1
                                Dim IO_Box_Index As Integer = -1

                                Try
                                    For Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(Index) = Current_Job_Signal_Device Then
                                            IO_Box_Index = Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try

                                If IO_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False

                                    Select Case IO_Box_Type(IO_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 3
                                            CType(IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 0)
                                    End Select
                                End If

                            Case 2
                                Dim IO_Box_Index As Integer = -1

                                Try
                                    For Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(Index) = Current_Job_Signal_Device Then
                                            IO_Box_Index = Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try

                                If IO_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False

                                    Select Case IO_Box_Type(IO_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Output_Delay(Current_Job_OK_Finish_Output_Bits, Current_Job_OK_Finish_Output_Delay)
                                        Case 1
                                            CType(IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Output_Delay(Current_Job_OK_Finish_Output_Bits, Current_Job_OK_Finish_Output_Delay)
                                        Case 2
                                            CType(IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Output_Delay(Current_Job_OK_Finish_Output_Bits, Current_Job_OK_Finish_Output_Delay)
                                        Case 3
                                            ' As on the abort path, IO_Box_Com receives a plain
                                            ' set to 1 for the delay type.
                                            CType(IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 1)
                                    End Select
                                End If
                        End Select

                    End If

                    ' The run output is written last, with the same rules as on abort: type 0
                    ' clears the bit and type 1 sets it.
                    If Current_Job_Run_Output_Bits > 0 Then

                        Select Case Current_Job_Run_Output_Type
                            Case 0
                                Dim IO_Box_Index As Integer = -1

                                Try
                                    For Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(Index) = Current_Job_Signal_Device Then
                                            IO_Box_Index = Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try

                                If IO_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False

                                    Select Case IO_Box_Type(IO_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 3
                                            CType(IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 0)
                                    End Select
                                End If

                            Case 1
                                Dim IO_Box_Index As Integer = -1

                                Try
                                    For Index As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(Index) = Current_Job_Signal_Device Then
                                            IO_Box_Index = Index
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try

                                If IO_Box_Index > -1 Then
                                    IO_Box_Output_Final_Signal = False

                                    Select Case IO_Box_Type(IO_Box_Index)
                                        Case 0, 10
                                            CType(IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                    End Select
                                End If
                        End Select

                    End If

                End If

            End If

        End If

        ' This runs on every call, whether the job was aborted, finished or left unfinished. An
        ' abort type from 2 to 5 therefore starts the extra-abort worker even after a normal call
        ' that left steps unfinished.
        Select Case Current_Job_Abort_Type
            Case 2 To 5
                Try
                    ' Argument 1 goes to that worker's DoWork. RunWorkerAsync throws
                    ' InvalidOperationException when the worker is already busy, and the empty
                    ' Catch drops it so this call still ends normally.
                    Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(1)
                Catch ex As Exception
                End Try
        End Select

    End Sub

End Class
