' Handles the runtime events for task 4: counting down and closing its widget document, queuing
' logger rows for upload, and driving a tool-in-position signal through IO box outputs. Each
' handler finds the task-4 document by scanning WidgetView.Documents for a Tag that converts to 4.
' A start event records the tool in Tool_In_Used, turns the matching output on and enables the
' cycle scanner. The scanner then sets that output and the overview message from the module's
' input. A stop event clears the slot, turns the output off and disables the scanner, while
' standby events add tools to the Tool_Standby lists and the start event removes them.
Imports TELVIRIX_Logger
Imports DevExpress.XtraBars.Docking2010.Views

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declare - Control Data"

#End Region

#Region "Define colection of DataTable in standby tank, this Datatable will be upload to Database, once DB online"
#End Region

#Region "Event - Timer Event"
    ''' <summary>
    ''' On each tick, decrements Task_4_Finish_Count once and writes it into the task-4 document
    ''' caption. When the count reaches zero or below, the document is disposed and this timer
    ''' disables itself. With no task-4 document open the count is left unchanged and the timer
    ''' keeps firing. Example: a count of 3 gives captions ending 2, 1 and then 0, and the document
    ''' is closed on the third tick.
    ''' </summary>
    Private Sub Task_4_Dispose_Delay_Elapsed(sender As Object, e As EventArgs) Handles Task_4_Dispose_Delay.Elapsed
        Dim Widget_Visible As Boolean
        Dim Order_Overview_X As Integer
        Dim End_Layout As Boolean
        Dim Task_Found As Boolean

        If WidgetView.Documents.Count > 0 Then Widget_Visible = True Else Widget_Visible = False
        If Widget_Visible = True Then
            For Order_Overview_X = 0 To WidgetView.Documents.Count - 1
                ' Each document's Tag must convert to an integer, or CInt throws here.
                Task_Found = CInt(WidgetView.Documents(Order_Overview_X).Tag.ToString) = 4
                If Task_Found = True Then
                    Task_4_Finish_Count -= 1
                    WidgetView.Documents(Order_Overview_X).Caption = Task_4_Name & "" & Task_4_Finish_Count.ToString & ""
                    If Task_4_Finish_Count <= 0 Then End_Layout = True Else End_Layout = False
                    If End_Layout = True Then
                        WidgetView.Documents(Order_Overview_X).Dispose()
                        GC.Collect()
                        Task_4_Dispose_Delay.Enabled = False
                    End If
                    ' Only the first task-4 document is counted down per tick.
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region

#Region "Event - Data Table (Delegate from Logger Form for real time upload in database)"
    ''' <summary>
    ''' Receives a logger row as an Object array in sender and queues it in DataTable_Standby, but
    ''' only while a task-4 document is open; without one the row is not added. Any error from Add
    ''' is swallowed.
    ''' </summary>
    Private Sub Task_4_DataTable_Upload_Event(sender As Object, e As EventArgs)
        Dim Data() As Object = sender
        Dim Task_4_Document As BaseDocument
        Dim Bypass As Boolean

        If WidgetView.Documents.Count > 0 Then
            For Order_Overview_X = 0 To WidgetView.Documents.Count - 1
                Task_4_Document = WidgetView.Documents(Order_Overview_X)
                Bypass = CInt(Task_4_Document.Tag.ToString) = 4
                If Bypass = True Then
                    Try
                        DataTable_Standby.Add(Data)
                    Catch ex As Exception

                    End Try
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region

#Region "Event - Tool Start Used"
    ''' <summary>
    ''' Handles a tool starting: sender is an Integer array holding the tool number and then the
    ''' position slot index. A slot of -1 skips the IO work, but the tool is still taken off the
    ''' standby lists below.
    ''' </summary>
    Private Sub Task_4_Tool_Start_Used_Event(sender As Object, e As EventArgs)

        Dim Data() As Integer = sender
        Dim Comfirm_Data As Boolean
        Dim Used As Integer
        Dim Start As Integer
        Dim Bypass_Comfirm As Boolean
        Dim Module_Active As Boolean
        Dim Widget_Visible As Boolean
        Dim Tool_Used_Bypass As Boolean
        Dim Register_Logger As Order_Overview

        If Data IsNot Nothing AndAlso Data.Length > 0 Then Comfirm_Data = True Else Comfirm_Data = False
        If Comfirm_Data = True Then
            Used = Data(0)
            Start = Data(1)
            If Start > -1 Then Bypass_Comfirm = True Else Bypass_Comfirm = False
            If Bypass_Comfirm = True Then
                Tool_In_Used(Start) = Used
                ' A slot drives IO only when it has a module name and input and output numbers
                ' above zero. These numbers are 1-based, so the -1 below converts them to the
                ' 0-based column of the IO value arrays.
                Module_Active = Tool_Inpos_Module_Name(Start) <> "" And Tool_Inpos_Input(Start) > 0 And Tool_Inpos_Output(Start) > 0
                If Module_Active = True Then
                    For IO_Box_X = 0 To Me.IO_Box.Length - 1
                        If IO_Box_Name(IO_Box_X) = Tool_Inpos_Module_Name(Start) Then
                            ' Raises the in-position output and starts the scanner, which from
                            ' then on sets this output from the input signal.
                            IO_Box_Output_Value(IO_Box_X, Tool_Inpos_Output(Start) - 1) = 1
                            Task_Tool_Inpos_Cycle_Scanner_4.Enabled = True
                            If WidgetView.Documents.Count > 0 Then Widget_Visible = True Else Widget_Visible = False
                            If Widget_Visible = True Then
                                For Order_Overview_X = 0 To WidgetView.Documents.Count - 1
                                    Tool_Used_Bypass = CInt(WidgetView.Documents(Order_Overview_X).Tag.ToString) = 4
                                    If Tool_Used_Bypass = True Then
                                        Register_Logger = CType(WidgetView.Documents(Order_Overview_X).Control, Order_Overview)
                                        ' Passes True, as the scanner also does while the input is
                                        ' still off.
                                        Show_Tool_Inpos_Message(Register_Logger, Tool_Inpos_Message(Start), True)
                                        Exit For
                                    End If
                                Next
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If

            ' A tool that has started is taken out of every Tool_Standby list, whatever the slot
            ' value was; errors there are ignored.
            For Module_Data_X = 0 To Tool_Standby.Length - 1
                Try
                    Tool_Standby(Module_Data_X).Remove(Used)
                Catch ex As Exception

                End Try
            Next
        End If
    End Sub
#End Region

#Region "Event - Sequence Scan"
    ''' <summary>
    ''' Takes the first slot whose Tool_In_Used value equals 4, finds its IO box by module name, and
    ''' sets the output opposite to the input. Input 1 turns the output off and shows the message
    ''' with False; input 0 keeps the output on and shows it with True. Later slots holding 4 are
    ''' not examined in the same tick.
    ''' </summary>
    Private Sub Task_Tool_Inpos_Cycle_Scanner_4_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Task_Tool_Inpos_Cycle_Scanner_4.Elapsed
        Dim Registry_Active As Boolean
        Dim Module_Active As Boolean
        Dim Tool_Inpos_Input_Status As Boolean
        Dim IO_Box_Limit As Integer
        Dim Tool_Inpos_Registry_X As Integer
        Dim IO_Box_X As Integer
        Dim Order_Overview_X As Integer
        Dim Widget_Visible As Boolean
        Dim Tool_Used_Bypass As Boolean
        Dim Register_Logger As Order_Overview

        For Tool_Inpos_Registry_X = 0 To Tool_In_Used.Length - 1
            Registry_Active = Tool_In_Used(Tool_Inpos_Registry_X) = 4

            If Registry_Active = True Then
                Module_Active = Tool_Inpos_Module_Name(Tool_Inpos_Registry_X) <> "" And Tool_Inpos_Input(Tool_Inpos_Registry_X) > 0 And Tool_Inpos_Output(Tool_Inpos_Registry_X) > 0
                If Module_Active = True Then
                    IO_Box_Limit = Me.IO_Box.Length - 1
                    For IO_Box_X = 0 To IO_Box_Limit
                        If IO_Box_Name(IO_Box_X) = Tool_Inpos_Module_Name(Tool_Inpos_Registry_X) Then
                            ' Input numbers are 1-based, so input 3 reads column 2 of
                            ' IO_Box_Input_Value.
                            Tool_Inpos_Input_Status = IO_Box_Input_Value(IO_Box_X, Tool_Inpos_Input(Tool_Inpos_Registry_X) - 1) = 1
                            If Tool_Inpos_Input_Status = True Then
                                IO_Box_Output_Value(IO_Box_X, Tool_Inpos_Output(Tool_Inpos_Registry_X) - 1) = 0
                                If WidgetView.Documents.Count > 0 Then Widget_Visible = True Else Widget_Visible = False
                                If Widget_Visible = True Then
                                    For Order_Overview_X = 0 To WidgetView.Documents.Count - 1
                                        Tool_Used_Bypass = CInt(WidgetView.Documents(Order_Overview_X).Tag.ToString) = 4
                                        If Tool_Used_Bypass = True Then
                                            Register_Logger = CType(WidgetView.Documents(Order_Overview_X).Control, Order_Overview)
                                            Show_Tool_Inpos_Message(Register_Logger, Tool_Inpos_Message(Tool_Inpos_Registry_X), False)
                                            Exit For
                                        End If
                                    Next
                                End If
                            Else
                                IO_Box_Output_Value(IO_Box_X, Tool_Inpos_Output(Tool_Inpos_Registry_X) - 1) = 1
                                If WidgetView.Documents.Count > 0 Then Widget_Visible = True Else Widget_Visible = False
                                If Widget_Visible = True Then
                                    For Order_Overview_X = 0 To WidgetView.Documents.Count - 1
                                        Tool_Used_Bypass = CInt(WidgetView.Documents(Order_Overview_X).Tag.ToString) = 4
                                        If Tool_Used_Bypass = True Then
                                            Register_Logger = CType(WidgetView.Documents(Order_Overview_X).Control, Order_Overview)
                                            Show_Tool_Inpos_Message(Register_Logger, Tool_Inpos_Message(Tool_Inpos_Registry_X), True)
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            Exit For
                        End If
                    Next
                End If
                ' Stops after the first slot holding 4, whether or not its module was configured
                ' or its IO box was found.
                Exit For
            End If
        Next
    End Sub
#End Region

#Region "Event - Tool_Used"
    ''' <summary>
    ''' Handles a tool going to standby: sender holds the tool number, a tank object and an Integer
    ''' array of standby list indices. For each index above -1, the tool is appended to that
    ''' Tool_Standby list unless it is already there, so repeated events leave no duplicates.
    ''' Example: tool 7 with indices {2, -1, 5} adds 7 to lists 2 and 5 only.
    ''' </summary>
    Private Sub Task_4_Tool_Standby_Used_Event(sender As Object, e As EventArgs)
        Dim Data() As Object = sender
        Dim Comfirm_Data As Boolean
        Dim Used As Integer
        Dim Tank_Standby As Object
        Dim Check As Boolean

        If Data IsNot Nothing AndAlso Data.Length > 0 Then Comfirm_Data = True Else Comfirm_Data = False
        If Comfirm_Data = True Then
            Used = CInt(Data(0))
            Tank_Standby = Data(1)
            Dim Tank_Standby_Active_List() As Integer = CType(Data(2), Integer())
            For Tank_Standby_X = 0 To Tank_Standby_Active_List.Length - 1
                If Tank_Standby_Active_List(Tank_Standby_X) > -1 Then Check = True Else Check = False

                If Check = True Then
                    ' An IndexOf result below zero means the tool is not yet in that list.
                    Check = Tool_Standby(Tank_Standby_Active_List(Tank_Standby_X)).IndexOf(Used) < 0
                    If Check = True Then
                        Tool_Standby(Tank_Standby_Active_List(Tank_Standby_X)).Add(Used)
                    End If
                End If
            Next
        End If
    End Sub
#End Region

#Region "Event - Tool_Stop_Used"
    ''' <summary>
    ''' Handles a tool stopping: sender is an Integer array holding the tool number and then the
    ''' slot index. For a slot above -1 it clears Tool_In_Used, turns the output off and disables
    ''' the scanner. If the module is not configured or no IO box name matches, the scanner is not
    ''' disabled here.
    ''' </summary>
    Private Sub Task_4_Tool_Stop_Used_Event(sender As Object, e As EventArgs)

        Dim Data() As Integer = sender
        Dim Comfirm_Data As Boolean
        Dim Start As Integer
        Dim Tool As Integer
        Dim Bypass_Comfirm As Boolean
        Dim Module_Active As Boolean
        Dim IO_Box_X As Integer

        If Data IsNot Nothing AndAlso Data.Length > 0 Then Comfirm_Data = True Else Comfirm_Data = False
        If Comfirm_Data = True Then
            Tool = Data(0)
            Start = Data(1)
            If Start > -1 Then
                Bypass_Comfirm = True
            Else
                Bypass_Comfirm = False
            End If
            If Bypass_Comfirm = True Then
                ' Zero frees the slot, so the scanner, which acts only on slots holding 4, no
                ' longer picks it up.
                Tool_In_Used(Start) = 0
                Module_Active = Tool_Inpos_Module_Name(Start) <> "" And Tool_Inpos_Input(Start) > 0 And Tool_Inpos_Output(Start) > 0
                If Module_Active = True Then
                    For IO_Box_X = 0 To Me.IO_Box.Length - 1
                        If IO_Box_Name(IO_Box_X) = Tool_Inpos_Module_Name(Start) Then
                            IO_Box_Output_Value(IO_Box_X, Tool_Inpos_Output(Start) - 1) = 0
                            Task_Tool_Inpos_Cycle_Scanner_4.Enabled = False
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Sub
#End Region

End Class
