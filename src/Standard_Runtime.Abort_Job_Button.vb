' Handles the abort tile click on the runtime form by raising the abort flag, copying the
' signed-in user into the current-user fields and re-marking every remaining step of the current
' job. It then branches on the current Pset type. Type 0 matches each hotspot tool name against
' Tool_Name and calls the abort routine for that tool's position. Types 1 to 6 fill a string array
' with the result ID, timestamp, user, job code and type-specific fields, store it, set the step
' text and start the finish worker if it is idle. Each handled type moves Current_Step_ID to the
' job's step count before the final log line.
Imports System

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner

Imports HslCommunication
Imports HslCommunication.Profinet
Imports HslCommunication.Profinet.Keyence
Imports HslCommunication.Profinet.Omron
Imports System.Data.SQLite
Imports System.Globalization
Imports TELVIRIX.MyEnum

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Runs on the UI thread from the tile item click. It reads and overwrites shared form state,
    ''' including Current_Step_ID, Current_Step_Data and Current_Pset_Result_ID.
    ''' </summary>
    Private Sub Abort_Job_SimpleButton_Click(sender As Object, e As EventArgs) Handles Abort_Job_Button_TileItem.ItemClick

    Dim Assembly_Index As Integer
    ' Raised first, before any step status is changed or the finish worker is started.
    Abort_Signal = True 'The abort control flag
    Current_User_Name = User_Name
    Current_User_Role = User_Role
    Current_User_Level = User_Level

    ' The bounds are inclusive, so a current step of 3 and a count of 5 touch steps 3, 4 and 5. If
    ' the current step is already past the count, no step is changed.
    For Step_Index As Integer = Current_Step_ID To Current_Job_Step_Count
        ' With Last_Next_Data_Reserve set, a step whose stored status is nonzero gets status 1 and
        ' all others get 2. Without it, every remaining step gets 2.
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

    Select Case Current_Pset_Type
        Case 0
            ' This runs even when Current_Job_Status is false, so the step ID reaches the count
            ' whether or not any assembly is aborted.
            Current_Step_ID = Current_Job_Step_Count
            If Current_Job_Status Then
                For Tool_Array_Index As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                    ' Reset for each hotspot tool. When no name matches, the index stays -1 and
                    ' nothing is aborted. When several match, the last match wins.
                    Assembly_Index = -1
                    ' An exception here is swallowed, and Assembly_Index keeps the last match
                    ' found before the failure, or -1.
                    Try
                        For Tool_Index As Integer = 0 To Tool_Name.Length - 1
                            If Tool_Name(Tool_Index) = Current_Hotspot_Tool_Name_Array(Tool_Array_Index) Then
                                Assembly_Index = Tool_Index
                            End If
                        Next
                    Catch ex As Exception
                    End Try

                    ' Positions 0 to 7 map to Abort_Assembly_1 to Abort_Assembly_8, so a tool
                    ' found at position 2 calls Abort_Assembly_3. A position of -1 or 8 and above
                    ' calls nothing.
                    Select Case Assembly_Index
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
            ' This is the only branch that disables a timer, and it does so before the abort
            ' record is built.
            Pset_Type02_Timer.Enabled = False
            Dim Pset02_Data(7) As String
            ' The fallback lookup uses Current_Step_ID before it is overwritten with the step
            ' count below. Moving that assignment above this line would fetch the wrong step's
            ' result ID.
            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            End If
            ' Slots 0 to 3 hold result ID, timestamp, user and job code. Slot 4 holds the
            ' type-specific value, slots 5 and 6 hold fixed strings, and slot 7 holds the redo
            ' count. The other Pset arrays follow the same pattern with extra fields.
            Pset02_Data(0) = Current_Pset_Result_ID
            Pset02_Data(1) = Format(Now, "String_19536")
            ' Uses User_Name directly, the same value just copied into Current_User_Name.
            Pset02_Data(2) = User_Name
            Pset02_Data(3) = Current_Job_Code
            Pset02_Data(4) = CStr(Current_Pset_Confirm_Type)
            Pset02_Data(5) = "String_893702"
            Pset02_Data(6) = "String_269474"
            Pset02_Data(7) = CStr(Current_Pset_Redo_Count)
            Store_Pset02_Data_To_DataTable(Pset02_Data)

            Current_Step_ID = Current_Job_Step_Count
            ' Confirm types 0 to 3 each pick a localized resource string. Any other value leaves
            ' Current_Step_Data as it was before the abort.
            Select Case Current_Pset_Confirm_Type
                Case 0
                    Current_Step_Data = rm.GetString("String_24202", CultureInfo)
                Case 1
                    Current_Step_Data = rm.GetString("String_24240", CultureInfo)
                Case 2
                    Current_Step_Data = rm.GetString("String_24278", CultureInfo)
                Case 3
                    Current_Step_Data = rm.GetString("String_24316", CultureInfo)
            End Select
            ' RunWorkerAsync throws if the worker is already running. When it is busy, this abort
            ' does not queue the finish work a second time.
            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                Pset_Finish_BackgroundWorker.RunWorkerAsync("String_13632")
            End If

        Case 2
            ' Nine slots, because this type also stores the data name, which moves the fixed
            ' strings and redo count down one place.
            Dim Pset03_Data(8) As String
            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            End If
            Pset03_Data(0) = Current_Pset_Result_ID
            Pset03_Data(1) = Format(DateTime.Now, "String_19536")
            Pset03_Data(2) = User_Name
            Pset03_Data(3) = Current_Job_Code
            Pset03_Data(4) = CStr(Current_Pset_Data_In_Type)
            Pset03_Data(5) = Current_Pset_Data_Name
            Pset03_Data(6) = "String_893702"
            Pset03_Data(7) = "String_269474"
            Pset03_Data(8) = CStr(Current_Pset_Redo_Count)
            Store_Pset03_Data_To_DataTable(Pset03_Data)

            Current_Step_ID = Current_Job_Step_Count
            ' The step data is whatever text is in the memo editor at the moment of the abort.
            Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                Pset_Finish_BackgroundWorker.RunWorkerAsync("String_13632")
            End If

        Case 3
            Dim Pset04_Data(7) As String
            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            End If
            Pset04_Data(0) = Current_Pset_Result_ID
            Pset04_Data(1) = Format(Now, "String_19536")
            Pset04_Data(2) = User_Name
            Pset04_Data(3) = Current_Job_Code
            Pset04_Data(4) = CStr(Current_Pset_Output_Type)
            Pset04_Data(5) = "String_893702"
            Pset04_Data(6) = "String_269474"
            Pset04_Data(7) = CStr(Current_Pset_Redo_Count)
            Store_Pset04_Data_To_DataTable(Pset04_Data)

            Current_Step_ID = Current_Job_Step_Count
            ' Output types 0 to 4 are handled, some with fixed strings and some with localized
            ' ones. Other values keep the previous step data.
            Select Case Current_Pset_Output_Type
                Case 0
                    Current_Step_Data = "String_18974"
                Case 1
                    Current_Step_Data = rm.GetString("String_24354", CultureInfo)
                Case 2
                    Current_Step_Data = "String_893726"
                Case 3
                    Current_Step_Data = rm.GetString("String_24392", CultureInfo)
                Case 4
                    Current_Step_Data = "String_337502"
            End Select
            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                Pset_Finish_BackgroundWorker.RunWorkerAsync("String_13632")
            End If

        Case 4
            Dim Pset05_Data(7) As String
            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            End If
            Pset05_Data(0) = Current_Pset_Result_ID
            Pset05_Data(1) = Format(Now, "String_19536")
            Pset05_Data(2) = User_Name
            Pset05_Data(3) = Current_Job_Code
            Pset05_Data(4) = CStr(Current_Pset_IO_Type)
            Pset05_Data(5) = "String_893702"
            Pset05_Data(6) = "String_269474"
            Pset05_Data(7) = CStr(Current_Pset_Redo_Count)
            Store_Pset05_Data_To_DataTable(Pset05_Data)

            Current_Step_ID = Current_Job_Step_Count
            Select Case Current_Pset_IO_Type
                Case 0
                    Current_Step_Data = "String_893736"
                Case 1
                    Current_Step_Data = "String_893760"
            End Select
            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                Pset_Finish_BackgroundWorker.RunWorkerAsync("String_13632")
            End If

        Case 5
            Dim Pset06_Data(7) As String
            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            End If
            Pset06_Data(0) = Current_Pset_Result_ID
            Pset06_Data(1) = Format(DateTime.Now, "String_19536")
            Pset06_Data(2) = User_Name
            Pset06_Data(3) = Current_Job_Code
            Pset06_Data(4) = CStr(Current_Pset_Pick_Light_Type)
            Pset06_Data(5) = "String_893702"
            Pset06_Data(6) = "String_269474"
            Pset06_Data(7) = CStr(Current_Pset_Redo_Count)
            Store_Pset06_Data_To_DataTable(Pset06_Data)

            Current_Step_ID = Current_Job_Step_Count
            Select Case Current_Pset_Pick_Light_Type
                Case 0
                    ' Builds the text from the selected bit and the pick count, placed between
                    ' fixed pieces. Only light type 0 sets step data.
                    Current_Step_Data = "String_893786" & Current_Pset_Pick_Light_Bit_Select.ToString() & "String_11328" & Current_Pset_Pick_Light_Count.ToString() & "String_893814"
            End Select
            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                Pset_Finish_BackgroundWorker.RunWorkerAsync("String_13632")
            End If

        Case 6
            ' Eleven slots: device name and vision action type take slots 4 and 5, and slots 6 and
            ' 7 are filled with the same fixed string.
            Dim Pset07_Data(10) As String
            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            End If
            Pset07_Data(0) = Current_Pset_Result_ID
            Pset07_Data(1) = Format(Now, "String_19536")
            Pset07_Data(2) = User_Name
            Pset07_Data(3) = Current_Job_Code
            Pset07_Data(4) = Current_Pset_Device_Name
            Pset07_Data(5) = Current_Pset_Vision_Act_Type.ToString()
            Pset07_Data(6) = "String_18974"
            Pset07_Data(7) = "String_18974"
            Pset07_Data(8) = "String_893702"
            Pset07_Data(9) = "String_269474"
            Pset07_Data(10) = CStr(Current_Pset_Redo_Count)
            Store_Pset07_Data_To_DataTable(Pset07_Data)

            Current_Step_ID = Current_Job_Step_Count
            Select Case Current_Pset_Vision_Act_Type
                Case 0
                    Current_Step_Data = "String_893702"
            End Select
            If Not Pset_Finish_BackgroundWorker.IsBusy Then
                Pset_Finish_BackgroundWorker.RunWorkerAsync("String_13632")
            End If
    End Select

    ' Logged after the branch, so the step ID shown is normally the step count. For a Pset type
    ' outside 0 to 6, it is still the step ID from before the abort.
    Logger.Info("String_355850" & Current_Job_ID.ToString() & "String_160238" & Current_Job_Name & "String_586702" & Current_Step_ID.ToString() & "String_376562" & Current_Job_Step_Count.ToString())

    End Sub
End Class
