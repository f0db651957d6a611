' Drives up to sixteen outputs of one named I/O box for a type-05 step, then records the step. A
' "#"-joined string of 32 fields is passed to IO_Work_Out_Work_BackgroundWorker. DoWork unpacks it
' into per-channel select and delay arrays and hands them to Pset_Type05_Output_Work, which
' switches, pulses or clears each channel on the worker thread. When the work ends without error,
' the completed handler builds an eight-field record from the form's current step state, stores
' it, sets the job step status to 1 and starts Pset_Finish_BackgroundWorker.
Imports System.ComponentModel
Imports System.Threading

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm



    Private Sub IO_Work_Out_Work_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles IO_Work_Out_Work_BackgroundWorker.DoWork

        Dim IO_Box_Output_Data_String As String
        Dim Input_Data_Array() As String
        ' Index i holds the action for output i+1: 0 does nothing, 1 switches on, 2 pulses and 3
        ' switches off.
        Dim Output_Select(15) As Integer
        ' Milliseconds, read only for pulses.
        Dim Output_Delay(15) As Integer


        Try
            ' A missing argument, fewer than 32 fields or a non-numeric field throws before any
            ' channel is switched, and the catch passes the error on to the completed handler.
            IO_Box_Output_Data_String = e.Argument.ToString
            Input_Data_Array = Split(IO_Box_Output_Data_String, "#")

            ' Fields 0–7 select outputs 1–8, and fields 8–15 give their delays.
            For i = 0 To 7
                Output_Select(i) = Input_Data_Array(i)
                Output_Delay(i) = Input_Data_Array(i + 8)
            Next

            ' The second half repeats the layout shifted by eight. For i = 8 (output 9) the select
            ' is field 16 and the delay is field 24, so field 31 is the last one read and any
            ' extra fields are ignored.
            For i = 8 To 15
                Output_Select(i) = Input_Data_Array(i + 8)
                Output_Delay(i) = Input_Data_Array(i + 16)
            Next

            IO_Box_Output_Final_Signal = False ' to change device runtime image to display whole output

            Pset_Type05_Output_Work(Output_Select, Output_Delay)


        Catch ex As Exception
            Throw
        End Try


    End Sub



    Private Sub IO_Work_Out_Work_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles IO_Work_Out_Work_BackgroundWorker.RunWorkerCompleted
        Dim Input_Data_Array() As String
        Dim Updated_Step_Data As String
        Dim Output_State_Text As String
        Dim IO_Enable As Boolean


        ' This only builds a result and finishes the step when the finish worker is free, because
        ' RunWorkerAsync on a busy worker throws, and when the output work did not fail.
        If Pset_Finish_BackgroundWorker.IsBusy <> True AndAlso e.Error Is Nothing Then

            ReDim Input_Data_Array(7)

            ' A blank or missing result ID is fetched by job and step, so slot 0 is filled even
            ' when nothing has set it yet.
            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim = "" Then
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            End If

            Input_Data_Array(0) = Current_Pset_Result_ID
            Input_Data_Array(1) = Format(Now, "")
            Input_Data_Array(2) = User_Name
            Input_Data_Array(3) = Current_Job_Code
            Input_Data_Array(4) = CStr(Current_Pset_IO_Type)

            Updated_Step_Data = ""

            ' Step data is rebuilt from Current_Pset_IO_Bit_Select and Current_Pset_IO_Bit_Enable,
            ' not from the argument the worker received.
            For i = 0 To 15

                ' Zero or negative selections leave a channel out of the step data entirely.
                If Current_Pset_IO_Bit_Select(i) > 0 Then
                    IO_Enable = True
                Else
                    IO_Enable = False
                End If

                If IO_Enable = True Then

                    Output_State_Text = ""

                    ' Any positive value other than 1, 2 or 3 still adds the channel, but with an
                    ' empty state letter.
                    Select Case Current_Pset_IO_Bit_Select(i)
                        Case 1
                            Output_State_Text = "T"
                        Case 2
                            Output_State_Text = "F"
                        Case 3
                            Output_State_Text = "P"

                    End Select

                    ' Each entry holds the 1-based channel number, the state letter and the enable
                    ' value. For example, index 2 with selection 1 contributes "3" then "T".
                    Updated_Step_Data = Updated_Step_Data & (i + 1).ToString & "" & Output_State_Text & "" & Current_Pset_IO_Bit_Enable(i).ToString & ""

                End If

            Next

            ' Trims the final character only when at least one channel was added, so an empty
            ' result stays empty instead of making Remove(-1, 1) throw.
            If Updated_Step_Data.Length > 0 Then
                Updated_Step_Data = Updated_Step_Data.Remove(Updated_Step_Data.Length - 1, 1)
            End If

            Current_Step_Data = Updated_Step_Data

            Input_Data_Array(5) = Current_Step_Data
            Input_Data_Array(6) = ""
            Input_Data_Array(7) = CStr(Current_Pset_Redo_Count)

            Store_Pset05_Data_To_DataTable(Input_Data_Array)

            ' The status changes after the record is stored and before the finish worker starts.
            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)

            ' A failure to start the finish worker is swallowed, so the stored record and status
            ' change remain without a finish pass.
            Try
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Pset_Type05")
            Catch ex As Exception
            End Try

        End If


    End Sub


    Private Sub Pset_Type05_Output_Work(ByVal Output_Select() As Integer, ByVal Output_Delay() As Integer)
        Dim IO_Index As Integer
        Dim IO_Box_Number As Integer
        Dim IO_Device_Name_Found As Boolean

        ' With no device name set, nothing is switched and the method returns quietly.
        If Current_Pset_Device_Name <> "" Then

            IO_Index = -1

            Try

                ' The scan never stops early, so if two boxes share the name the last match wins.
                ' An exception during the scan is swallowed and keeps whatever index was found so
                ' far.
                IO_Box_Number = IO_Box.Length - 1

                For i = 0 To IO_Box_Number

                    IO_Device_Name_Found = IO_Box_Name(i) = Current_Pset_Device_Name
                    If IO_Device_Name_Found = True Then
                        IO_Index = i
                    End If
                Next

            Catch ex As Exception
            End Try

            ' An unknown name ends the work without an error, so the completed handler still
            ' records the step.
            If IO_Index < 0 Then
                Exit Sub
            End If

            If IO_Box_Connected_Status(IO_Index) = True Then

                For i = 0 To 15 ' support 16 input and output for all

                    Select Case Output_Select(i)
                        Case 0
                        Case 1 ' switch on
                            ' Box types 0, 10 and 1 only act on channels 1–8, so selections for
                            ' outputs 9–16 are ignored on them. Types 2 and 3 take all sixteen
                            ' channels.
                            Select Case IO_Box_Type(IO_Index)
                                Case 0, 10
                                    If i < 8 Then
                                        CType(IO_Box(IO_Index), IO_Box).IO_Box_Set_Single_Output(i + 1, 1)
                                    End If
                                Case 1
                                    If i < 8 Then
                                        CType(IO_Box(IO_Index), IO_Box_8).IO_Box_Set_Single_Output(i + 1, 1)
                                    End If
                                Case 2
                                    CType(IO_Box(IO_Index), IO_Box_16).IO_Box_Set_Single_Output(i + 1, 1)
                                Case 3
                                    CType(IO_Box(IO_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(i + 1), 1)
                            End Select
                        Case 2 ' pulse
                            Select Case IO_Box_Type(IO_Index)
                                Case 0, 10
                                    If i < 8 Then
                                        CType(IO_Box(IO_Index), IO_Box).IO_Box_Pulse_Single_Output(i + 1, Output_Delay(i))
                                    End If
                                Case 1
                                    If i < 8 Then
                                        CType(IO_Box(IO_Index), IO_Box_8).IO_Box_Pulse_Single_Output(i + 1, Output_Delay(i))
                                    End If
                                Case 2
                                    CType(IO_Box(IO_Index), IO_Box_16).IO_Box_Pulse_Single_Output(i + 1, Output_Delay(i))
                                Case 3
                                    ' The serial box has no delayed-output command, so the pulse is
                                    ' timed here: on, Output_Delay(i) ms, off.
                                    CType(IO_Box(IO_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(i + 1), 1)
                                    ' Blocks only the worker thread, so the next channel waits
                                    ' until this pulse has finished.
                                    Thread.Sleep(Output_Delay(i))
                                    CType(IO_Box(IO_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(i + 1), 0)
                            End Select
                        Case 3 ' switch off
                            Select Case IO_Box_Type(IO_Index)
                                Case 0, 10
                                    If i < 8 Then
                                        CType(IO_Box(IO_Index), IO_Box).IO_Box_Set_Single_Output(i + 1, 0)
                                    End If
                                Case 1
                                    If i < 8 Then
                                        CType(IO_Box(IO_Index), IO_Box_8).IO_Box_Set_Single_Output(i + 1, 0)
                                    End If
                                Case 2
                                    CType(IO_Box(IO_Index), IO_Box_16).IO_Box_Set_Single_Output(i + 1, 0)
                                Case 3
                                    CType(IO_Box(IO_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(i + 1), 0)
                            End Select
                    End Select

                    ' Every channel, including unselected ones, adds a 50 ms pause, so one pass
                    ' takes at least 800 ms plus any serial pulse time.
                    Thread.Sleep(50)

                Next

            End If

        End If
    End Sub


End Class
