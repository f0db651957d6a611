' Aborts the running job from the runtime form. It raises the abort flag, records who was logged
' in, and rewrites the status of every step from the current one to the last. Then it branches on
' the current pset type. Type 0 calls Abort_Assembly_2 directly. Types 1 to 6 store a result row
' for the interrupted step, set the step display text and start Pset_Finish_BackgroundWorker.
' Every branch reads the form's shared Current_* fields, so the result ID must be looked up before
' Current_Step_ID is moved to the last step.
Imports TELVIRIX.My.Resources.Resources
Imports TELVIRIX.Pset_ID
Imports TELVIRIX.Error_Code
Imports TELVIRIX.Error_Message
Imports System.Globalization
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Event-handler signature; neither sender nor e is read, so the routine depends only on form
    ''' state.
    ''' </summary>
    Private Sub Tool_2_Job_Aborted_Display(sender As Object, e As EventArgs)
        ' The flag is raised before any status or result writes, so it is already set when the
        ' assembly abort or the finish worker runs later.
        Abort_Signal = True

        ' Copies the logged-in identity into the Current_User fields; the result rows below still
        ' read User_Name directly.
        Current_User_Name = User_Name
        Current_User_Role = User_Role
        Current_User_Level = User_Level

        ' The range is inclusive and starts at the current step: for step 3 of 5 it rewrites steps
        ' 3, 4 and 5. If Current_Step_ID is already past the count, the loop runs zero times.
        For Step_Index As Integer = Current_Step_ID To Current_Job_Step_Count
            ' With Last_Next_Data_Reserve set, a step whose stored status is nonzero gets status 1
            ' and one whose status is 0 gets 2. Without it, every remaining step gets 2.
            If Last_Next_Data_Reserve Then
                If Read_Step_Status(Current_Job_ID, Step_Index) <> 0 Then
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 1)
                Else
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                End If
            Else
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
            End If
        Next

        ' Only types 0 through 6 are handled; any other type leaves Current_Step_ID unchanged and
        ' falls through to the caption update.
        Select Case Current_Pset_Type
            Case 0
                ' Type 0 writes no result row and starts no worker; it jumps to the last step and
                ' runs the assembly abort synchronously.
                Current_Step_ID = Current_Job_Step_Count

                ' Call Abort Assembly Procedure Since We Cannot Use m_InvokeHelper.BeginInvoke Within Timer Control 
                Abort_Assembly_2()

            Case 1
                ' Only this branch stops a timer, so the type 02 timer cannot fire again after the
                ' abort.
                Pset_Type02_Timer.Enabled = False

                Dim Pset02_Data(7) As String

                ' Trim returns an empty string for Nothing, so the first test already catches a
                ' missing ID. The lookup uses Current_Step_ID before it is overwritten, so the ID
                ' belongs to the interrupted step.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                ' The slot order (result ID, time, user, job code, type, two blanks, redo count)
                ' is the layout the type-specific store routine receives.
                Pset02_Data(0) = Current_Pset_Result_ID
                Pset02_Data(1) = Format(Now, "")
                Pset02_Data(2) = User_Name
                Pset02_Data(3) = Current_Job_Code
                Pset02_Data(4) = CStr(Current_Pset_Confirm_Type)
                Pset02_Data(5) = ""
                Pset02_Data(6) = ""
                Pset02_Data(7) = CStr(Current_Pset_Redo_Count)

                ' The row is stored before Current_Step_ID changes, matching the step whose result
                ' ID was fetched.
                Store_Pset02_Data_To_DataTable(Pset02_Data)

                ' Moving to the last step makes the caption show the job as finished.
                Current_Step_ID = Current_Job_Step_Count

                ' A confirm type outside 0 to 3 leaves Current_Step_Data holding whatever the
                ' previous step set.
                Select Case Current_Pset_Confirm_Type
                    Case 0
                        Current_Step_Data = rm.GetString("", CultureInfo)
                    Case 1
                        Current_Step_Data = rm.GetString("", CultureInfo)
                    Case 2
                        Current_Step_Data = rm.GetString("", CultureInfo)
                    Case 3
                        Current_Step_Data = rm.GetString("", CultureInfo)
                End Select

                ' The worker is started only when idle; if a previous finish run is still busy,
                ' this abort starts no new run.
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 2
                ' Nine slots instead of eight, because this layout adds the data name at index 5.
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
                ' The step text is the memo's current contents, not a resource string.
                Current_Step_Data = Pset_Type03_Data_MemoEdit.Text

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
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

                ' Output types outside 0 to 4 keep the old Current_Step_Data.
                Select Case Current_Pset_Output_Type
                    Case 0
                        Current_Step_Data = ""
                    Case 1
                        Current_Step_Data = rm.GetString("", CultureInfo)
                    Case 2
                        Current_Step_Data = ""
                    Case 3
                        Current_Step_Data = rm.GetString("", CultureInfo)
                    Case 4
                        Current_Step_Data = ""
                End Select

                ' As in the other branches, a busy worker means no finish run for this abort.
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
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

                ' Only IO types 0 and 1 assign step data; other values keep the previous text.
                Select Case Current_Pset_IO_Type
                    Case 0
                        Current_Step_Data = ""
                    Case 1
                        Current_Step_Data = ""
                End Select

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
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

                Select Case Current_Pset_Pick_Light_Type
                    Case 0
                        ' Builds the text from the bit selection and the light count, e.g. bit 2
                        ' and count 4 give their two string forms joined with literal separators.
                        Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString() & "" & Current_Pset_Pick_Light_Count.ToString() & ""
                End Select

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 6
                ' Eleven slots: this layout carries the device name and vision action type at
                ' indices 4 and 5, with four blanks before the redo count.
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

                ' Only vision action type 0 assigns step data here.
                Select Case Current_Pset_Vision_Act_Type
                    Case 0
                        Current_Step_Data = ""
                End Select

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If
        End Select

        ' Runs after every branch, so for types 0 to 6 the step number shown equals the step
        ' count. For other types it shows the unchanged current step.
        Job_Display_GridView.ViewCaption = "" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()

    End Sub

End Class
