' Handles task 3's tool lifecycle on the runtime form. The start, standby, stop and upload
' handlers each receive a packed array through sender, and two timers handle polling and teardown.
' Starting a tool records it in Tool_In_Used, drives the configured IO box output high and enables
' the in-position scanner, which then reads the matching input on each tick and toggles the output
' and the task 3 panel message. Stopping clears the slot, drives the output low and disables the
' scanner. The dispose-delay timer counts down Task_3_Finish_Count on the task 3 document's
' caption and disposes that document at zero.
Imports System.Timers
Imports System.Threading
Imports HslCommunication.Core
Imports HslCommunication
Imports HslCommunication.Profinet.Siemens
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each tick lowers the remaining count by one and shows it. With a count of 2, for example,
    ''' the caption first shows "[ 1 Shot ]", and the next tick disposes the document and disables
    ''' this timer so it stops firing. Only the first document whose Tag is 3 is touched, and with
    ''' no such document the count is not decremented.
    ''' </summary>
    Private Sub Task_3_Dispose_Delay_Elapsed(sender As Object, e As System.EventArgs) Handles Task_3_Dispose_Delay.Elapsed
        If WidgetView.Documents.Count > 0 Then
            For index As Integer = 0 To WidgetView.Documents.Count - 1 Step 1
                ' The Tag must be non-null and numeric, because CInt of its text throws otherwise.
                If CInt(WidgetView.Documents(index).Tag.ToString) = 3 Then
                    Task_3_Finish_Count -= 1
                    With Me.WidgetView.Documents(index)
                        .Caption = Task_3_Name & " [ " & Task_3_Finish_Count.ToString & " Shot ] "
                    End With
                    If Task_3_Finish_Count <= 0 Then
                        Me.WidgetView.Documents(index).Dispose()
                        GC.Collect()
                        Task_3_Dispose_Delay.Enabled = False
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The sender is the payload itself, an object array. It is queued into DataTable_Standby only
    ''' while a task 3 document is open, and is otherwise dropped. A failing Add is swallowed.
    ''' </summary>
    Private Sub Task_3_DataTable_Upload_Event(sender As Object, e As System.EventArgs)
        Dim Package As Object() = sender
        If Me.WidgetView.Documents.Count > 0 Then '存在上料任务
            For index = 0 To Me.WidgetView.Documents.Count - 1 Step 1
                Dim Task_Data_Table = Me.WidgetView.Documents(index)
                If CInt(Task_Data_Table.Tag.ToString) = 3 Then
                    Try
                        DataTable_Standby.Add(Package)
                    Catch ex As Exception

                    End Try
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The sender is expected to be an integer array of at least two elements. Element 0 is the
    ''' value stored into Tool_In_Used, and element 1 is the slot index into the Tool_Inpos_*
    ''' arrays, where -1 means no in-position slot.
    ''' </summary>
    Private Sub Task_3_Tool_Start_Used_Event(sender As Object, e As System.EventArgs)
        Dim Package As Integer() = sender
        Dim Index As Integer, Open_Valve As Boolean = False
        If Not Package Is Nothing Then
            If Package.Length > 0 Then
                Dim Tool_Index As Integer = Package(0)
                Index = Package(1)
                Open_Valve = Index > -1
                If Open_Valve Then
                    Tool_In_Used(Index) = Tool_Index
                    ' A slot counts as wired only when its module name is not "NO" and both its
                    ' input and output channel numbers are positive.
                    Open_Valve = Tool_Inpos_Module_Name(Index) <> "NO" And Tool_Inpos_Input(Index) > 0 And Tool_Inpos_Output(Index) > 0
                    If Open_Valve Then
                        For i As Integer = 0 To IO_Box.Length - 1 Step 1
                            Dim Inspection_Complete As Boolean = IO_Box_Name(i) = Tool_Inpos_Module_Name(Index) 'Make sure-name/address
                            If Inspection_Complete Then
                                ' Channel numbers are 1-based, so output 5 writes column 4 of this
                                ' box's row.
                                IO_Box_Output_Value(i, Tool_Inpos_Output(Index) - 1) = 1 '发送信号量open
                                ' Enabling the timer here is what starts polling in
                                ' Task_Tool_Inpos_Cycle_Scanner_3_Elapsed;
                                ' Task_3_Tool_Stop_Used_Event turns it off again.
                                Task_Tool_Inpos_Cycle_Scanner_3.Enabled = True
                                If Me.WidgetView.Documents.Count > 0 Then
                                    For k As Integer = 0 To WidgetView.Documents.Count - 1 Step 1
                                        ' Only the first task 3 document receives the message,
                                        ' with True marking the output as open.
                                        If CInt(Me.WidgetView.Documents(k).Tag.ToString) = 3 Then 'Only refresh current task
                                            Dim Order_Overview_Temp As Order_Overview = Me.WidgetView.Documents(k).Control
                                            Order_Overview_Temp.Tool_Inpos_Message_Import(Tool_Inpos_Message(Index), True)
                                            Exit For
                                        End If
                                    Next
                                End If
                                Exit For
                            End If
                        Next
                    End If
                End If
                ' This runs even when no slot was given, so the tool value is removed from every
                ' standby collection. A collection that rejects the removal is skipped silently.
                Dim Length_Tool_Standby As Integer = Tool_Standby.Length - 1
                For i = 0 To Length_Tool_Standby Step 1
                    Try
                        Tool_Standby(i).Remove(Tool_Index)
                    Catch ex As Exception
                    End Try
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the first slot whose Tool_In_Used value is 3 is processed on each tick, because the
    ''' outer loop exits after it whether or not that slot is wired. For that slot, the input of the
    ''' IO box with the same name decides the outcome: input 1 drives the output to 0 and sends the
    ''' panel False, and any other value keeps the output at 1 and sends True.
    ''' </summary>
    Private Sub Task_Tool_Inpos_Cycle_Scanner_3_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Task_Tool_Inpos_Cycle_Scanner_3.Elapsed
        For j As Integer = 0 To Tool_In_Used.Length - 1 Step 1
            Dim Flag As Boolean = Tool_In_Used(j) = 3
            If Flag Then
                Dim Sync As Boolean = Tool_Inpos_Module_Name(j) <> "NO" And Tool_Inpos_Input(j) > 0 And Tool_Inpos_Output(j) > 0
                If Sync Then
                    For index = 0 To IO_Box.Length - 1
                        Dim Inspection_Complete As Boolean = IO_Box_Name(index) = Tool_Inpos_Module_Name(j) 'Make sure-name/address
                        If Inspection_Complete Then
                            ' The input is 1-based as well, so input channel 3 reads column 2 of
                            ' this box's row.
                            Dim Inspection_Pick_Result As Boolean = IO_Box_Input_Value(index, Tool_Inpos_Input(j) - 1) = 1 'Now is one pack not support multi pack-
                            If Inspection_Pick_Result Then
                                IO_Box_Output_Value(index, Tool_Inpos_Output(j) - 1) = 0 '发送信号量close
                                If Me.WidgetView.Documents.Count > 0 Then
                                    For k As Integer = 0 To Me.WidgetView.Documents.Count - 1 Step 1
                                        If CInt(WidgetView.Documents(k).Tag.ToString) = 3 Then 'Only refresh current task
                                            Dim Order_Overview_Temp As Order_Overview = WidgetView.Documents(k).Control
                                            With Order_Overview_Temp
                                                .Tool_Inpos_Message_Import(Tool_Inpos_Message(j), False)
                                            End With
                                            Exit For
                                        End If
                                    Next
                                End If
                            Else
                                IO_Box_Output_Value(index, Tool_Inpos_Output(j) - 1) = 1 '发送信号量open
                                If WidgetView.Documents.Count > 0 Then
                                    For k As Integer = 0 To Me.WidgetView.Documents.Count - 1 Step 1
                                        If CInt(WidgetView.Documents(k).Tag.ToString) = 3 Then 'Only refresh current task
                                            Dim Order_Overview_Temp As Order_Overview = WidgetView.Documents(k).Control
                                            With Order_Overview_Temp
                                                .Tool_Inpos_Message_Import(Tool_Inpos_Message(j), True)
                                            End With
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            Exit For
                        End If
                    Next
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The sender is an object array. Element 0 is the tool value and element 2 is an integer array
    ''' of standby collection indexes. Negative indexes are skipped, and from each other collection
    ''' the value is removed once if present. For example, {7, x, {0, -1, 2}} removes 7 from
    ''' collections 0 and 2.
    ''' </summary>
    Private Sub Task_3_Tool_Standby_Used_Event(sender As Object, e As System.EventArgs)
        Dim Param As Object() = sender, Can_Remove As Boolean, Tool_Type As Integer
        If Not Param Is Nothing Then
            If Param.Length > 0 Then
                Tool_Type = CInt(Param(0))
                Dim Tool_Type_Array() As Integer = Param(2)
                For i As Integer = 0 To Tool_Type_Array.Length - 1 Step 1
                    If Tool_Type_Array(i) > -1 Then
                        Can_Remove = Tool_Standby(Tool_Type_Array(i)).IndexOf(Tool_Type) >= 0
                        If Can_Remove Then
                            Tool_Standby(Tool_Type_Array(i)).Remove(Tool_Type)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' This uses the same packing as the start event. Writing 0 to Tool_In_Used takes the slot out
    ''' of the scanner's match on value 3. The matching output is driven low before the scanner
    ''' timer is disabled. When the slot is -1 or unwired, the timer is left running.
    ''' </summary>
    Private Sub Task_3_Tool_Stop_Used_Event(sender As Object, e As System.EventArgs)
        Dim Package As Integer() = sender
        Dim Index As Integer, Close_Valve As Boolean = False
        If Not Package Is Nothing Then
            If Package.Length > 0 Then
                Dim Tool_Index As Integer = Package(0)
                Index = Package(1)
                Close_Valve = Index > -1
                If Close_Valve Then
                    Tool_In_Used(Index) = 0
                    Close_Valve = Tool_Inpos_Module_Name(Index) <> "NO" And Tool_Inpos_Input(Index) > 0 And Tool_Inpos_Output(Index) > 0
                    If Close_Valve Then
                        For i As Integer = 0 To IO_Box.Length - 1 Step 1
                            Dim Inspection_Complete As Boolean = IO_Box_Name(i) = Tool_Inpos_Module_Name(Index) 'Make sure-name/address
                            If Inspection_Complete Then
                                IO_Box_Output_Value(i, Tool_Inpos_Output(Index) - 1) = 0
                                Task_Tool_Inpos_Cycle_Scanner_3.Enabled = False
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub

End Class
