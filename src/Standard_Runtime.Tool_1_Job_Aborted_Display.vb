' Handles an aborted job on tool 1 by setting Abort_Signal, copying the logged-in user into the
' Current_User fields, and writing a status for every step from the current step through the last
' one. It then branches on Current_Pset_Type: type 0 may abort the assembly run, while types 1 to
' 6 each build a string array, store it through the matching Store_PsetNN_Data_To_DataTable call,
' set Current_Step_Data, and start Pset_Finish_BackgroundWorker. All of this works on form-level
' fields, and the order matters: the step loop and the result-ID lookup both read Current_Step_ID
' before each branch moves it to the last step.
Imports DevExpress.XtraEditors
Imports System.Data.SQLite
Imports System.Globalization
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.NetworkInformation
Imports DevExpress.XtraEditors.ButtonPanel
Imports System.Drawing.Printing
Imports Sygole.HFReader
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Svg


Partial Public Class Standard_Runtime
    Inherits XtraForm

    Private Sub Tool_1_Job_Aborted_Display(sender As Object, e As EventArgs)
        ' The CType throws InvalidCastException when the sender is not an Object array, so callers
        ' must raise this handler with an array as the sender.
        Dim Abort_Args As Object() = CType(sender, Object())

        'Store Abort Data
        Abort_Signal = True

        ' These copies are taken before any step or result data is written.
        Current_User_Name = User_Name
        Current_User_Role = User_Role
        Current_User_Level = User_Level

        'Update All Incomplete Steps of Current Job
        Dim Start_Step As Integer
        ' Both bounds are inclusive, so with Current_Step_ID 3 and Current_Job_Step_Count 5, steps
        ' 3, 4 and 5 are updated; if the current step is past the count, the loop does nothing.
        For Start_Step = Current_Step_ID To Current_Job_Step_Count
            ' Only when Last_Next_Data_Reserve is True does the existing status decide between 1
            ' and 2; otherwise every remaining step gets status 2.
            If Last_Next_Data_Reserve = True Then
                If Read_Step_Status(Current_Job_ID, Start_Step) <> 0 Then
                    'Change Step Status to Aborted
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Start_Step, 1)
                Else
                    ' Read_Step_Status returned 0 for this step.
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Start_Step, 2)
                End If
            Else
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Start_Step, 2)
            End If
        Next

        'Store data to Result Database
        Select Case Current_Pset_Type
            Case 0
                ' Type 0 writes no result row and does not start the finish worker.
                Current_Step_ID = Current_Job_Step_Count

                'Abort Assembly Execution
                If Current_Job_Status Then
                    ' Abort_Assembly_1 runs only when Current_Job_Status is True.
                    Abort_Assembly_1()
                End If

            Case 1
                ' Only the type 1 branch stops this timer.
                Timer_Running_VF.Enabled = False

                ' An upper bound of 7 gives eight slots, 0 to 7, with the redo count in the last
                ' slot.
                Dim Pset02_Data(7) As String
                ' VB's Or evaluates both sides, but Trim of Nothing returns an empty string, so a
                ' missing ID still leads to the database lookup rather than an exception. The
                ' lookup uses Current_Step_ID before it is overwritten below.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Pset02_Data(0) = Current_Pset_Result_ID
                Pset02_Data(1) = Format(Now, "")
                Pset02_Data(2) = User_Name
                Pset02_Data(3) = Current_Job_Code
                Pset02_Data(4) = CStr(Current_Pset_Confirm_Type)
                Pset02_Data(5) = ""
                Pset02_Data(6) = ""
                Pset02_Data(7) = CStr(Current_Pset_Redo_Count)
                Store_Pset02_Data_To_DataTable(Pset02_Data)

                ' From here on the step ID points at the last step, which the status label shows
                ' at the end.
                Current_Step_ID = Current_Job_Step_Count

                ' A confirm type outside 0 to 3 leaves Current_Step_Data as it was.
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

                ' RunWorkerAsync throws if the worker is already running, so while it is busy this
                ' abort starts no second finish run.
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 2
                ' Nine slots, 0 to 8, because this type also stores the data name in slot 5.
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
                ' For this type the step data is whatever text the memo editor currently holds.
                Current_Step_Data = MemoEdit_Step_Data.Text

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 3
                ' Eight slots, with the output type in slot 4 and the redo count in slot 7.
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

                ' An output type outside 0 to 4 leaves Current_Step_Data unchanged.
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
                ' Eight slots, with the IO type in slot 4 and the redo count in slot 7.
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

                ' Any IO type other than 0 or 1 leaves the step data unchanged.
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
                ' Same eight-slot layout, with the pick light type in slot 4.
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
                        ' Builds the step data from the selected bit and the pick count; other
                        ' pick light types leave it unchanged.
                        Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString() & "" & Current_Pset_Pick_Light_Count.ToString() & ""
                End Select

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 6
                ' Eleven slots, 0 to 10, because this type stores the device name and the vision
                ' action type as well.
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

                ' Only vision action type 0 resets the step data.
                Select Case Current_Pset_Vision_Act_Type
                    Case 0
                        Current_Step_Data = ""
                End Select

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

        End Select

        ' For pset types 0 to 6 the step ID shown here equals the step count; for any other type
        ' no row is stored, no worker starts, and the label keeps the step ID from before the
        ' abort.
        Job_Status_Label.Text = "" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()

    End Sub
End Class
