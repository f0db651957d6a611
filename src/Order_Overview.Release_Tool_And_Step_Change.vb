' Changes the step on a background worker, then releases the tool that was in use. DoWork finishes
' the current tool's job and stores Pset data. For Pset type 0 with an active job, it hands the
' tool index to Release_Tool_Index before moving to the chosen step. RunWorkerCompleted sets the
' new Pset type and standby button, and the release timer stops the handed-over tool.
Imports System.Threading
Imports System.ComponentModel

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub Release_Tool_Timer_Elapsed(sender As Object, e As EventArgs) Handles Release_Tool_Timer.Elapsed
        Me.Pset_Type01_Cycle_Scanner.Enabled = False
        ' A tool is stopped only if it is no longer current; otherwise, or when nothing is pending
        ' (-1), the release is dropped.
        If Release_Tool_Index > -1 And Release_Tool_Index <> Current_Tool_Index Then
            Dim Tool_Index(1) As Integer
            Tool_Index(0) = Task_ID
            Tool_Index(1) = Release_Tool_Index
            RaiseEvent Tool_Stop_Used(Tool_Index, Nothing)
        Else
            Release_Tool_Index = -1
        End If
    End Sub

    Private Sub Step_Change_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Step_Change_BackgroundWorker.DoWork
        Me.Hide_Status_FlyPanel_Timer.Enabled = False
        Current_Step_Restart_Count = 0
        Step_Read_Signal = True
        Work_Time_Display_Timer.Enabled = False
        Dim Step_Code(2) As Integer
        Step_Code(0) = Task_ID
        Step_Code(1) = Current_Tool_Index
        Step_Code(2) = 0
        RaiseEvent Tool_Enable_Send(Step_Code, Nothing)
        ' The flypanel timer was disabled on entry, so finding it enabled after this 200 ms pause
        ' means it was switched on meanwhile.
        Thread.Sleep(200)
        If Me.Hide_Status_FlyPanel_Timer.Enabled = True Then
            Restart_Step_Timer.Enabled = False
            Current_Step_Restart_Count = 0
        End If
        RaiseEvent Tool_Finish_Job(Step_Code, Nothing)
        Pset_Store_DataTable(False)
        Dim Pset_Type As Integer = Current_Pset_Type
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
            If Current_Job_Status = True Then
                Release_Tool_Index = Current_Tool_Index
                Current_Tool_Index = -1
                Me.Pset_Type01_Cycle_Scanner.Enabled = True
            End If
        End If
        Current_Pset_Status = False
        ' 0 goes to the last step, 1 next, 2 redo; only redo yields 1, which later enables the
        ' standby button, and other values leave Result as Nothing.
        Dim Step_Status As Integer = CInt(e.Argument.ToString())
        Select Case Step_Status
            Case 0
                Last_Step()
                e.Result = 0
            Case 1                                          'Move to Next Step
                Next_Step()
                e.Result = 0
            Case 2                                          'Redo current step
                Redo_Step()
                e.Result = 1
        End Select
    End Sub

    Private Sub Step_Change_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Step_Change_BackgroundWorker.RunWorkerCompleted
        ' A properties value of zero or less leaves the Pset type and standby button unchanged.
        Dim Std_Step = Current_Step_Properties > 0
        If Std_Step = True Then
            Current_Step_Code = Current_Job_Code
        Else
            Exit Sub
        End If
        Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
        Try
            Standby_Signal = False
            ' Reading Result throws when DoWork failed, so the catch shows e.Error's message then.
            Standby_PButtonEdit.Enabled = CBool(e.Result)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(If(e.Error, ex).Message)
        End Try
    End Sub

End Class
