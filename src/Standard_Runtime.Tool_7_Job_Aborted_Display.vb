' Aborts the job that is running on this runtime form. It raises the abort flag, copies the
' signed-in user into the current-user fields, and rewrites the stored status of every step from
' the current one to the last. It then branches on the active parameter-set type: type 0 may call
' the assembly abort, while types 1–6 each store an "Aborted"/"NG" result row, move the step
' pointer to the last step and hand off to the finish background worker with the argument "Abort".
' A log line is written at the end in every case.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_7_Job_Aborted_Display(sender As Object, e As EventArgs)
        Dim Sender_Array() As Object
        Sender_Array = sender
        ' The flag is set before any status change or worker start, so it is already true when the
        ' finish worker runs.
        Abort_Signal = True

        Current_User_Name = User_Name
        Current_User_Role = User_Role
        Current_User_Level = User_Level

        ' The range includes both ends: with current step 3 and a step count of 5, steps 3, 4 and
        ' 5 are rewritten. If the current step is already past the count, the loop does nothing.
        For i As Integer = Current_Step_ID To Current_Job_Step_Count
            ' When Last_Next_Data_Reserve is set, each step keeps a distinction: a nonzero stored
            ' status becomes 1 and a zero status becomes 2. Otherwise every remaining step becomes
            ' 2.
            If Last_Next_Data_Reserve Then
                If Read_Step_Status(Current_Job_ID, i) <> 0 Then
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, i, 1)
                Else
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, i, 2)
                End If
            Else
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, i, 2)
            End If
        Next

        ' Types outside 0–6 store no row and start no worker, but the abort is still logged below.
        Select Case Current_Pset_Type
            Case 0
                ' Type 0 only moves the pointer to the last step. It calls Abort_Assembly_7 only
                ' while Current_Job_Status is true, and it stores no result row.
                Current_Step_ID = Current_Job_Step_Count
                If Current_Job_Status Then
                    Abort_Assembly_7()
                End If

            Case 1
                ' Only type 1 stops this timer.
                Pset_Type02_Timer.Enabled = False
                Dim Pset02_Data(7) As String
                ' In VB, Trim of Nothing returns an empty string, so this test is true for
                ' Nothing, empty or blank IDs. The lookup uses Current_Step_ID before it is moved
                ' to the last step, so the ID belongs to the step being aborted.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                ' Row layout is: result ID, timestamp, user, job code, type-specific field, status
                ' text, judgement and redo count. The other branches keep this order and insert
                ' their extra fields before the status text.
                Pset02_Data(0) = Current_Pset_Result_ID
                Pset02_Data(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
                Pset02_Data(2) = User_Name
                Pset02_Data(3) = Current_Job_Code
                Pset02_Data(4) = CStr(Current_Pset_Confirm_Type)
                Pset02_Data(5) = "Aborted"
                Pset02_Data(6) = "NG"
                Pset02_Data(7) = CStr(Current_Pset_Redo_Count)
                Store_Pset02_Data_To_DataTable(Pset02_Data)
                ' This assignment comes after the row is built. Moving it earlier would make the
                ' ID lookup and the row refer to the last step.
                Current_Step_ID = Current_Job_Step_Count

                ' Any confirm type other than 0–3 leaves Current_Step_Data as it was.
                Select Case Current_Pset_Confirm_Type
                    Case 0
                        Current_Step_Data = rm.GetString("Confirm_Type_0", CultureInfo)
                    Case 1
                        Current_Step_Data = rm.GetString("Confirm_Type_1", CultureInfo)
                    Case 2
                        Current_Step_Data = rm.GetString("Confirm_Type_2", CultureInfo)
                    Case 3
                        Current_Step_Data = rm.GetString("Confirm_Type_3", CultureInfo)
                End Select

                ' RunWorkerAsync throws if the worker is already running. When it is busy, this
                ' abort starts no second run and its "Abort" argument is dropped.
                If Not Me.Pset_Finish_BackgroundWorker.IsBusy Then
                    Me.Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                End If

            Case 2
                ' This row has nine fields because the data name sits at index 5, which pushes the
                ' status text and judgement to indexes 6 and 7.
                Dim Pset03_Data(8) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset03_Data(0) = Current_Pset_Result_ID
                Pset03_Data(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
                Pset03_Data(2) = User_Name
                Pset03_Data(3) = Current_Job_Code
                Pset03_Data(4) = CStr(Current_Pset_Data_In_Type)
                Pset03_Data(5) = Current_Pset_Data_Name
                Pset03_Data(6) = "Aborted"
                Pset03_Data(7) = "NG"
                Pset03_Data(8) = CStr(Current_Pset_Redo_Count)
                Store_Pset03_Data_To_DataTable(Pset03_Data)
                Current_Step_ID = Current_Job_Step_Count

                ' Unlike the other types, the step data comes from whatever text the memo box
                ' holds at the moment of abort.
                Current_Step_Data = Me.Tool_7_Data_MemoEdit.Text

                If Not Me.Pset_Finish_BackgroundWorker.IsBusy Then
                    Me.Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                End If

            Case 3
                Dim Pset04_Data(7) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset04_Data(0) = Current_Pset_Result_ID
                Pset04_Data(1) = Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss")
                Pset04_Data(2) = User_Name
                Pset04_Data(3) = Current_Job_Code
                Pset04_Data(4) = CStr(Current_Pset_Output_Type)
                Pset04_Data(5) = "Aborted"
                Pset04_Data(6) = "NG"
                Pset04_Data(7) = CStr(Current_Pset_Redo_Count)
                Store_Pset04_Data_To_DataTable(Pset04_Data)
                Current_Step_ID = Current_Job_Step_Count

                ' Types 0, 2 and 4 use fixed text, while types 1 and 3 are localized. Any other
                ' value leaves the step data unchanged.
                Select Case Current_Pset_Output_Type
                    Case 0
                        Current_Step_Data = "-"
                    Case 1
                        Current_Step_Data = rm.GetString("Output_Type_1", CultureInfo)
                    Case 2
                        Current_Step_Data = "Output Type 2 Aborted"
                    Case 3
                        Current_Step_Data = rm.GetString("Output_Type_3", CultureInfo)
                    Case 4
                        Current_Step_Data = "Output Type 4 Aborted"
                End Select

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Me.Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                End If

            Case 4
                Dim Pset05_Data(7) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset05_Data(0) = Current_Pset_Result_ID
                Pset05_Data(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
                Pset05_Data(2) = User_Name
                Pset05_Data(3) = Current_Job_Code
                Pset05_Data(4) = CStr(Current_Pset_IO_Type)
                Pset05_Data(5) = "Aborted"
                Pset05_Data(6) = "NG"
                Pset05_Data(7) = CStr(Current_Pset_Redo_Count)
                Store_Pset05_Data_To_DataTable(Pset05_Data)
                Current_Step_ID = Current_Job_Step_Count

                ' Only IO types 0 and 1 set text.
                Select Case Current_Pset_IO_Type
                    Case 0
                        Current_Step_Data = "Input Aborted"
                    Case 1
                        Current_Step_Data = "Output Aborted"
                End Select

                If Not Me.Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                End If

            Case 5
                Dim Pset06_Data(7) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset06_Data(0) = Current_Pset_Result_ID
                Pset06_Data(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
                Pset06_Data(2) = User_Name
                Pset06_Data(3) = Current_Job_Code
                Pset06_Data(4) = CStr(Current_Pset_Pick_Light_Type)
                Pset06_Data(5) = "Aborted"
                Pset06_Data(6) = "NG"
                Pset06_Data(7) = CStr(Current_Pset_Redo_Count)
                Store_Pset06_Data_To_DataTable(Pset06_Data)
                Current_Step_ID = Current_Job_Step_Count

                ' Example: with bit 3 and count 2, this produces "Pick Light Bit: 3, Count: 2 -
                ' Aborted". Other pick-light types leave the step data unchanged.
                If Current_Pset_Pick_Light_Type = 0 Then
                    Current_Step_Data = "Pick Light Bit: " & Current_Pset_Pick_Light_Bit_Select.ToString() & ", Count: " & Current_Pset_Pick_Light_Count.ToString() & " - Aborted"
                End If

                If Not Me.Pset_Finish_BackgroundWorker.IsBusy Then
                    Me.Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                End If

            Case 6
                ' This row has eleven fields: the device name and vision action type, then "-" at
                ' indexes 6 and 7, then status, judgement and redo count.
                Dim Pset07_Data(10) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset07_Data(0) = Current_Pset_Result_ID
                Pset07_Data(1) = Format(Now, "yyyy-MM-dd HH:mm:ss")
                Pset07_Data(2) = User_Name
                Pset07_Data(3) = Current_Job_Code
                Pset07_Data(4) = Current_Pset_Device_Name
                Pset07_Data(5) = Current_Pset_Vision_Act_Type.ToString()
                Pset07_Data(6) = "-"
                Pset07_Data(7) = "-"
                Pset07_Data(8) = "Aborted"
                Pset07_Data(9) = "NG"
                Pset07_Data(10) = CStr(Current_Pset_Redo_Count)
                Store_Pset07_Data_To_DataTable(Pset07_Data)
                Current_Step_ID = Current_Job_Step_Count

                ' Only vision action type 0 sets the step data.
                If Current_Pset_Vision_Act_Type = 0 Then
                    Current_Step_Data = "Aborted"
                End If

                If Not Me.Pset_Finish_BackgroundWorker.IsBusy Then
                    Me.Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
                End If
        End Select

        ' For types 0–6 the logged Step ID is already the last step, not the one that was aborted.
        ' For other types it is unchanged.
        Me.Logger.Write_Log("Job Aborted. Job ID: " & Current_Job_ID.ToString() & ", Job Name: " & Current_Job_Name & ", Step ID: " & Current_Step_ID.ToString() & ", Step Count: " & Current_Job_Step_Count.ToString())

    End Sub

End Class
