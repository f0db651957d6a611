' Aborts the running job from a form event handler and records the abort for whichever step type
' is active. It raises Abort_Signal, copies the signed-in user into the Current_User fields, and
' sets a status on every remaining step. It then branches on Current_Pset_Type. Type 0 hands off
' to Abort_Assembly_5. Every other type stores a result row, jumps to the last step, sets the step
' text and starts Pset_Finish_BackgroundWorker with "Update". Each path ends with a log line.
Imports System.Math
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_5_Job_Aborted_Display(sender As Object, e As EventArgs)
        Abort_Signal = True
        '===================
        Current_User_Name = User_Name
        Current_User_Role = User_Role
        Current_User_Level = User_Level

        '===================
        For I As Integer = Current_Step_ID To Current_Job_Step_Count Step 1
            ' With Last_Next_Data_Reserve set, a step whose stored status is non-zero is given
            ' status 1 and any other step gets 2. Without that flag, every remaining step gets 2.
            If Last_Next_Data_Reserve Then
                If Read_Step_Status(Current_Job_ID, I) <> 0 Then
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, I, 1)
                Else
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, I, 2)
                End If
            Else
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, I, 2)
            End If
        Next
        '=========================
        Select Case Current_Pset_Type
            Case 0
                ' Current_Step_ID is moved to the last step before Abort_Assembly_5 is called, so
                ' that method sees the job as being on its final step.
                Current_Step_ID = Current_Job_Step_Count
                Abort_Assembly_5()
            Case 1
                ' Only this step type stops a timer on abort. The other types leave their own
                ' state running.
                Pset_Type02_Timer.Enabled = False
                Dim Pset02_Data(7) As String
                ' The result ID is looked up with the current step number. That is why this lookup
                ' comes before Current_Step_ID is overwritten with the last step further down;
                ' reversing the order would fetch the last step's result instead.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                ' Slot 0 holds the result ID, 2 the user, 3 the job code, 4 the confirm type and 7
                ' the redo count. Slots 5 and 6 are left empty for the abort row.
                Pset02_Data(0) = Current_Pset_Result_ID
                Pset02_Data(1) = Format(Now, "")
                Pset02_Data(2) = User_Name
                Pset02_Data(3) = Current_Job_Code
                Pset02_Data(4) = CStr(Current_Pset_Confirm_Type)
                Pset02_Data(5) = ""
                Pset02_Data(6) = ""
                Pset02_Data(7) = CStr(Current_Pset_Redo_Count)
                Store_Pset02_Data_To_DataTable(Pset02_Data)
                Current_Step_ID = Current_Job_Step_Count
                ' A confirm type outside 0 to 3 leaves Current_Step_Data holding its previous
                ' text.
                Select Case Current_Pset_Confirm_Type
                    Case 0
                        Current_Step_Data = rm.GetString("Str1647", CultureInfo)
                    Case 1
                        Current_Step_Data = rm.GetString("Str1651", CultureInfo)
                    Case 2
                        Current_Step_Data = rm.GetString("Str2775", CultureInfo)
                    Case 3
                        Current_Step_Data = rm.GetString("Str2777", CultureInfo)
                End Select
                ' RunWorkerAsync throws if the worker is already running, so the update is skipped
                ' when a previous run is still busy.
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("Update")
                End If
            Case 2
                ' This array has nine slots because it carries both the data-in type and the data
                ' name, at slots 4 and 5. The redo count moves to slot 8.
                Dim Pset03_Data(8) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset03_Data(0) = Current_Pset_Result_ID
                Pset03_Data(1) = Format(Now, "")
                Pset03_Data(2) = User_Name
                Pset03_Data(3) = Current_Job_Code
                Pset03_Data(4) = CStr(Current_Pset_Data_In_Type)
                Pset03_Data(5) = Current_Pset_Data_Name
                Pset03_Data(6) = ""
                Pset03_Data(7) = ""
                Pset03_Data(8) = CStr(Current_Pset_Redo_Count)
                Store_Pset03_Data_To_DataTable(Pset03_Data)
                Current_Step_ID = Current_Job_Step_Count
                ' The step text comes from what is currently in the data entry box, not from a
                ' resource string.
                Current_Step_Data = Pset03_Data_TextEdit.Text
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("Update")
                End If
            Case 3
                Dim Pset04_Data(7) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset04_Data(0) = Current_Pset_Result_ID
                Pset04_Data(1) = Format(Now, "")
                Pset04_Data(2) = User_Name
                Pset04_Data(3) = Current_Job_Code
                Pset04_Data(4) = CStr(Current_Pset_Output_Type)
                Pset04_Data(5) = ""
                Pset04_Data(6) = ""
                Pset04_Data(7) = CStr(Current_Pset_Redo_Count)
                Store_Pset04_Data_To_DataTable(Pset04_Data)
                Current_Step_ID = Current_Job_Step_Count
                ' Output types 0, 2 and 4 clear the step text. Types 1 and 3 use resource strings.
                ' Any other value keeps the earlier text.
                Select Case Current_Pset_Output_Type
                    Case 0
                        Current_Step_Data = ""
                    Case 1
                        Current_Step_Data = rm.GetString("Str2779", CultureInfo)
                    Case 2
                        Current_Step_Data = ""
                    Case 3
                        Current_Step_Data = rm.GetString("Str2459", CultureInfo)
                    Case 4
                        Current_Step_Data = ""
                End Select
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("Update")
                End If
            Case 4
                Dim Pset05_Data(7) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset05_Data(0) = Current_Pset_Result_ID
                Pset05_Data(1) = Format(Now, "")
                Pset05_Data(2) = User_Name
                Pset05_Data(3) = Current_Job_Code
                Pset05_Data(4) = CStr(Current_Pset_IO_Type)
                Pset05_Data(5) = ""
                Pset05_Data(6) = ""
                Pset05_Data(7) = CStr(Current_Pset_Redo_Count)
                Store_Pset05_Data_To_DataTable(Pset05_Data)
                Current_Step_ID = Current_Job_Step_Count
                ' Both handled IO types clear the step text. Other values keep the earlier text.
                Select Case Current_Pset_IO_Type
                    Case 0
                        Current_Step_Data = ""
                    Case 1
                        Current_Step_Data = ""
                End Select
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("Update")
                End If
            Case 5
                Dim Pset06_Data(7) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset06_Data(0) = Current_Pset_Result_ID
                Pset06_Data(1) = Format(Now, "")
                Pset06_Data(2) = User_Name
                Pset06_Data(3) = Current_Job_Code
                Pset06_Data(4) = CStr(Current_Pset_Pick_Light_Type)
                Pset06_Data(5) = ""
                Pset06_Data(6) = ""
                Pset06_Data(7) = CStr(Current_Pset_Redo_Count)
                Store_Pset06_Data_To_DataTable(Pset06_Data)
                Current_Step_ID = Current_Job_Step_Count
                ' The step text is built from the bit selection and count only for pick-light type
                ' 0. Other types keep the earlier text.
                If Current_Pset_Pick_Light_Type = 0 Then
                    Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString() & "" & Current_Pset_Pick_Light_Count.ToString() & ""
                End If
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("Update")
                End If
            Case 6
                ' Eleven slots hold the device name at 4 and the vision action type at 5, with the
                ' redo count last at 10.
                Dim Pset07_Data(10) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset07_Data(0) = Current_Pset_Result_ID
                Pset07_Data(1) = Format(Now, "")
                Pset07_Data(2) = User_Name
                Pset07_Data(3) = Current_Job_Code
                Pset07_Data(4) = Current_Pset_Device_Name
                Pset07_Data(5) = Current_Pset_Vision_Act_Type.ToString()
                Pset07_Data(6) = ""
                Pset07_Data(7) = ""
                Pset07_Data(8) = ""
                Pset07_Data(9) = ""
                Pset07_Data(10) = CStr(Current_Pset_Redo_Count)
                Store_Pset07_Data_To_DataTable(Pset07_Data)
                Current_Step_ID = Current_Job_Step_Count
                ' The step text is cleared only for vision action type 0. Otherwise the earlier
                ' text stays.
                If Current_Pset_Vision_Act_Type = 0 Then
                    Current_Step_Data = ""
                End If
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("Update")
                End If
        End Select
        ' The log records job ID, job name, step ID and step count. For Pset types 0 to 6 the step
        ' ID has already been set equal to the step count. For any other type neither the step ID
        ' nor the step text is changed, and no row is stored.
        Job_Logger.Write_Log("" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString())
    End Sub

End Class
