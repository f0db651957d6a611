' Finishes a barcode search that ran on a background worker, turning the worker's integer result
' into operator messages or a new document entry for the station. On a hit it works out which job
' the selected barcode belongs to, and asks the operator to pick one when several jobs match. It
' then reads that job's barcode setup to learn how many barcodes to collect, along with their
' lengths, remarks and target slots. When more than one barcode is expected, a modal dialog
' collects them and they are sorted into a ten-slot document array, with one barcode chosen as the
' document number. The result is registered in the first free of four task slots and logged with a
' timestamp, while the form fields Barcode_Receive_Status and Barcode_Default_Signal are set and
' restored around these steps.
Imports System.IO.Ports
Imports HslCommunication
Imports System.Data.SQLite
Imports System.Math
Imports HslCommunication.Profinet.Siemens
Imports DevExpress.XtraPrinting.Native

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Raised when the search worker ends, through the worker's synchronization context, which on a
    ''' form is the UI thread, so controls and modal dialogs are used directly. Results -1 and 0
    ''' only inform the operator, and 1 continues into the job lookup.
    ''' </summary>
    Private Sub Search_Barcode_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Search_Barcode_BackgroundWorker.RunWorkerCompleted
        Dim Id_Temp_Array() As Integer  'This array stores the Job IDs returned from "Read_Job_ID_From_DT"
        Dim Confirmed_Job_ID As Integer
        Dim Job_Data_Array() As String
        Dim Barcode_Input_Parameter_Array() As String
        Dim Store_Barcode_Index As Integer
        Dim Barcode_Length_Array() As Integer
        Dim Barcode_Order_Array() As Integer
        Dim Remark_Barcode() As String
        Dim Document() As String
        Dim Barcode_Reader_Numbers As Integer
        Dim Single_Task_Info As String
        Dim Remark As String
        Dim Task_List() As String  'This array stores the barcode task sequently in order
        Dim Single_Or_Multiple_Task() As String  'This String is very very import to determine how many barcode document will be scanned in the current station
        Dim Task_Item() As String
        Dim Multi_Task_Info As String
        Dim Multi_Task_List() As String
        Dim Multi_Task_Header() As String
        Dim Multi_Task_Item() As String
        Dim Last_Barcode_Receive_Status As Integer
        Dim Barcode_Task_Show_Message As DevExpress.XtraEditors.XtraMessageBoxArgs
        Dim Document_No As String
        Dim Drawing_No As String
        Dim Task_ID_Used As Boolean
        Dim Store_Data() As String
        Dim Multiple_Job_Selection_Form As Multi_Job_Selection
        Dim Index As Integer

        Select Case CInt(e.Result)
            ' No match: the input box and the main display are cleared before the yellow notice is
            ' shown.
            Case -1
                Barcode_ButtonEdit.Text = ""
                Barcode_Main_Display_MemoEdit.Text = ""
                Bottom_Message_LabelControl.Text = rm.GetString("")
                Bottom_Message_LabelControl.Appearance.BackColor = Color.Yellow
                Bottom_Message_LabelControl.Appearance.ForeColor = Color.Black
                Bottom_Message_FlyoutPanel.ShowPopup()

            ' Unlike -1, this result keeps the typed barcode and the display as they are and only
            ' shows the yellow notice.
            Case 0
                Bottom_Message_LabelControl.Text = rm.GetString("")
                Bottom_Message_LabelControl.Appearance.BackColor = Color.Yellow
                Bottom_Message_LabelControl.Appearance.ForeColor = Color.Black
                Bottom_Message_FlyoutPanel.ShowPopup()

            Case 1
                ' Only element 0 of the returned IDs is tested, so a positive first ID counts as a
                ' match.
                Id_Temp_Array = Read_Job_ID_From_DT(Job_DataTable, Current_Barcode_Selected_ID)
                If Id_Temp_Array(0) > 0 Then
                    Confirmed_Job_ID = 0
                    ' More than one match opens Multi_Job_Selection modally, and Confirmed_ID must
                    ' be read before the form is disposed on the next line.
                    If Id_Temp_Array.Length > 1 Then
                        Multiple_Job_Selection_Form = New Multi_Job_Selection(Id_Temp_Array, Job_DataTable)
                        Multiple_Job_Selection_Form.ShowDialog()
                        Confirmed_Job_ID = Multiple_Job_Selection_Form.Confirmed_ID
                        Multiple_Job_Selection_Form.Dispose()
                    Else
                        Confirmed_Job_ID = Id_Temp_Array(0)
                    End If

                    ' An empty field 0 means no data came back for the confirmed ID, which leads
                    ' to the yellow notice in the Else branch below.
                    Job_Data_Array = Read_Job_Data_From_DT(Job_DataTable, Confirmed_Job_ID)
                    If Job_Data_Array(0) <> "" Then
                        ' Field 4 of the job (Job_Barcode_Selection) holds the barcode setup split by ';'. Six parts are a
                        ' header, a remark and 4 task entries; twelve parts are a header, a remark
                        ' and 10 task entries. Any other count keeps the single-barcode defaults.
                        Barcode_Input_Parameter_Array = Job_Data_Array(4).Split(";"c)
                        Store_Barcode_Index = 0
                        ' ReDim (9) gives ten slots, indices 0 to 9, and every later loop relies
                        ' on that size. The defaults are length 0, an order equal to position plus
                        ' one (slot 0 gives 1, slot 9 gives 10), an empty remark and an empty
                        ' document.
                        ReDim Barcode_Length_Array(9)
                        ReDim Barcode_Order_Array(9)
                        ReDim Remark_Barcode(9)
                        ReDim Document(9)
                        For Index = 0 To Document.Length - 1
                            Document(Index) = ""
                            Barcode_Length_Array(Index) = 0
                            Barcode_Order_Array(Index) = Index + 1
                            Remark_Barcode(Index) = ""
                        Next

                        ' One reader is the default and stays in place when the part count is
                        ' neither 6 nor 12, or when the header's first token will not convert.
                        Barcode_Reader_Numbers = 1
                        Select Case Barcode_Input_Parameter_Array.Length
                            Case 6
                                Single_Task_Info = Barcode_Input_Parameter_Array(0)
                                Remark = Barcode_Input_Parameter_Array(1)
                                ReDim Task_List(9)
                                For Index = 0 To 3
                                    Task_List(Index) = Barcode_Input_Parameter_Array(Index + 2)
                                Next
                                ' The header's first '#' token is the reader count: a header of
                                ' "3#x" gives 3, while an empty or non-numeric token makes CInt
                                ' throw, the exception is caught, and the count stays at 1.
                                Single_Or_Multiple_Task = Single_Task_Info.Split("#"c)
                                Try
                                    Barcode_Reader_Numbers = CInt(Single_Or_Multiple_Task(0))
                                Catch ex As Exception
                                    Barcode_Reader_Numbers = 1
                                End Try
                                ' Each of the four entries is read as length#order, so "12#2"
                                ' gives length 12 and order 2. For "12" alone, reading the missing
                                ' second token raises an index error that is caught, which keeps
                                ' the default order Index + 1. Remarks stay empty in this format.
                                For Index = 0 To 3
                                    Task_Item = Task_List(Index).Split("#"c)
                                    Try
                                        Barcode_Length_Array(Index) = CInt(Task_Item(0))
                                    Catch ex As Exception
                                        Barcode_Length_Array(Index) = 0
                                    End Try
                                    Try
                                        Barcode_Order_Array(Index) = CInt(Task_Item(1))
                                    Catch ex As Exception
                                        Barcode_Order_Array(Index) = Index + 1
                                    End Try
                                    Try
                                        Remark_Barcode(Index) = ""
                                    Catch ex As Exception
                                    End Try
                                Next
                                ' Slots 4 to 9 get the defaults again because the six-part format
                                ' carries no entries for them.
                                For Index = 4 To 9
                                    Barcode_Length_Array(Index) = 0
                                    Barcode_Order_Array(Index) = CInt((Index + 1).ToString())
                                    Remark_Barcode(Index) = ""
                                Next

                            ' The ten entries at parts 2 to 11 fill every slot, and each is read
                            ' as length#order#remark with the same per-token fallbacks as the
                            ' six-part case.
                            Case 12
                                Multi_Task_Info = Barcode_Input_Parameter_Array(0)
                                Dim Multi_Remark As String = Barcode_Input_Parameter_Array(1)
                                ReDim Multi_Task_List(9)
                                For Index = 0 To Multi_Task_List.Length - 1
                                    Multi_Task_List(Index) = Barcode_Input_Parameter_Array(Index + 2)
                                Next
                                Multi_Task_Header = Multi_Task_Info.Split("#"c)
                                Try
                                    Barcode_Reader_Numbers = CInt(Multi_Task_Header(0))
                                Catch ex As Exception
                                    Barcode_Reader_Numbers = 1
                                End Try
                                For Index = 0 To Barcode_Length_Array.Length - 1
                                    Multi_Task_Item = Multi_Task_List(Index).Split("#"c)
                                    Try
                                        Barcode_Length_Array(Index) = CInt(Multi_Task_Item(0))
                                    Catch ex As Exception
                                        Barcode_Length_Array(Index) = 0
                                    End Try
                                    Try
                                        Barcode_Order_Array(Index) = CInt(Multi_Task_Item(1))
                                    Catch ex As Exception
                                        Barcode_Order_Array(Index) = Index + 1
                                    End Try
                                    ' An entry with no third token hits the caught index error, so
                                    ' its remark stays empty.
                                    Try
                                        Remark_Barcode(Index) = Multi_Task_Item(2)
                                    Catch ex As Exception
                                        Remark_Barcode(Index) = ""
                                    End Try
                                Next

                            ' Any other part count, including an unsplit single value, resets
                            ' every slot to the defaults with one reader.
                            Case Else
                                Barcode_Reader_Numbers = 1
                                For Index = 0 To Barcode_Length_Array.Length - 1
                                    Barcode_Length_Array(Index) = 0
                                    Barcode_Order_Array(Index) = Index + 1
                                    Remark_Barcode(Index) = ""
                                Next
                        End Select

                        ' Only jobs with more than one reader open the entry dialog; with one
                        ' reader, Current_Store_Barcode is used unchanged as the document number.
                        If Barcode_Reader_Numbers > 1 Then
                            Last_Barcode_Receive_Status = Barcode_Receive_Status
                            ' The previous status is saved and 105 is held while the dialog is
                            ' open, and both the finish path and the cancel path restore the saved
                            ' value.
                            Barcode_Receive_Status = 105
                            Job_Multi_Barcode_Enter = New Job_Multi_Barcode_Enter(Barcode_Reader_Numbers, Barcode_Length_Array, Remark_Barcode, Barcode_Scanner_Device_Type, Barcode_Rule_DataTable)
                            Job_Multi_Barcode_Enter.ShowDialog()
                            ' Finish_Signal is checked after ShowDialog returns, and on finish the
                            ' dialog hands back one barcode per slot index.
                            If Job_Multi_Barcode_Enter.Finish_Signal Then
                                If Store_Barcode_Index <> 0 Then
                                    Document(Store_Barcode_Index - 1) = Current_Store_Barcode
                                End If
                                For Index = 0 To Barcode_Length_Array.Length - 1
                                    ' Order 0 marks the barcode that becomes the document number,
                                    ' and any other order n puts it in Document(n - 1), so order 2
                                    ' lands in Document(1). Orders must lie from 0 to 10 to fit
                                    ' the ten slots, and when two slots share an order the higher
                                    ' index overwrites the lower.
                                    Select Case Barcode_Order_Array(Index)
                                        Case 0
                                            Current_Store_Barcode = Job_Multi_Barcode_Enter.Barcode(Index)
                                        Case Else
                                            Document(Barcode_Order_Array(Index) - 1) = Job_Multi_Barcode_Enter.Barcode(Index)
                                    End Select
                                Next
                                Barcode_Receive_Status = Last_Barcode_Receive_Status
                                ' The dialog is disposed only after all ten barcodes have been
                                ' copied out of it.
                                Job_Multi_Barcode_Enter.Dispose()
                            Else
                                ' Cancelled entry: the operator is warned, the input is cleared, a
                                ' red notice is shown, and the method leaves without registering
                                ' anything.
                                Barcode_Task_Show_Message = New DevExpress.XtraEditors.XtraMessageBoxArgs()
                                Barcode_Task_Show_Message.Caption = rm.GetString("")
                                Barcode_Task_Show_Message.Text = rm.GetString("")
                                Barcode_Task_Show_Message.Buttons = New DialogResult() {DialogResult.OK}
                                Barcode_Task_Show_Message.Icon = Icon.FromHandle(My.Resources.Warning.GetHicon())
                                DevExpress.XtraEditors.XtraMessageBox.Show(Barcode_Task_Show_Message)
                                Barcode_ButtonEdit.Text = ""
                                Barcode_Main_Display_MemoEdit.Text = ""
                                Bottom_Message_LabelControl.Text = rm.GetString("")
                                Bottom_Message_LabelControl.Appearance.BackColor = Color.Red
                                Bottom_Message_LabelControl.Appearance.ForeColor = Color.Black
                                Bottom_Message_FlyoutPanel.ShowPopup()
                                ' Exit Sub skips the reset at the end of the method, so the signal
                                ' is cleared here.
                                Barcode_Default_Signal = False
                                Barcode_Receive_Status = Last_Barcode_Receive_Status
                                Job_Multi_Barcode_Enter.Dispose()
                                Exit Sub
                            End If
                        Else
                            If Store_Barcode_Index <> 0 Then
                                Document(Store_Barcode_Index - 1) = Current_Store_Barcode
                            End If
                        End If

                        ' Both numbers take the barcode chosen as the document number, whether it
                        ' came from order 0 in the dialog or from the single-reader path.
                        Document_No = Current_Store_Barcode
                        Drawing_No = Document_No
                        Task_ID_Used = False
                        ' The document goes into the first of four task slots not already in use,
                        ' passing the slot number Index + 1 (1 to 4). A failed add leaves at once,
                        ' without trying later slots and without the warning or the database log.
                        For Index = 0 To 3
                            If Not Task_ID_In_Used(Index) Then
                                If Multi_User_AddDocuments(Station_Multi_User, Index + 1, Drawing_No, User_Name, Confirmed_Job_ID, Document_No, Document) Then
                                    Task_ID_In_Used(Index) = True
                                    Task_ID_Used = True
                                    Exit For
                                Else
                                    Barcode_Default_Signal = False
                                    Exit Sub
                                End If
                            End If
                        Next

                        ' Task_ID_Used stays False only when all four slots were already in use,
                        ' and in that case the warning is shown instead of counting the barcode.
                        If Not Task_ID_Used Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString(""), rm.GetString(""), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            ' On success the counter goes up by one, and a two-element record of
                            ' the formatted current time and the document number is stored with
                            ' the station's order mode.
                            Current_Barcode_Count += 1
                            ReDim Store_Data(1)
                            Store_Data(0) = Format(Now, "")
                            Store_Data(1) = Document_No
                            Store_Barcode_Data_To_Database(Store_Data, Station_Order_Mode)
                        End If
                    Else
                        ' No data was found for the confirmed job: the same clearing and yellow
                        ' notice as the -1 result.
                        Barcode_ButtonEdit.Text = ""
                        Barcode_Main_Display_MemoEdit.Text = ""
                        Bottom_Message_LabelControl.Text = rm.GetString("")
                        Bottom_Message_LabelControl.Appearance.BackColor = Color.Yellow
                        Bottom_Message_LabelControl.Appearance.ForeColor = Color.Black
                        Bottom_Message_FlyoutPanel.ShowPopup()
                    End If
                Else
                    ' No positive job ID for the selected barcode: the input is cleared and the
                    ' yellow notice is shown.
                    Barcode_ButtonEdit.Text = ""
                    Barcode_Main_Display_MemoEdit.Text = ""
                    Bottom_Message_LabelControl.Text = rm.GetString("")
                    Bottom_Message_LabelControl.Appearance.BackColor = Color.Yellow
                    Bottom_Message_LabelControl.Appearance.ForeColor = Color.Black
                    Bottom_Message_FlyoutPanel.ShowPopup()
                End If
        End Select

        ' Every path that reaches this line clears Barcode_Default_Signal, and the early exits
        ' above clear it themselves before leaving.
        Barcode_Default_Signal = False
    End Sub
End Class
