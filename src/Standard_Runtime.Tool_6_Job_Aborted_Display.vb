' Aborts the job that is running on this tool, from the current step to the last step. It first
' raises the abort flag and copies the logged-in user into the current-user fields. It then
' rewrites the stored status of every remaining step. Next it branches on the current step's type:
' most types record an aborted-result row, set the step text and start the shared finish worker.
' It ends by refreshing the job grid caption.
Imports System.Globalization
Imports System.Threading.Thread
Imports System.Windows.Forms.AxHost
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraRichEdit.Model
Imports InTheHand.Net
Imports InTheHand.Net.Sockets
Imports Sygole.HFReader

Partial Public Class Standard_Runtime
    Inherits XtraForm

    Private Sub Tool_6_Job_Aborted_Display(sender As Object, e As EventArgs)

        Dim i As Integer
        Dim Data_Record_Parameter() As String
        Dim Data_Transfer_Parameter() As String
        Dim Data_Transfer_0_Parameter() As String
        Dim Data_Transfer_1_Parameter() As String
        Dim Pset_Pick_Light_Para() As String
        Dim Data_Transfer_2_Parameter() As String

        ' The flag is set before any step status changes and before the finish worker is started,
        ' so it is already true when that worker runs.
        Abort_Signal = True
        ' These three lines take a snapshot of the logged-in user, made at the moment of the
        ' abort.
        Current_User_Name = User_Name
        Current_User_Role = User_Role
        Current_User_Level = User_Level

        ' The range is inclusive. On step 3 of a 5-step job, steps 3, 4 and 5 are rewritten. If
        ' Current_Step_ID is already past Current_Job_Step_Count, the loop body never runs.
        For i = Current_Step_ID To Current_Job_Step_Count
            ' With Last_Next_Data_Reserve set, a step whose stored status is nonzero gets status 1
            ' and a step with status 0 gets status 2. Without it, every remaining step gets status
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

        ' Values 0 to 6 are handled. Any other type skips all recording, leaves Current_Step_ID
        ' unchanged and only refreshes the caption.
        Select Case Current_Pset_Type

            ' Type 0 stores no result row and does not start the finish worker. It jumps to the
            ' last step and hands off to Abort_Assembly_6.
            Case 0
                Current_Step_ID = Current_Job_Step_Count
                Abort_Assembly_6()

            Case 1
                ' The type-02 timer is stopped so it cannot keep driving this step after the
                ' abort.
                Pset_Type02_Timer.Enabled = False

                ' Slot layout: 0 is the result ID, 1 the timestamp, 2 the user, 3 the job code, 4
                ' the confirm type, 5 and 6 are left blank, and 7 is the redo count.
                Data_Record_Parameter = New String(7) {}

                ' If no result ID is held, it is read from the database for this job and step.
                ' This happens while Current_Step_ID still points at the aborted step, before it
                ' is moved to the last step.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Data_Record_Parameter(0) = Current_Pset_Result_ID
                Data_Record_Parameter(1) = Format(Now, "")
                Data_Record_Parameter(2) = User_Name
                Data_Record_Parameter(3) = Current_Job_Code
                Data_Record_Parameter(4) = CStr(Current_Pset_Confirm_Type)
                Data_Record_Parameter(5) = ""
                Data_Record_Parameter(6) = ""
                Data_Record_Parameter(7) = CStr(Current_Pset_Redo_Count)

                Store_Pset02_Data_To_DataTable(Data_Record_Parameter)

                ' The step ID is advanced only after the row is stored, because the row needs the
                ' original step's result ID.
                Current_Step_ID = Current_Job_Step_Count

                ' A confirm type outside 0 to 3 leaves Current_Step_Data with whatever value it
                ' held before.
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

                ' A BackgroundWorker cannot be started while it is already running, so if it is
                ' busy no second run is queued for this abort.
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 2
                ' This layout has nine slots. Slot 4 holds the data-in type, slot 5 the data name
                ' and slot 8 the redo count.
                Data_Transfer_Parameter = New String(8) {}

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Data_Transfer_Parameter(0) = Current_Pset_Result_ID
                Data_Transfer_Parameter(1) = Format(Now, "")
                Data_Transfer_Parameter(2) = User_Name
                Data_Transfer_Parameter(3) = Current_Job_Code
                Data_Transfer_Parameter(4) = CStr(Current_Pset_Data_In_Type)
                Data_Transfer_Parameter(5) = Current_Pset_Data_Name
                Data_Transfer_Parameter(6) = ""
                Data_Transfer_Parameter(7) = ""
                Data_Transfer_Parameter(8) = CStr(Current_Pset_Redo_Count)

                Store_Pset03_Data_To_DataTable(Data_Transfer_Parameter)

                Current_Step_ID = Current_Job_Step_Count

                ' For this type, the step text is whatever is currently in the memo editor.
                Current_Step_Data = Pset_Type03_Data_MemoEdit.Text

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 3
                ' Same eight-slot layout as type 1, with the output type in slot 4.
                Data_Transfer_0_Parameter = New String(7) {}

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Data_Transfer_0_Parameter(0) = Current_Pset_Result_ID
                Data_Transfer_0_Parameter(1) = Format(Now, "")
                Data_Transfer_0_Parameter(2) = User_Name
                Data_Transfer_0_Parameter(3) = Current_Job_Code
                Data_Transfer_0_Parameter(4) = CStr(Current_Pset_Output_Type)
                Data_Transfer_0_Parameter(5) = ""
                Data_Transfer_0_Parameter(6) = ""
                Data_Transfer_0_Parameter(7) = CStr(Current_Pset_Redo_Count)

                Store_Pset04_Data_To_DataTable(Data_Transfer_0_Parameter)

                Current_Step_ID = Current_Job_Step_Count

                ' Output types 0 to 4 each set the step text. Any other value keeps the previous
                ' text.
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

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 4
                ' Same eight-slot layout, with the IO type in slot 4.
                Data_Transfer_1_Parameter = New String(7) {}

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Data_Transfer_1_Parameter(0) = Current_Pset_Result_ID
                Data_Transfer_1_Parameter(1) = Format(Now, "")
                Data_Transfer_1_Parameter(2) = User_Name
                Data_Transfer_1_Parameter(3) = Current_Job_Code
                Data_Transfer_1_Parameter(4) = CStr(Current_Pset_IO_Type)
                Data_Transfer_1_Parameter(5) = ""
                Data_Transfer_1_Parameter(6) = ""
                Data_Transfer_1_Parameter(7) = CStr(Current_Pset_Redo_Count)

                Store_Pset05_Data_To_DataTable(Data_Transfer_1_Parameter)

                Current_Step_ID = Current_Job_Step_Count

                ' IO types 0 and 1 set the step text. Other values keep the previous text.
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
                ' Same eight-slot layout, with the pick-light type in slot 4.
                Pset_Pick_Light_Para = New String(7) {}

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Pset_Pick_Light_Para(0) = Current_Pset_Result_ID
                Pset_Pick_Light_Para(1) = Format(Now, "")
                Pset_Pick_Light_Para(2) = User_Name
                Pset_Pick_Light_Para(3) = Current_Job_Code
                Pset_Pick_Light_Para(4) = CStr(Current_Pset_Pick_Light_Type)
                Pset_Pick_Light_Para(5) = ""
                Pset_Pick_Light_Para(6) = ""
                Pset_Pick_Light_Para(7) = CStr(Current_Pset_Redo_Count)

                Store_Pset06_Data_To_DataTable(Pset_Pick_Light_Para)

                Current_Step_ID = Current_Job_Step_Count

                ' Only pick-light type 0 rebuilds the step text, from the selected bit and the
                ' count. Other types keep the previous text.
                If Current_Pset_Pick_Light_Type = 0 Then
                    Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString & "" & Current_Pset_Pick_Light_Count.ToString & ""
                End If

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 6
                ' This layout has eleven slots. The device name is in slot 4, the vision action
                ' type in slot 5, slots 6 to 9 are blank, and the redo count is in slot 10.
                Data_Transfer_2_Parameter = New String(10) {}

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Data_Transfer_2_Parameter(0) = Current_Pset_Result_ID
                Data_Transfer_2_Parameter(1) = Format(Now, "")
                Data_Transfer_2_Parameter(2) = User_Name
                Data_Transfer_2_Parameter(3) = Current_Job_Code
                Data_Transfer_2_Parameter(4) = Current_Pset_Device_Name
                Data_Transfer_2_Parameter(5) = Current_Pset_Vision_Act_Type.ToString
                Data_Transfer_2_Parameter(6) = ""
                Data_Transfer_2_Parameter(7) = ""
                Data_Transfer_2_Parameter(8) = ""
                Data_Transfer_2_Parameter(9) = ""
                Data_Transfer_2_Parameter(10) = CStr(Current_Pset_Redo_Count)

                Store_Pset07_Data_To_DataTable(Data_Transfer_2_Parameter)

                Current_Step_ID = Current_Job_Step_Count

                ' Only vision action type 0 sets the step text. Other types keep the previous
                ' text.
                If Current_Pset_Vision_Act_Type = 0 Then
                    Current_Step_Data = ""
                End If

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

        End Select

        ' For types 0 to 6, Current_Step_ID now equals Current_Job_Step_Count, so the caption
        ' shows the job at its final step. For a 5-step job, both step values in the caption read
        ' 5.
        Job_Display_GridView.ViewCaption = "" & Current_Job_ID.ToString & "" & Current_Job_Name & "" & Current_Step_ID.ToString & "" & Current_Job_Step_Count.ToString

    End Sub


End Class
