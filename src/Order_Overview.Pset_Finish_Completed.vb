' Handles the end of a parameter set's background run and turns its collected detail rows into
' uploads and a stored result row. When the Pset worker completes, the handler clears the tool
' signals. It then either hands the tool to a release timer for the next step or starts the
' job-finish worker, passing on the job code and the connection flag the Pset worker returned.
' Pset_Store_DataTable reads the shared detail table, raises an upload event, compares the
' matching row count with the expected batch count and writes an 18-field result row. Both
' routines act only when Current_Pset_Type is 0.
Imports System.Threading
Imports DevExpress.XtraEditors
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports TELVIRIX_Logger.Logger
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Filtering
Imports TELVIRIX_Logger

Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraEditors.Filtering.ColumnFilterEditors
Imports DevExpress.XtraRichEdit.Fields
Imports DevExpress.Utils
Imports DevExpress.XtraWizard.Views
Imports System.Data.OleDb
Imports TELVIRIX.UserConfiguration
Imports HslCommunication

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub Pset_Finish_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Pset_Finish_BackgroundWorker.RunWorkerCompleted
        ' The Pset worker's result is read as the connection flag and is only forwarded to the
        ' job-finish worker, unchanged.
        Dim Modbus_IP_TCP_Connect_Signal As Boolean = e.Result
        Dim Pset_Type As Integer
        Dim Job_Status As Boolean
        Dim Step_Remaining As Boolean

        Pset_Type = Current_Pset_Type

        ' For any other Pset type the signals, tool index and job progress are left as they are,
        ' and only Current_Pset_Status is cleared at the end.
        If Pset_Type = 0 Then
            Current_Tool_Parameter_Transfer_Signal = False
            Current_Tool_Stop_Work_Signal = True
            Current_Tool_Ready_Signal = False
            Current_Tool_Final_Enable = False
            Current_Tool_Final_Disable = False
            Current_Tool_Offline_Signal = False

            Current_Force_Tool_Signal = False

            Current_Tool_Force_Disable = False

            Current_Tool_IO_Output_Signal = False
            Current_Tool_Inpos_Signal = False
            Standby_Signal = False

            Job_Status = Current_Job_Status

            If Job_Status Then
                ' For example, with step 3 of a 5-step job a step remains and the tool goes to the
                ' release timer, while step 5 of 5 falls through to job finish.
                Step_Remaining = Current_Step_ID < Current_Job_Step_Count

                If Step_Remaining Then
                    ' The index is saved before Current_Tool_Index is set to -1, so the timer
                    ' still knows which tool to release after the current tool slot is emptied.
                    Release_Tool_Index = Current_Tool_Index
                    Current_Tool_Index = -1
                    Release_Tool_Timer.Enabled = True
                    Release_Tool_Timer.Enabled = True
                Else
                    ' If the job-finish worker is already running, nothing here changes, so the
                    ' tool index stays set and no stop event is raised.
                    If Not Job_Finish_BackgroundWorker.IsBusy Then
                        Release_Tool_Index = Current_Tool_Index
                        Current_Tool_Index = -1

                        ' Listeners get the task and the released tool index, which is why the
                        ' index must be copied before the reset above.
                        RaiseEvent Tool_Stop_Used(New Integer() {Task_ID, Release_Tool_Index}, Nothing)

                        Job_Finish_BackgroundWorker.RunWorkerAsync(New Object() {Current_Job_Code, Modbus_IP_TCP_Connect_Signal})
                    End If
                End If
            Else
                ' A job whose status is False skips the step check and goes straight to job
                ' finish, under the same busy guard as the last-step case.
                If Not Job_Finish_BackgroundWorker.IsBusy Then
                    Release_Tool_Index = Current_Tool_Index
                    Current_Tool_Index = -1

                    RaiseEvent Tool_Stop_Used(New Integer() {Task_ID, Release_Tool_Index}, Nothing)

                    Job_Finish_BackgroundWorker.RunWorkerAsync(New Object() {Current_Job_Code, Modbus_IP_TCP_Connect_Signal})
                End If
            End If
        End If

        ' Cleared whatever the Pset type or branch taken, marking the Pset as no longer active.
        Current_Pset_Status = False
    End Sub


    ''' <summary>
    ''' Returns 1 when the detail table holds exactly as many matching rows as the expected batch
    ''' count, otherwise 0; it also returns 0 when the table is missing or empty or the type is not
    ''' 0.
    ''' </summary>
    Private Function Pset_Store_DataTable(ByVal Abort_Signal As Boolean) As Integer
        Dim Return_Flag As Integer

        Dim Pset_Type As Integer

        Dim Pset01_Detail_DataRow() As DataRow
        Dim Result_Count As Integer
        Dim Result_Status As String
        Dim Result_Data(17) As String

        Dim MES_Batch_Upload_Flag As Integer
        Dim Batch_Data_DataTable(5) As Object
        Dim MES_Batch_Data_DataTable(5) As Object

        Return_Flag = 0

        ' A missing or blank result ID is reloaded from the database for the current job and step
        ' before any check uses it.
        If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
        End If

        Pset_Type = Current_Pset_Type

        If Pset_Type = 0 Then
            If Pset01_Detail_DataTable IsNot Nothing Then
                If Pset01_Detail_DataTable.Rows.Count > 0 Then

                    If Pset_Result_ID_Check(Pset01_Detail_DataTable, Current_Pset_Result_ID) Then
                        ' Order_Mode 0 only raises the upload event, 1 raises it and also stores
                        ' the detail rows in the database, and any other value uploads nothing.
                        MES_Batch_Upload_Flag = Order_Mode

                        If MES_Batch_Upload_Flag = 0 Then
                            Batch_Data_DataTable(0) = Task_ID
                            Batch_Data_DataTable(1) = Current_Job_Step_Count
                            Batch_Data_DataTable(2) = Current_Job_Code
                            Batch_Data_DataTable(3) = Current_Job_ID
                            Batch_Data_DataTable(4) = Current_Step_ID
                            Batch_Data_DataTable(5) = Pset01_Detail_DataTable

                            RaiseEvent Task_DataTable_Upload(Batch_Data_DataTable, Nothing)
                        ElseIf MES_Batch_Upload_Flag = 1 Then
                            MES_Batch_Data_DataTable(0) = Task_ID
                            MES_Batch_Data_DataTable(1) = Current_Job_Step_Count
                            MES_Batch_Data_DataTable(2) = Current_Job_Code
                            MES_Batch_Data_DataTable(3) = Current_Job_ID
                            MES_Batch_Data_DataTable(4) = Current_Step_ID
                            MES_Batch_Data_DataTable(5) = Pset01_Detail_DataTable

                            RaiseEvent Task_DataTable_Upload(MES_Batch_Data_DataTable, Nothing)

                            Store_Pset01_Detail_Data_To_Database(1, Pset01_Detail_DataTable)
                        End If
                    End If

                    ' The counting below runs even when the result ID check fails, so the return
                    ' flag does not depend on the upload.
                    Pset01_Detail_DataRow = Pset01_Detail_DataTable.Select(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(282462))
                    Result_Count = Pset01_Detail_DataRow.Length

                    Result_Status = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(269474)

                    ' With a batch count of 4, four selected rows set the second status and return
                    ' 1, while three rows keep the default status and return 0.
                    If Current_Pset_Batch_Count = Result_Count Then
                        Result_Status = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(269468)
                        Return_Flag = 1
                    Else
                        Return_Flag = 0
                    End If

                    ' The 18 slots are positional and are passed as a whole to the temp-table
                    ' update, so their order must stay as it is.
                    Result_Data(0) = Format(Now, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(19536))
                    Result_Data(1) = User_Name
                    Result_Data(2) = Current_Job_ID
                    Result_Data(3) = Current_Job_Name
                    Result_Data(4) = Current_Job_Code


                    Result_Data(5) = Current_Step_ID
                    Result_Data(6) = Current_Step_Name
                    Result_Data(7) = Current_Step_Code

                    Result_Data(8) = Current_Pset_Type

                    Result_Data(9) = Current_Pset_Result_ID

                    Result_Data(10) = Work_Time_Target.ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(338332))

                    Result_Data(11) = Work_Time_Real.ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(338332))

                    Result_Data(12) = Work_Time_Status

                    Result_Data(13) = Result_Status
                    Result_Data(14) = Current_Step_Data_Export_Signal
                    Result_Data(15) = Current_Step_Data
                    Result_Data(16) = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(269474)

                    Result_Data(17) = Current_Pset_Redo_Count

                    ' An abort still computes and returns the flag but skips writing the temp
                    ' result row.
                    If Not Abort_Signal Then
                        '=========update temp data
                        Update_Job_Process_Detail_Temp_Database(Result_Data, Current_Job_ID, Current_Step_ID)
                    End If

                End If
            End If
        End If

        Return Return_Flag
    End Function

End Class
