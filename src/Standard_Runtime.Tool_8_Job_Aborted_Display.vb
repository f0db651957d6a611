' Handles an abort of the running job on this runtime form. It first sets the abort flag and
' copies the login fields into the current-user fields. It then writes a status for every step
' from the current one to the last. Next it branches on the current step's Pset type: type 0 may
' call Abort_Assembly_8, and types 1 to 6 save an eight-to-eleven-field record through the
' matching Store_PsetNN routine and start the shared finish worker. Every branch moves the step
' pointer to the last step, and the grid caption is rebuilt from that pointer at the end.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Resources
Imports DevExpress.XtraBars.Navigation
Imports Sygole.HFReader
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors


Partial Public Class Standard_Runtime
    Inherits XtraForm

#Region "Standard_User"
#End Region

#Region "Current_Step"

#End Region

    ''' <summary>
    ''' Event-style handler that ends the current job early. The caption it builds reflects the step
    ''' pointer after any branch has moved it.
    ''' </summary>
    Private Sub Tool_8_Job_Aborted_Display(sender As Object, e As EventArgs)
        Dim objs As Object()
        ' CType raises InvalidCastException unless the sender really is an Object array.
        objs = CType(sender, Object())
        ' The abort flag is raised before any step status or record is written.
        Abort_Signal = True
        Current_User_Name = User_Name
        Current_User_Role = User_Role
        Current_User_Level = User_Level
        Dim Step_Index As Integer
        Dim Selected_Step_ID As Integer
        ' Keeps the starting step in a separate variable, because Current_Step_ID is overwritten
        ' with the last step further down.
        Selected_Step_ID = Current_Step_ID

        ' The range is inclusive. Current step 3 of 5 updates steps 3, 4 and 5, and a start past
        ' the count updates nothing.
        For Step_Index = Selected_Step_ID To Current_Job_Step_Count
            ' With Last_Next_Data_Reserve set, a step whose stored status reads nonzero gets
            ' status 1 and any other step gets 2. Without it, every remaining step gets 2.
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

        ' A Pset type outside 0 to 6 matches no case, so Current_Step_ID keeps its original value
        ' in the caption.
        Select Case Current_Pset_Type
            Case 0
                Current_Step_ID = Current_Job_Step_Count
                ' Abort_Assembly_8 runs only when Current_Job_Status is true. The step pointer is
                ' moved either way.
                If Current_Job_Status Then
                    Abort_Assembly_8()
                End If
            Case 1
                ' Only the type 1 branch stops this confirm timer.
                Pset_Type01_Confirm_Timer.Enabled = False
                ' A bound of 7 gives eight slots, 0 to 7: result ID, timestamp, user, job code,
                ' type value, "NA", "Next_Unload" and redo count.
                Dim Dynamic_Pdef_Data(7) As String
                ' VB's Trim returns an empty string for Nothing, so a missing ID and a blank ID
                ' both lead to the database lookup.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    ' The lookup must run while Current_Step_ID still holds the aborted step,
                    ' before it is set to the last step below.
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Dynamic_Pdef_Data(0) = Current_Pset_Result_ID
                ' A 24-hour timestamp with seconds, for example 2-digit month and day separated by
                ' hyphens.
                Dynamic_Pdef_Data(1) = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
                Dynamic_Pdef_Data(2) = User_Name
                Dynamic_Pdef_Data(3) = Current_Job_Code
                Dynamic_Pdef_Data(4) = Current_Pset_Confirm_Type
                Dynamic_Pdef_Data(5) = "NA"
                Dynamic_Pdef_Data(6) = "Next_Unload"
                Dynamic_Pdef_Data(7) = Current_Pset_Redo_Count
                Store_Pset02_Data_To_DataTable(Dynamic_Pdef_Data)
                Current_Step_ID = Current_Job_Step_Count
                ' A confirm type other than 0 to 3 leaves Current_Step_Data unchanged from the
                ' previous step.
                Select Case Current_Pset_Confirm_Type
                    Case 0
                        Current_Step_Data = rm.GetString("Confirm_Type_0_Message", CultureInfo)
                    Case 1
                        Current_Step_Data = rm.GetString("Confirm_Type_1_Message", CultureInfo)
                    Case 2
                        Current_Step_Data = rm.GetString("Confirm_Type_2_Message", CultureInfo)
                    Case 3
                        Current_Step_Data = rm.GetString("Confirm_Type_3_Message", CultureInfo)
                End Select
                ' RunWorkerAsync throws if the worker is already running, so a busy worker skips
                ' this start rather than failing.
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("AVCON")
                End If
            Case 2
                ' Bound 8 gives nine slots. The data-in type and data name fill slots 4 and 5,
                ' which pushes the fixed markers to 6 and 7.
                Dim Dynamic_Pdef_Data(8) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Dynamic_Pdef_Data(0) = Current_Pset_Result_ID
                Dynamic_Pdef_Data(1) = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
                Dynamic_Pdef_Data(2) = User_Name
                Dynamic_Pdef_Data(3) = Current_Job_Code
                Dynamic_Pdef_Data(4) = Current_Pset_Data_In_Type
                Dynamic_Pdef_Data(5) = Current_Pset_Data_Name
                Dynamic_Pdef_Data(6) = "NA"
                Dynamic_Pdef_Data(7) = "Next_Unload"
                Dynamic_Pdef_Data(8) = Current_Pset_Redo_Count
                Store_Pset03_Data_To_DataTable(Dynamic_Pdef_Data)
                Current_Step_ID = Current_Job_Step_Count
                ' The step text is the current contents of the memo editor rather than a resource
                ' string.
                Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("AVCON")
                End If
            Case 3
                Dim Dynamic_Pdef_Data(7) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Dynamic_Pdef_Data(0) = Current_Pset_Result_ID
                Dynamic_Pdef_Data(1) = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
                Dynamic_Pdef_Data(2) = User_Name
                Dynamic_Pdef_Data(3) = Current_Job_Code
                Dynamic_Pdef_Data(4) = Current_Pset_Output_Type
                Dynamic_Pdef_Data(5) = "NA"
                Dynamic_Pdef_Data(6) = "Next_Unload"
                Dynamic_Pdef_Data(7) = Current_Pset_Redo_Count
                Store_Pset04_Data_To_DataTable(Dynamic_Pdef_Data)
                Current_Step_ID = Current_Job_Step_Count
                ' Types 0, 2 and 4 use fixed literals, while 1 and 3 come from the resource
                ' manager for the current culture.
                Select Case Current_Pset_Output_Type
                    Case 0
                        Current_Step_Data = "Disabled"
                    Case 1
                        Current_Step_Data = rm.GetString("Output_Type_1_Message", CultureInfo)
                    Case 2
                        Current_Step_Data = "Output_Type_2"
                    Case 3
                        Current_Step_Data = rm.GetString("Output_Type_3_Message", CultureInfo)
                    Case 4
                        Current_Step_Data = "Output_Type_4"
                End Select
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("AVCON")
                End If
            Case 4
                Dim Dynamic_Pdef_Data(7) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Dynamic_Pdef_Data(0) = Current_Pset_Result_ID
                Dynamic_Pdef_Data(1) = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
                Dynamic_Pdef_Data(2) = User_Name
                Dynamic_Pdef_Data(3) = Current_Job_Code
                Dynamic_Pdef_Data(4) = Current_Pset_IO_Type
                Dynamic_Pdef_Data(5) = "NA"
                Dynamic_Pdef_Data(6) = "Next_Unload"
                Dynamic_Pdef_Data(7) = Current_Pset_Redo_Count
                Store_Pset05_Data_To_DataTable(Dynamic_Pdef_Data)
                Current_Step_ID = Current_Job_Step_Count
                ' Only IO types 0 and 1 set the step text.
                Select Case Current_Pset_IO_Type
                    Case 0
                        Current_Step_Data = "IO_Type_0"
                    Case 1
                        Current_Step_Data = "IO_Type_1"
                End Select
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("AVCON")
                End If
            Case 5
                Dim Dynamic_Pdef_Data(7) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Dynamic_Pdef_Data(0) = Current_Pset_Result_ID
                Dynamic_Pdef_Data(1) = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
                Dynamic_Pdef_Data(2) = User_Name
                Dynamic_Pdef_Data(3) = Current_Job_Code
                Dynamic_Pdef_Data(4) = Current_Pset_Pick_Light_Type
                Dynamic_Pdef_Data(5) = "NA"
                Dynamic_Pdef_Data(6) = "Next_Unload"
                Dynamic_Pdef_Data(7) = Current_Pset_Redo_Count
                Store_Pset06_Data_To_DataTable(Dynamic_Pdef_Data)
                Current_Step_ID = Current_Job_Step_Count
                Select Case Current_Pset_Pick_Light_Type
                    Case 0
                        ' Bit select 3 and count 2 produce "Pick_Light(3,2)". Other pick-light
                        ' types leave the text unchanged.
                        Current_Step_Data = "Pick_Light(" & Current_Pset_Pick_Light_Bit_Select.ToString & "," & Current_Pset_Pick_Light_Count.ToString & ")"
                End Select
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("AVCON")
                End If
            Case 6
                ' Bound 10 gives eleven slots: device name, vision action type and two "Disabled"
                ' markers sit ahead of "NA", "Next_Unload" and the redo count.
                Dim Dynamic_Pdef_Data(10) As String
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Dynamic_Pdef_Data(0) = Current_Pset_Result_ID
                Dynamic_Pdef_Data(1) = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")
                Dynamic_Pdef_Data(2) = User_Name
                Dynamic_Pdef_Data(3) = Current_Job_Code
                Dynamic_Pdef_Data(4) = Current_Pset_Device_Name
                ' The vision action type is stored as text, while the same value drives the Select
                ' below as a number.
                Dynamic_Pdef_Data(5) = Current_Pset_Vision_Act_Type.ToString
                Dynamic_Pdef_Data(6) = "Disabled"
                Dynamic_Pdef_Data(7) = "Disabled"
                Dynamic_Pdef_Data(8) = "NA"
                Dynamic_Pdef_Data(9) = "Next_Unload"
                Dynamic_Pdef_Data(10) = Current_Pset_Redo_Count
                Store_Pset07_Data_To_DataTable(Dynamic_Pdef_Data)
                Current_Step_ID = Current_Job_Step_Count
                Select Case Current_Pset_Vision_Act_Type
                    Case 0
                        Current_Step_Data = "NA"
                End Select
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("AVCON")
                End If
        End Select

        ' For job 12 named "A" with 5 steps, an aborted typed step shows "Job ID : 12 | Job Name :
        ' A | Step : 5 / 5".
        Job_Display_GridView.ViewCaption = "Job ID : " & Current_Job_ID.ToString & " | Job Name : " & Current_Job_Name & " | Step : " & Current_Step_ID.ToString & " / " & Current_Job_Step_Count.ToString
    End Sub

End Class
