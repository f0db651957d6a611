' Aborts the running job from the runtime form. It raises the abort flag, records the aborting
' user, and gives every step from the current one to the last an abort status. It then closes out
' the active step according to Current_Pset_Type. For types 1 to 6 it fills a string array, passes
' it to the matching Store_PsetNN_Data_To_DataTable method, moves Current_Step_ID to the last
' step, sets Current_Step_Data and starts Pset_Finish_BackgroundWorker; type 0 calls
' Abort_Assembly_4 instead. The grid caption is rebuilt last from the resulting job and step
' values.
Imports System.Globalization
Imports System.IO.Ports
Imports TELVIRIX.SubSystem
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.Spreadsheet
Imports System.Net.Sockets
Imports System.ServiceProcess
Imports System.Timers
Imports DevExpress.XtraTreeList.Nodes
Imports System.Text
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraCharts
Imports System.Drawing.Drawing2D
Imports TELVIRIX.Server_Code
Imports DevExpress.XtraEditors.Container
Imports System.Data.SQLite
Imports System.Collections.Concurrent
Imports TELVIRIX.Logger
Imports System.Net.Mail
Imports MyHotSpot.Functions

Partial Public Class Standard_Runtime : Inherits DevExpress.XtraEditors.XtraForm

 ''' <summary>
 ''' sender and e are never read, so any handler with an EventArgs signature can call this.
 ''' </summary>
 Private Sub Tool_4_Job_Aborted_Display(ByVal sender As Object, ByVal e As EventArgs)
  Dim Job_Aborted_Loop As Integer

  Abort_Signal = True
  ' Copies the logged-in identity into the Current_User_* fields at the moment of the abort.
  Current_User_Name = User_Name
  Current_User_Role = User_Role
  Current_User_Level = User_Level

  ' The range is inclusive: with Current_Step_ID 3 and Current_Job_Step_Count 5, steps 3, 4 and 5
  ' are rewritten. If the current step is already past the count, the loop runs zero times.
  For Job_Aborted_Loop = Current_Step_ID To Current_Job_Step_Count
    ' A step gets status 1 only when Last_Next_Data_Reserve is set and its stored status is
    ' nonzero. Every other step gets status 2.
    If Last_Next_Data_Reserve Then
      If Read_Step_Status(Current_Job_ID, Job_Aborted_Loop) <> 0 Then
        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Job_Aborted_Loop, 1)
      Else
        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Job_Aborted_Loop, 2)
      End If
    Else
      Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Job_Aborted_Loop, 2)
    End If
  Next

  ' A type outside 0 to 6 matches no case, so no result row is stored and Current_Step_ID keeps
  ' its value for the caption.
  Select Case Current_Pset_Type
    Case 0
      ' The step is moved to the last step before Abort_Assembly_4 runs, so that call sees the job
      ' as being at its final step.
      Current_Step_ID = Current_Job_Step_Count
      Abort_Assembly_4()

    Case 1
      ' Only type 1 stops Pset_Timer here.
      Pset_Timer.Enabled = False
      ' VB array bounds are inclusive, so this gives eight slots, 0 to 7; the redo count goes in
      ' the last slot.
      Dim Pset02_Data(7) As String
      ' A Nothing or whitespace-only result ID is looked up using the aborted step's ID. This must
      ' happen before Current_Step_ID is overwritten below.
      If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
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
      Current_Step_ID = Current_Job_Step_Count

      ' A confirm type other than 0 to 3 leaves Current_Step_Data at its previous value.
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

      ' RunWorkerAsync throws InvalidOperationException while the worker is running. If it is
      ' busy, this abort starts no second run.
      If Not Pset_Finish_BackgroundWorker.IsBusy Then
        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
      End If

    Case 2
      ' Nine slots, 0 to 8. Indexes 4 and 5 carry the data-in type and data name, which pushes the
      ' redo count to index 8.
      Dim Pset03_Data(8) As String
      If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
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
      ' For this type, the step data is whatever text the memo editor currently holds.
      Current_Step_Data = Step_Data_MemoEdit.Text

      If Not Pset_Finish_BackgroundWorker.IsBusy Then
        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
      End If

    Case 3
      Dim Pset04_Data(7) As String
      If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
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

      ' Output types 0, 2 and 4 blank the step data. A value above 4 leaves it unchanged.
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
      Dim Pset05_Data(7) As String
      If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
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

      ' IO types 0 and 1 both clear the step data. Any other value keeps the previous text.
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
      If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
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
          ' The bit select and the count are inserted in that order. For example, bit select 2 and
          ' count 5 put "2" and then "5" into the text.
          Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString() & "" & Current_Pset_Pick_Light_Count.ToString() & ""
      End Select

      If Not Pset_Finish_BackgroundWorker.IsBusy Then
        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
      End If

    Case 6
      ' Eleven slots, 0 to 10. The device name and vision action type sit at 4 and 5, and the redo
      ' count is at 10.
      Dim Pset07_Data(10) As String
      If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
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

      Select Case Current_Pset_Vision_Act_Type
        Case 0
          Current_Step_Data = ""
      End Select

      If Not Pset_Finish_BackgroundWorker.IsBusy Then
        Pset_Finish_BackgroundWorker.RunWorkerAsync("")
      End If
  End Select

  ' After any case from 0 to 6, Current_Step_ID equals the step count. A 5-step job therefore
  ' shows 5 in both step positions of the caption.
  Job_Display_GridView.ViewCaption = "" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()
 End Sub

End Class
