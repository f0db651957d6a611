' Aborts the running job from this control, first checking user authority and then doing the work
' on Abort_Job_BackgroundWorker. Abort_Job decides whether a login dialog is needed. DoWork marks
' the remaining steps, stops the control's timers and, for pset type 0, sends the abort to the
' tool through Abort_Pset_Type01. RunWorkerCompleted then disposes the hotspot and queues
' Tool_Enable for the current job code.
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Threading
Imports HslCommunication
Imports HslCommunication.Profinet.AllenBradley


Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    'User Authority

    'Order_Overview Information


    '"Outputs : Tool"

    Public Sub Abort_Job()
        Dim User_Role As String = Me.User_Role
        ' An empty role starts the abort with no permission check. Every RunWorkerAsync call is
        ' wrapped in a Try, so a call made while the worker is still busy is silently ignored.
        If User_Role = "" Then
            Try
                Me.Abort_Job_BackgroundWorker.RunWorkerAsync()
            Catch ex As Exception

            End Try
        Else
            Dim Operate_Value As Integer = 0
            Try
                ' If the element is missing or not numeric, Operate_Value stays 0, which forces a
                ' login.
                Operate_Value = CInt(User_Module_Enable_Array(3))
            Catch ex As Exception

            End Try
            ' A value of 0 requires a successful login before aborting, 1 aborts directly, and any
            ' other value does nothing.
            If Operate_Value = 0 Then
                Dim Abort_Login As New Task_Login(Logo, User_DataTable, Station_Login_Device, Card_Reader_DataTable, 3, Nothing)
                Abort_Login.ShowDialog()
                ' The abort runs only if the dialog reports a successful login. The dialog is
                ' disposed either way.
                If Abort_Login.Login_Signal Then
                    Try
                        Me.Abort_Job_BackgroundWorker.RunWorkerAsync()
                    Catch ex As Exception

                    End Try
                End If
                Abort_Login.Dispose()
            ElseIf Operate_Value = 1 Then
                Try
                    Me.Abort_Job_BackgroundWorker.RunWorkerAsync()
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub Abort_Job_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Abort_Job_BackgroundWorker.DoWork
        Dim Current_Step_ID As Integer = Me.Current_Step_ID
        Dim Current_Job_Step_Count As Integer = Me.Current_Job_Step_Count
        Dim Step_ID_Index As Integer = Current_Step_ID
        ' Runs from the current step through the last step. For example, with Current_Step_ID 3
        ' and a count of 5, steps 3, 4 and 5 each get state code 2.
        While Step_ID_Index <= Current_Job_Step_Count
            Dim Check_Array(1) As Integer
            Check_Array(0) = Step_ID_Index
            Check_Array(1) = 2
            ' Invoke blocks until the UI thread has applied each picture change, so the changes
            ' happen in order.
            Me.Invoke(Sub() AccordionControlElement_Pic_Change(Check_Array, Nothing))
            Step_ID_Index = Step_ID_Index + 1
        End While
        Me.Step_Start_Timer.Enabled = False
        Me.Pset_Monitor_Timer.Enabled = False
        Me.Result_Check_Timer.Enabled = False
        Me.Tool_Signal_Timer.Enabled = False
        Me.Guidance_Size_Changed_Timer.Enabled = False
        Me.Guidance_Blink_Timer.Enabled = False
        Me.Tool_Enable_Timer.Enabled = False
        Me.IO_Signal_Timer.Enabled = False
        Me.Release_Tool_Timer.Enabled = False
        Dim Pset_Type As Integer = Me.Current_Pset_Type
        If Pset_Type = 0 Then
            ' The step ID is moved to the last step before the abort. Any result-ID lookup in
            ' Abort_Pset_Type01 therefore uses that step. In the example above, that is step 5.
            Me.Current_Step_ID = Current_Job_Step_Count
            Abort_Pset_Type01()
        End If
    End Sub

    Private Sub Abort_Job_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Abort_Job_BackgroundWorker.RunWorkerCompleted
        Dispose_Hotspot()
        Dim Parameters(1) As Object
        Parameters(0) = Me.Current_Job_Code
        Parameters(1) = True
        ' BeginInvoke queues Tool_Enable with the job code and True, and does not wait for it to
        ' finish.
        Me.BeginInvoke(New Tool_Enable_Dele(AddressOf Tool_Enable), Parameters)
    End Sub

    ''' <summary>
    ''' Always returns True. The result is not read by DoWork.
    ''' </summary>
    Private Function Abort_Pset_Type01() As Boolean
        Dim Abort_Job_Check_Array(2) As Integer
        Abort_Job_Check_Array(0) = Me.Task_ID
        Abort_Job_Check_Array(1) = Current_Tool_Index
        Abort_Job_Check_Array(2) = 0
        ' The same array, holding task ID, tool index and 0, goes to both events. The 200 ms sleep
        ' separates the enable send from the abort event and blocks only the worker thread.
        RaiseEvent Tool_Enable_Send(Abort_Job_Check_Array, Nothing)
        Threading.Thread.Sleep(200)
        RaiseEvent Tool_Abort_Job(Abort_Job_Check_Array, Nothing)

        '"Reset Current_Pset_Result"
        Current_Pset_Status = False
        Dim Pset_Position_Control As Integer = Me.Current_Pset_Position_Control
        If Pset_Position_Control = 0 Then
            Current_Tool_Stop_Work_Signal = True
        ElseIf Pset_Position_Control = 1 Then
            Current_Tool_Stop_Work_Signal = True
        Else
            Current_Tool_Stop_Work_Signal = True
        End If
        Current_IO_Stop_Work_Signal = True
        Me.Tool_Signal_Timer.Enabled = False
        Current_Tool_Ready_Signal = False
        Current_Tool_Final_Enable = False
        Current_Tool_Final_Disable = False
        Current_Force_Tool_Signal = False
        Current_Tool_Force_Disable = False
        Current_Tool_Offline_Signal = False
        Current_Tool_Parameter_Transfer_Signal = False
        Current_Tool_IO_Output_Signal = False
        Current_Tool_Inpos_Signal = False

        ' The database is read only when no result ID is already held, so an existing one is kept.
        If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim = "" Then
            '"Get Current_Pset_Result_ID"
            Current_Pset_Result_ID = Read_Result_ID_From_Database(Me.Current_Job_ID, Me.Current_Step_ID)
        End If

        '"Get Current_Step_Data"
        Current_Step_Data = ""
        If Pset01_Detail_DataTable IsNot Nothing Then
            Dim row_index As Integer = 0
            Dim Seq_Count As Integer = Pset01_Detail_DataTable.Rows.Count - 1
            While row_index <= Seq_Count
                With Pset01_Detail_DataTable.Rows.Item(row_index)
                    ' Only rows whose column 23 reads "Radar_Gun" contribute, each tagged with its
                    ' 1-based row number and the step name.
                    If .Item(23).ToString = "Radar_Gun" Then
                        Current_Step_Data = Current_Step_Data & (row_index + 1).ToString & "" & Current_Step_Name & "" & .Item(17).ToString & "" & .Item(16).ToString & "" & .Item(15).ToString & "" & .Item(24).ToString & ""
                    End If
                End With
                row_index = row_index + 1
            End While
            ' When any rows matched, the last character of the assembled text is dropped. An empty
            ' result is left as it is.
            Dim Pset01_Data_Count As Boolean = Not Current_Step_Data = ""
            If Pset01_Data_Count Then
                Current_Step_Data = Strings.Left(Current_Step_Data, Current_Step_Data.Length - 1)
            End If
        Else
            Current_Step_Data = ""
        End If
        Return True
    End Function

End Class
