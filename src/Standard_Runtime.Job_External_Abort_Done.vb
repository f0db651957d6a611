' Handles an external abort of the running job by marking the remaining steps, closing out the
' step that was active and refreshing the display. It raises Abort_Signal and rewrites the status
' of each step from the current one to the last. It then branches on Current_Pset_Type: tool steps
' abort the assembly slots whose names appear in the hotspot list, while the other step kinds
' record a result row and start Pset_Finish_BackgroundWorker. Each of the seven branches moves
' Current_Step_ID to the last step, and the grid caption and log entry are written afterwards, so
' they show that step.
Partial Public Class Standard_Runtime


#Region "Job External_Abort Step Done"

    ''' <summary>
    ''' Runs whenever this class raises Job_External_Abort. All work here is synchronous except the
    ''' finishing worker that the non-tool branches start.
    ''' </summary>
    Private Sub Job_External_Abort_Done(sender As Object, e As System.EventArgs) Handles Me.Job_External_Abort
        Dim Step_ID As Integer
        Dim Tool_Array_Index As Integer, Tool_Name_Index As Integer
        Dim Tool_Index As Integer

        ' The flag is raised before any step status changes, and this handler never clears it.
        Abort_Signal = True

        ' The abort is credited to whoever is signed in now. The log line at the end reads
        ' Current_User_Name, so this copy must come before it.
        Current_User_Name = User_Name
        Current_User_Role = User_Role
        Current_User_Level = User_Level

        ' The range is inclusive and starts at the step active when the abort came. For example,
        ' Current_Step_ID 3 with five steps rewrites steps 3, 4 and 5. If Current_Step_ID is
        ' already past the count, nothing is rewritten, and earlier steps always keep their
        ' status.
        For Step_ID = Current_Step_ID To Current_Job_Step_Count
            ' With Last_Next_Data_Reserve set, a step whose stored status is non-zero is written
            ' as 1 and one still at 0 is written as 2. Without it, every remaining step becomes 2.
            If Last_Next_Data_Reserve = True Then
                If Read_Step_Status(Current_Job_ID, Step_ID) <> 0 Then
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_ID, 1)
                Else
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_ID, 2)
                End If
            Else
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_ID, 2)
            End If
        Next

        ' A value outside 0 to 6 matches no case, so Current_Step_ID stays where it was and only
        ' the caption and log are updated.
        Select Case Current_Pset_Type
            Case 0
                ' This jump to the last step happens even when Current_Job_Status is False and no
                ' tool is aborted.
                Current_Step_ID = Current_Job_Step_Count

                If Current_Job_Status = True Then
                    ' Each hotspot tool name is matched by position against Tool_Name, and that
                    ' position picks one of eight abort routines. For example, hotspot names B
                    ' then A with Tool_Name A, B call Abort_Assembly_2 and then Abort_Assembly_1.
                    For Tool_Array_Index = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                        ' Tool_Index stays -1 when no name matches or the lookup throws, so
                        ' nothing is aborted in that case. If a name appears twice, the last
                        ' match wins.
                        Tool_Index = -1

                        Try
                            For Tool_Name_Index = 0 To Tool_Name.Length - 1
                                If Tool_Name(Tool_Name_Index) = Current_Hotspot_Tool_Name_Array(Tool_Array_Index) Then
                                    Tool_Index = Tool_Name_Index
                                End If
                            Next
                        Catch ex As Exception
                        End Try

                        ' Indices 0 to 7 map one to one onto Abort_Assembly_1 to Abort_Assembly_8.
                        ' A match at index 8 or higher aborts nothing, just like -1.
                        Select Case Tool_Index
                            Case 0
                                Abort_Assembly_1()
                            Case 1
                                Abort_Assembly_2()
                            Case 2
                                Abort_Assembly_3()
                            Case 3
                                Abort_Assembly_4()
                            Case 4
                                Abort_Assembly_5()
                            Case 5
                                Abort_Assembly_6()
                            Case 6
                                Abort_Assembly_7()
                            Case 7
                                Abort_Assembly_8()
                        End Select
                    Next
                End If

            Case 1
                ' Only the confirm branch disables Confirm_Timer, so its Tick handler no longer
                ' runs after the abort.
                Confirm_Timer.Enabled = False

                Dim AT1_result_array(7) As String

                ' A blank or missing result ID is read from the database for the step that was
                ' active. This must run before Current_Step_ID is moved to the last step below, or
                ' the lookup would use the wrong step. Every later branch repeats the same
                ' pattern.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                ' Slots 0 to 3 and the last slot, which holds the redo count, are laid out alike
                ' in every branch. Slot 4 carries the type for this kind of step, and the
                ' remaining slots stay blank on an abort.
                AT1_result_array(0) = Current_Pset_Result_ID
                AT1_result_array(1) = Format(Now, "")
                AT1_result_array(2) = User_Name
                AT1_result_array(3) = Current_Job_Code
                AT1_result_array(4) = CStr(Current_Pset_Confirm_Type)
                AT1_result_array(5) = ""
                AT1_result_array(6) = ""
                AT1_result_array(7) = CStr(Current_Pset_Redo_Count)

                ' The row is stored before Current_Step_ID and Current_Step_Data change, so it
                ' describes the interrupted step.
                Store_Pset02_Data_To_DataTable(AT1_result_array)

                Current_Step_ID = Current_Job_Step_Count

                ' A confirm type outside 0 to 3 leaves Current_Step_Data with its previous value.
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

                ' BackgroundWorker.RunWorkerAsync throws on a busy worker, so the call is guarded.
                ' If a run from an earlier step is still going, this abort starts no second run
                ' and queues none.
                If Pset_Finish_BackgroundWorker.IsBusy = False Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 2
                ' The data-input branch needs nine slots because it also records
                ' Current_Pset_Data_Name in slot 5.
                Dim AT2_result_array(8) As String

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                AT2_result_array(0) = Current_Pset_Result_ID
                AT2_result_array(1) = Format(Now, "")
                AT2_result_array(2) = User_Name
                AT2_result_array(3) = Current_Job_Code
                AT2_result_array(4) = CStr(Current_Pset_Data_In_Type)
                AT2_result_array(5) = Current_Pset_Data_Name
                AT2_result_array(6) = ""
                AT2_result_array(7) = ""
                AT2_result_array(8) = CStr(Current_Pset_Redo_Count)

                Store_Pset03_Data_To_DataTable(AT2_result_array)

                Current_Step_ID = Current_Job_Step_Count

                ' Whatever the operator had typed into Data_In_TextEdit when the abort came
                ' becomes the step data.
                Current_Step_Data = Data_In_TextEdit.Text

                If Pset_Finish_BackgroundWorker.IsBusy = False Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 3
                Dim AT3_result_array(7) As String

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                AT3_result_array(0) = Current_Pset_Result_ID
                AT3_result_array(1) = Format(Now, "")
                AT3_result_array(2) = User_Name
                AT3_result_array(3) = Current_Job_Code
                AT3_result_array(4) = CStr(Current_Pset_Output_Type)
                AT3_result_array(5) = ""
                AT3_result_array(6) = ""
                AT3_result_array(7) = CStr(Current_Pset_Redo_Count)

                Store_Pset04_Data_To_DataTable(AT3_result_array)

                Current_Step_ID = Current_Job_Step_Count

                ' Output types 0, 2 and 4 clear the step data, types 1 and 3 load a resource
                ' string, and any other value keeps the previous text.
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

                If Pset_Finish_BackgroundWorker.IsBusy = False Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 4
                Dim AT4_result_array(7) As String

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                AT4_result_array(0) = Current_Pset_Result_ID
                AT4_result_array(1) = Format(Now, "")
                AT4_result_array(2) = User_Name
                AT4_result_array(3) = Current_Job_Code
                AT4_result_array(4) = CStr(Current_Pset_IO_Type)
                AT4_result_array(5) = ""
                AT4_result_array(6) = ""
                AT4_result_array(7) = CStr(Current_Pset_Redo_Count)

                Store_Pset05_Data_To_DataTable(AT4_result_array)

                Current_Step_ID = Current_Job_Step_Count

                ' Both IO types clear the step data, and any other value keeps it.
                Select Case Current_Pset_IO_Type
                    Case 0
                        Current_Step_Data = ""
                    Case 1
                        Current_Step_Data = ""
                End Select

                If Pset_Finish_BackgroundWorker.IsBusy = False Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 5
                Dim AT5_result_array(7) As String

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                AT5_result_array(0) = Current_Pset_Result_ID
                AT5_result_array(1) = Format(Now, "")
                AT5_result_array(2) = User_Name
                AT5_result_array(3) = Current_Job_Code
                AT5_result_array(4) = CStr(Current_Pset_Pick_Light_Type)
                AT5_result_array(5) = ""
                AT5_result_array(6) = ""
                AT5_result_array(7) = CStr(Current_Pset_Redo_Count)

                Store_Pset06_Data_To_DataTable(AT5_result_array)

                Current_Step_ID = Current_Job_Step_Count

                ' Only pick-light type 0 builds the step data from the bit selection and the
                ' count. Other types keep the previous text.
                If Current_Pset_Pick_Light_Type = 0 Then
                    Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString() & "" & Current_Pset_Pick_Light_Count.ToString() & ""
                End If

                If Pset_Finish_BackgroundWorker.IsBusy = False Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 6
                ' The vision branch needs eleven slots, with the device name in slot 4 and the
                ' action type in slot 5.
                Dim AT6_result_array(10) As String

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                AT6_result_array(0) = Current_Pset_Result_ID
                AT6_result_array(1) = Format(Now, "")
                AT6_result_array(2) = User_Name
                AT6_result_array(3) = Current_Job_Code
                AT6_result_array(4) = Current_Pset_Device_Name
                AT6_result_array(5) = Current_Pset_Vision_Act_Type.ToString()
                AT6_result_array(6) = ""
                AT6_result_array(7) = ""
                AT6_result_array(8) = ""
                AT6_result_array(9) = ""
                AT6_result_array(10) = CStr(Current_Pset_Redo_Count)

                Store_Pset07_Data_To_DataTable(AT6_result_array)

                Current_Step_ID = Current_Job_Step_Count

                ' Only vision action type 0 clears the step data, and other types keep it.
                If Current_Pset_Vision_Act_Type = 0 Then
                    Current_Step_Data = ""
                End If

                If Pset_Finish_BackgroundWorker.IsBusy = False Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

        End Select

        ' This runs after the Select, so the caption shows Current_Step_ID already moved to the
        ' last step, for example 5 with a count of 5.
        Step_GridView.ViewCaption = "" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()

        ' Any failure while building or writing the log line is swallowed, including a logger that
        ' is Nothing, so the handler still returns normally.
        Try
            logger.Info(Trim(Current_User_Name) & "" & Current_Job_ID.ToString() & "" & Current_Job_Abort_Type.ToString())
        Catch ex As Exception
        End Try

    End Sub

#End Region


End Class
