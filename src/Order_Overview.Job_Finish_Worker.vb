' Finishes a task on a background worker and then resets the control's tool state. DoWork takes
' the order code and a recipe-finished flag. It stamps the code onto every temporary step row and
' decides whether the whole job is done. It then raises the upload event, archives the temporary
' result file, clears the temporary database and raises an audio event. The recipe flag reaches
' RunWorkerCompleted through e.Result, while the all-finish decision travels through the shared
' Job_All_Finish field, which DoWork must set before the completion handler reads it.
' RunWorkerCompleted then swaps the status image, disposes hotspots, clears the tool and IO
' signals and reports the outcome through Task_Finish_Event.
Imports System.ComponentModel
Imports System.IO
Imports TELVIRIX.TELVIRIX_Function

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Parameter"

    '-----All Job---------------------------------

    '-----All Job---------------------------------


#End Region

    ''' <summary>
    ''' Expects e.Argument to be an object array whose first item is the order code and whose second
    ''' is a Boolean recipe-finished flag.
    ''' </summary>
    Private Sub Job_Finish_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Job_Finish_BackgroundWorker.DoWork
        Dim SFC_Code As String
        Dim Task_Data_Table As DataTable
        Task_End_Datetime = Now
        Dim Para() As Object = e.Argument
        SFC_Code = Para(0).ToString
        Dim Recipe_Finish As Boolean = Para(1)
        ' The flag is passed on unchanged as the worker result, and RunWorkerCompleted reads it
        ' back to choose the status image and the reported code.
        e.Result = Recipe_Finish

        Task_Data_Table = Read_All_Temp_Job_Process_Data_Finish()

        ' An empty table gives an upper bound of -1, so the loop body never runs; otherwise every
        ' row gets the order code in its fifth column.
        Dim TaskCount As Integer = Task_Data_Table.Rows().Count - 1
        For i = 0 To TaskCount '執行料工單的Step數量掃描
            Task_Data_Table.Rows(i).Item(4) = SFC_Code
        Next

        ' The order code is kept in a shared field because the archiving below names its copy
        ' after it.
        Current_Order_Name = SFC_Code & ""

        ' Any row with a positive Step_ID keeps Job_All_Finish false below: three rows all at
        ' Step_ID 0 make it true, while one row at Step_ID 2 keeps it false.
        Dim Audio_Step_Select As String = "Step_ID>0"
        Dim Audio_Array As DataRow() = Task_Data_Table.Select(Audio_Step_Select)

        ' A finished recipe uploads the table whenever it has rows, ignores the step selection,
        ' and always ends the job.
        If Recipe_Finish Then
            If Task_Data_Table.Rows.Count > 0 Then
                Task_Data_Table.TableName = ""
                Dim Upload_Data() As Object = {Task_ID, Current_Job_Step_Count, Current_Job_Code, Current_Job_ID, Current_Step_ID, Task_Data_Table}
                RaiseEvent Task_DataTable_Upload(Upload_Data, Nothing)
            End If
            Current_Job_Status = False '工單結束
            Button_Display(False)
        Else
            ' Without a finished recipe, the job ends here only when no row has a positive
            ' Step_ID; otherwise the job status and buttons are left as they are.
            If Audio_Array.Length > 0 Then
                Job_All_Finish = False
            Else
                Job_All_Finish = True
                If Task_Data_Table.Rows.Count > 0 Then
                    For i = 0 To Task_Data_Table.Rows.Count - 1
                        ' Each row's seventeenth column is cleared and
                        ' Update_Job_All_Finish_Database is called before the upload, so the
                        ' uploaded table carries the cleared values.
                        Task_Data_Table.Rows(i).Item(16) = ""
                    Next
                    Update_Job_All_Finish_Database("")
                    Task_Data_Table.TableName = ""
                    Dim Upload_Data() As Object = {Task_ID, Current_Job_Step_Count, Current_Job_Code, Current_Job_ID, Current_Step_ID, Task_Data_Table}
                    RaiseEvent Task_DataTable_Upload(Upload_Data, Nothing)
                End If
                Current_Job_Status = False '工單結束
                Button_Display(False)
            End If
        End If

        ' A finished recipe forces Job_All_Finish back to false, so no later reader sees an
        ' all-finish state for this task.
        If Recipe_Finish Then
            Job_All_Finish = False
            '-----------每筆Task結果存到Temp資料夾，存完後，刪除Task資料-----------
            Select Case Order_Mode
                Case 1
                    ' The temporary result file is copied to a file named after the order only in
                    ' order mode 1, and only when CanRunAllStep.ini exists in the Config folder.
                    Dim CanRunAllStep As Boolean = File.Exists(Data_Path & "Config\CanRunAllStep.ini")
                    If CanRunAllStep Then
                        ' Unlike the all-finish path, no file named after the order is deleted
                        ' first, so this copy overwrites any file with that name.
                        File.Copy(Data_Path & "" & Temp_Result_Data_File_Name, Data_Path & "" & Current_Order_Name, True)
                    End If
            End Select
            ' Runs after the copy step whether or not a copy was made.
            Delete_Job_Process_Detail_Temp_Database()
            '========================================Audio Output==========================================
            Dim Audio_Device_Ready_Check As Boolean = Current_Step_Audio_Device <> ""
            If Audio_Device_Ready_Check Then
                ' Looks for the first Audio_DataTable row whose key column equals the current
                ' step's audio device; -1 means no row matched and no audio event is raised.
                Dim Audio_Index As Integer = -1
                For i = 0 To Audio_DataTable.Rows.Count - 1
                    If Audio_DataTable.Rows(i).Item("").ToString = Current_Step_Audio_Device Then
                        Audio_Index = i
                        Exit For
                    End If
                Next
                If Audio_Index > -1 Then
                    Dim Audio_Mode_Once_Check As Boolean = Current_Step_Audio_Mode <> ""
                    If Audio_Mode_Once_Check Then
                        Dim Audio_Mode_Normal_Check As Boolean = Current_Step_Audio_Mode.Contains("Normal")
                        If Audio_Mode_Normal_Check Then
                            ' Normal-mode audio is signalled with the device's row index and
                            ' action code 5; this path reacts only to Normal modes, while the
                            ' other path reacts only to Loop modes.
                            Dim Audio_Data() As Integer = {Audio_Index, 5}
                            RaiseEvent Audio_Act_Event(Audio_Data, Nothing)
                        End If
                    End If
                End If
            End If
        Else
            ' When the job is not fully done, there is no archiving, temp clearing or Excel
            ' output, but the Loop audio check below still runs.
            If Job_All_Finish Then
                '-----------每筆Task結果存到Temp資料夾，存完後，刪除Task資料-----------
                Select Case Order_Mode
                    Case 1
                        ' The old file is deleted first because this File.Copy passes no overwrite
                        ' flag and would throw if the destination already existed.
                        If File.Exists(Data_Path & "" & Current_Order_Name) Then
                            File.Delete(Data_Path & "" & Current_Order_Name)
                        End If
                        Dim CanRunAllStep As Boolean = File.Exists(Data_Path & "Config\CanRunAllStep.ini")
                        If CanRunAllStep Then
                            File.Copy(Data_Path & "" & Temp_Result_Data_File_Name, Data_Path & "" & Current_Order_Name)
                        End If
                End Select
                Delete_Job_Process_Detail_Temp_Database()
                ' Only signal value 3 triggers the report export.
                Select Case Current_Job_Excel_Output_Signal
                    Case 3
                        Excel_Output() '報表輸出
                End Select
            End If
            '========================================Audio Output==========================================
            Dim Audio_Device_Ready_Check As Boolean = Current_Step_Audio_Device <> ""
            If Audio_Device_Ready_Check Then
                Dim Audio_Index As Integer = -1
                For i = 0 To Audio_DataTable.Rows.Count - 1
                    If Audio_DataTable.Rows(i).Item("").ToString = Current_Step_Audio_Device Then
                        Audio_Index = i
                        Exit For
                    End If
                Next
                If Audio_Index > -1 Then
                    Dim Audio_Mode_Once_Check As Boolean = Current_Step_Audio_Mode <> ""
                    If Audio_Mode_Once_Check Then
                        Dim Audio_Mode_Loop_Check As Boolean = Current_Step_Audio_Mode.Contains("Loop")
                        If Audio_Mode_Loop_Check Then
                            ' Loop-mode audio uses action code 4.
                            Dim Audio_Data() As Integer = {Audio_Index, 4}
                            RaiseEvent Audio_Act_Event(Audio_Data, Nothing)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs after DoWork returns, reading the recipe flag from e.Result and the all-finish decision
    ''' from the shared field.
    ''' </summary>
    Private Sub Job_Finish_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Job_Finish_BackgroundWorker.RunWorkerCompleted
        Dim Job_Result As Boolean = e.Result
        If (Job_Result) Then
            Status_PictureEdit.Image = Job_Finish_Image
            '--------------------------------------------Hotspot釋放----------------------------------------------
            Dispose_Hotspot()
            '--------------------------------------------Hotspot釋放----------------------------------------------
        Else
            ' When neither the recipe nor the whole job finished, the image and hotspots are left
            ' untouched and only the signal reset below happens.
            Dim Job_Finish As Boolean = Job_All_Finish
            If Job_Finish Then
                Status_PictureEdit.Image = Job_All_Finish_Image
                ' Each hotspot is disposed on its own and null entries are skipped; any exception
                ' is swallowed, so the signal reset still runs.
                Try
                    If Hotspot IsNot Nothing Then
                        For i = 0 To Hotspot.Length - 1
                            If Hotspot(i) IsNot Nothing Then
                                Hotspot(i).Dispose()
                            End If
                        Next
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
        ' Resets the shared flag so the next finish starts clean. It then raises both stop-work
        ' signals and clears the ready, enable, force, transfer, output and in-position signals.
        Job_All_Finish = False
        Current_Tool_Stop_Work_Signal = True
        Current_Tool_Ready_Signal = False
        Current_Tool_Final_Enable = False
        Current_Tool_Final_Disable = False
        Current_Tool_Offline_Signal = False
        Current_Force_Tool_Signal = False
        Current_Tool_Force_Disable = False
        Current_Tool_Parameter_Transfer_Signal = False
        Current_Tool_IO_Output_Signal = False
        Current_Tool_Inpos_Signal = False
        Current_IO_Stop_Work_Signal = True
        Standby_Signal = False '等待
        AutoRunTimer.Enabled = False

        Current_Pset_Status = False
        ' Two-element report of task ID and outcome code: with Task_ID 7, a finished recipe sends
        ' {7, 0} and any other finish sends {7, 5}.
        Dim Result_Data(1) As Integer
        Result_Data(0) = Task_ID
        If Job_Result Then
            Result_Data(1) = 0
        Else
            Result_Data(1) = 5
        End If

        RaiseEvent Task_Finish_Event(Result_Data, Nothing)
    End Sub

End Class
