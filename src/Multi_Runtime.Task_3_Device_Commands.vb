' Dispatches tool commands (enable, abort job, finish job) and IO box output writes, each from an
' Integer array passed in as the event sender. The tool handlers read a slot index from element 1
' and act only when that slot's Tool_In_Used count is above zero. They then call the slot's
' Tool_Object(...).ExecuteInt method with Tool_ID of that slot. The IO handler writes into the
' shared IO_Box_Output_Value table instead. Exceptions from a tool call are logged, while other
' failures are absorbed or propagate depending on each handler's Try layout.
Imports TELVIRIX_Logger
Imports DevExpress.Charts.Native
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.Model
Imports InTheHand.Net.Security
Imports MyHotspot
Imports Newtonsoft.Json
Imports Sygole.HFReader
Imports Vision_Inspection.cSP501_Controller
Imports Vision_Inspection.reVI_Struct
Imports Vision_Inspection.XGEM_GEM
Imports Vision_Inspection.Definition
Imports Num = System.Double

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Local Declare"
#Region "Variable"
#End Region
#End Region

#Region "Task Send Signal"
#Region "Mechine Sequence Signal"
#Region "Task 3 Sending ToolEvent"
    'Enable_Tool
    Private Sub Task_3_Tool_Enable_Send_Event(sender As Object, e As EventArgs)
        Try
            Dim Tool_Select_Index As Integer
            Dim Tool_Time_Out As Boolean
            Dim Tool_ID_Task3() As Integer
            Dim Task_No As Integer
            Tool_ID_Task3 = CType(sender, Integer())
            ' True only when the array exists and has at least one element, so a null or empty
            ' sender exits quietly. An array shorter than three elements throws at the later index
            ' reads, and the outer Catch absorbs that without logging.
            Tool_Time_Out = Not (Tool_ID_Task3 Is Nothing) AndAlso (Tool_ID_Task3.Length > 0)
            If Not Tool_Time_Out Then Exit Sub
            Task_No = Tool_ID_Task3(2)
            ' Only Socket_Vision_Layer and Auto_Layer tasks may enable a tool; any other task
            ' number in element 2 is ignored.
            If Not ((Task_No = TaskName.Socket_Vision_Layer) Or (Task_No = TaskName.Auto_Layer)) Then Exit Sub
            Tool_Select_Index = Tool_ID_Task3(1)
            ' A negative slot index means no tool is selected, so nothing runs.
            If (Tool_Select_Index > -1) Then 'Run Enable
                Dim Tool_In_Used_Cur As Boolean
                ' A slot is active only while its usage count is positive, for example 1 enables
                ' and 0 skips.
                Tool_In_Used_Cur = (Tool_In_Used(Tool_Select_Index) > 0)
                If Tool_In_Used_Cur Then
                    Try
                        Tool_Object(Tool_Select_Index).ExecuteInt.EnableTool(Tool_ID(Tool_Select_Index), Tool_Select_Index)
                    Catch ex As Exception
                        MyLogger.Log(ex.ToString)
                    End Try
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    'Abort_Job
    Private Sub Task_3_Tool_Abort_Job_Event(sender As Object, e As EventArgs)
        ' Unlike enable, this handler does not check the task number, so any task can abort a job
        ' in an active slot.
        Try
            Dim Tool_Select_Index As Integer
            Dim Tool_Time_Out As Boolean
            Dim Tool_ID_Task3() As Integer
            Tool_ID_Task3 = CType(sender, Integer())
            Tool_Time_Out = Not (Tool_ID_Task3 Is Nothing) AndAlso (Tool_ID_Task3.Length > 0)
            If Not Tool_Time_Out Then Exit Sub
            Tool_Select_Index = Tool_ID_Task3(1)
            If (Tool_Select_Index > -1) Then 'Run Enable
                Dim Tool_In_Used_Cur As Boolean
                Tool_In_Used_Cur = (Tool_In_Used(Tool_Select_Index) > 0)
                If Tool_In_Used_Cur Then
                    Try
                        Tool_Object(Tool_Select_Index).ExecuteInt.AbortJob(Tool_ID(Tool_Select_Index), Tool_Select_Index)
                    Catch ex As Exception
                        MyLogger.Log(ex.ToString)
                    End Try
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    'Finish_Job
    Private Sub Task_3_Tool_Finish_Job_Event(sender As Object, e As EventArgs)
        ' This handler has no outer Try, so an invalid cast or an index outside Tool_In_Used
        ' propagates to whoever raised the event.
        Dim Tool_Select_Index As Integer
        Dim Tool_Time_Out As Boolean
        Dim Tool_ID_Task3() As Integer
        Dim Tool_In_Used_Cur As Boolean
        Tool_ID_Task3 = CType(sender, Integer())
        Tool_Time_Out = Not (Tool_ID_Task3 Is Nothing) AndAlso (Tool_ID_Task3.Length > 0)
        If Not Tool_Time_Out Then Exit Sub
        Tool_Select_Index = Tool_ID_Task3(1)
        If (Tool_Select_Index > -1) Then 'Run Enable
            Tool_In_Used_Cur = (Tool_In_Used(Tool_Select_Index) > 0)
            If Tool_In_Used_Cur Then
                Try
                    Tool_Object(Tool_Select_Index).ExecuteInt.FinishJob(Tool_ID(Tool_Select_Index), Tool_Select_Index)
                Catch ex As Exception
                    MyLogger.Log(ex.ToString)
                End Try
            End If
        End If

    End Sub
#End Region
#End Region
#Region "IO Box Sending"
    Private Sub Task_3_IO_Box_Output_Send_Event(sender As Object, e As EventArgs)
        Dim Tool_ID_Task3() As Integer
        Dim IO_Box_ID As Integer, IO_Box_Time_out As Boolean
        Dim IO_Box_Port As Integer
        Dim IO_Box_Value As Integer
        Dim Tool_Time_Out As Boolean
        Dim Task_No As Integer
        Tool_ID_Task3 = CType(sender, Integer())
        IO_Box_Time_out = Not (Tool_ID_Task3 Is Nothing) AndAlso (Tool_ID_Task3.Length > 0)

        If IO_Box_Time_out Then
            ' The expected layout is task, box, port, value; for example {3, 0, 5, 1} sets
            ' IO_Box_Output_Value(0, 5) to 1.
            Task_No = Tool_ID_Task3(0)
            IO_Box_ID = Tool_ID_Task3(1)
            IO_Box_Port = Tool_ID_Task3(2)
            IO_Box_Value = Tool_ID_Task3(3)
            ' A negative box ID, such as -1, skips the write entirely.
            Tool_Time_Out = IO_Box_ID > -1
            If Tool_Time_Out Then
                Try
                    ' A port or box outside the table's bounds throws here, and the empty Catch
                    ' leaves the stored outputs unchanged without logging anything.
                    IO_Box_Output_Value(IO_Box_ID, IO_Box_Port) = IO_Box_Value
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
#End Region
#End Region
End Class
