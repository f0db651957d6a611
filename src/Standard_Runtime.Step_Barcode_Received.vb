' Handles the end of a barcode read on the runtime form. It first turns the pending start status
' into a receive status, then acts on that receive status. Receive codes ending in 1 save the
' manual entry for the current step and hand finishing to Pset_Finish_BackgroundWorker with a
' per-type tag. Codes ending in 2 either abort the assembly once the step counter has passed the
' job's step count, or start the next step with the Thread01 tag. All of this reads and writes
' form-level fields such as Current_Step_ID, Current_Pset_Result_ID and Current_Job_DataTable, so
' the result depends on what earlier steps left in them.
Imports System.Data.SQLite
Imports DevExpress.XtraEditors


Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' The signature matches EventHandler, so the method can serve as an event handler; it has no
    ''' return value and leaves through Exit Sub on every early stop.
    ''' </summary>
    Private Sub Receive_Barcode_Done(sender As Object, e As EventArgs)
        ' When the device type is 1, the handler returns at once and no status, data or worker is
        ' touched.
        If Barcode_Scanner_Device_Type = 1 Then
            Exit Sub
        End If
        ' The mapping drops the hundreds digit by one and turns a final 0 into 1 and a final 1
        ' into 2. For example, 300 gives 201 and 301 gives 202. A start status not listed here
        ' leaves Barcode_Receive_Status at its previous value, and the second Select acts on that
        ' value.
        Select Case Current_Barcode_Start_Status
            Case 200
                Barcode_Receive_Status = 101
            Case 201
                Barcode_Receive_Status = 102
            Case 300
                Barcode_Receive_Status = 201
            Case 301
                Barcode_Receive_Status = 202
            Case 400
                Barcode_Receive_Status = 301
            Case 401
                Barcode_Receive_Status = 302
            Case 500
                Barcode_Receive_Status = 401
            Case 501
                Barcode_Receive_Status = 402
            Case 600
                Barcode_Receive_Status = 501
            Case 601
                Barcode_Receive_Status = 502
            ' 700 and 701 give 601 and 602, which the second Select has no case for, so they reach
            ' Case Else.
            Case 700
                Barcode_Receive_Status = 601
            Case 701
                Barcode_Receive_Status = 602
        End Select
        Select Case Barcode_Receive_Status
            Case 101
                ' If the result id is null, empty or only whitespace, a localized prompt is shown
                ' and the handler exits before anything is stored or the step counter changes.
                If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                    Dim Receive_Barcode_Message_Form As XtraMessageBoxArgs
                    Receive_Barcode_Message_Form = New XtraMessageBoxArgs()
                    Receive_Barcode_Message_Form.Caption = rm.GetString("strMessageShow", CultureInfo)
                    Receive_Barcode_Message_Form.Text = rm.GetString("strBoxCodeEnterFirst", CultureInfo)
                    Receive_Barcode_Message_Form.Buttons = {DialogResult.OK}
                    ' The call blocks until the user presses OK; the returned text is discarded.
                    XtraMessageBox.Show(Receive_Barcode_Message_Form).ToString()
                    Exit Sub
                End If
                ' The step counter is set to the job's step count before the status change, so
                ' step row Current_Job_Step_Count is the one marked 1 in the job table.
                Current_Step_ID = Current_Job_Step_Count
                ' Field order: result id, current time formatted with the localized date pattern,
                ' user, job code, input type, data name, memo text, the literal "Manual", then the
                ' redo count.
                Store_Pset03_Data_To_DataTable(New String() {Current_Pset_Result_ID, Format(Now(), rm.GetString("strDataDateFormate", CultureInfo)), User_Name, Current_Job_Code, Current_Pset_Data_In_Type, Current_Pset_Data_Name, Pset_Type03_Data_MemoEdit.Text, "Manual", Current_Pset_Redo_Count})
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
                Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                ' The tag becomes the worker's DoWork argument; each save case passes its own tag.
                ' RunWorkerAsync raises InvalidOperationException if the worker is still busy.
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Thread03")
            Case 102
                ' A step counter above the count means no steps remain. With a count of 5, a step
                ' of 6 aborts, while a step of 5 starts Thread01.
                If Current_Step_ID > Current_Job_Step_Count Then
                    Abort_Assembly_4()
                    Exit Sub
                End If
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Thread01")
                'start next step
            Case 201
                If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                    Dim Receive_Barcode_Message_Form As XtraMessageBoxArgs
                    Receive_Barcode_Message_Form = New XtraMessageBoxArgs()
                    Receive_Barcode_Message_Form.Caption = rm.GetString("strMessageShow", CultureInfo)
                    Receive_Barcode_Message_Form.Text = rm.GetString("strBoxCodeEnterFirst", CultureInfo)
                    Receive_Barcode_Message_Form.Buttons = {DialogResult.OK}
                    XtraMessageBox.Show(Receive_Barcode_Message_Form).ToString()
                    Exit Sub
                End If
                Current_Step_ID = Current_Job_Step_Count
                ' This record holds IO, pick-light and confirm types instead of memo text, yet
                ' Current_Step_Data below still takes the memo text.
                Store_Pset04_Data_To_DataTable(New String() {Current_Pset_Result_ID, Format(Now(), rm.GetString("strDataDateFormate", CultureInfo)), User_Name, Current_Job_Code, Current_Pset_IO_Type, Current_Pset_Pick_Light_Type, Current_Pset_Confirm_Type.ToString, Current_Pset_Data_Name, "Manual", Current_Pset_Redo_Count})
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
                Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Thread04")
            Case 202
                If Current_Step_ID > Current_Job_Step_Count Then
                    Abort_Assembly_5()
                    Exit Sub
                End If
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Thread01")
                'start next step
            Case 301
                If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                    Dim Receive_Barcode_Message_Form As XtraMessageBoxArgs
                    Receive_Barcode_Message_Form = New XtraMessageBoxArgs()
                    Receive_Barcode_Message_Form.Caption = rm.GetString("strMessageShow", CultureInfo)
                    Receive_Barcode_Message_Form.Text = rm.GetString("strBoxCodeEnterFirst", CultureInfo)
                    Receive_Barcode_Message_Form.Buttons = {DialogResult.OK}
                    XtraMessageBox.Show(Receive_Barcode_Message_Form).ToString()
                    Exit Sub
                End If
                Current_Step_ID = Current_Job_Step_Count
                ' Same nine-field layout as the Pset03 record, with the memo text in seventh
                ' place.
                Store_Pset05_Data_To_DataTable(New String() {Current_Pset_Result_ID, Format(Now(), rm.GetString("strDataDateFormate", CultureInfo)), User_Name, Current_Job_Code, Current_Pset_Data_In_Type, Current_Pset_Data_Name, Pset_Type03_Data_MemoEdit.Text, "Manual", Current_Pset_Redo_Count})
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
                Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Thread05")
            Case 302
                If Current_Step_ID > Current_Job_Step_Count Then
                    Abort_Assembly_6()
                    Exit Sub
                End If
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Thread01")
                'start next step
            Case 401
                If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                    Dim Receive_Barcode_Message_Form As XtraMessageBoxArgs
                    Receive_Barcode_Message_Form = New XtraMessageBoxArgs()
                    Receive_Barcode_Message_Form.Caption = rm.GetString("strMessageShow", CultureInfo)
                    Receive_Barcode_Message_Form.Text = rm.GetString("strBoxCodeEnterFirst", CultureInfo)
                    Receive_Barcode_Message_Form.Buttons = {DialogResult.OK}
                    XtraMessageBox.Show(Receive_Barcode_Message_Form).ToString()
                    Exit Sub
                End If
                Current_Step_ID = Current_Job_Step_Count
                ' Same ten-field layout as the Pset04 record, with no memo text.
                Store_Pset06_Data_To_DataTable(New String() {Current_Pset_Result_ID, Format(Now(), rm.GetString("strDataDateFormate", CultureInfo)), User_Name, Current_Job_Code, Current_Pset_IO_Type, Current_Pset_Pick_Light_Type, Current_Pset_Confirm_Type.ToString, Current_Pset_Data_Name, "Manual", Current_Pset_Redo_Count})
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
                Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Thread06")
            Case 402
                'start next step
                If Current_Step_ID > Current_Job_Step_Count Then
                    ' Each advance code has its own abort routine: 102 goes to 4, 202 to 5, 302 to
                    ' 6, 402 to 7 and 502 to 8.
                    Abort_Assembly_7()
                    Exit Sub
                End If
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Thread01")
            Case 501
                If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim() = "" Then
                    Dim Receive_Barcode_Message_Form As XtraMessageBoxArgs
                    Receive_Barcode_Message_Form = New XtraMessageBoxArgs()
                    Receive_Barcode_Message_Form.Caption = rm.GetString("strMessageShow", CultureInfo)
                    Receive_Barcode_Message_Form.Text = rm.GetString("strBoxCodeEnterFirst", CultureInfo)
                    Receive_Barcode_Message_Form.Buttons = {DialogResult.OK}
                    XtraMessageBox.Show(Receive_Barcode_Message_Form).ToString()
                    Exit Sub
                End If
                Current_Step_ID = Current_Job_Step_Count
                ' The vision action type is inserted after the input type, giving ten fields with
                ' the memo text in eighth place.
                Store_Pset07_Data_To_DataTable(New String() {Current_Pset_Result_ID, Format(Now(), rm.GetString("strDataDateFormate", CultureInfo)), User_Name, Current_Job_Code, Current_Pset_Data_In_Type, Current_Pset_Vision_Act_Type.ToString, Current_Pset_Data_Name, Pset_Type03_Data_MemoEdit.Text, "Manual", Current_Pset_Redo_Count})
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
                Current_Step_Data = Pset_Type03_Data_MemoEdit.Text
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Thread07")
            Case 502
                If Current_Step_ID > Current_Job_Step_Count Then
                    Abort_Assembly_8()
                    Exit Sub
                End If
                Pset_Finish_BackgroundWorker.RunWorkerAsync("Thread01")
                'start next step
            Case Else
                ' Unmatched codes only clear Abort_Signal; nothing is stored and no worker is
                ' started.
                Abort_Signal = False
        End Select
    End Sub
End Class
