' Drives the in-position output of each tool's IO module and keeps per-station standby lists for
' the multi runtime. A start event stores a tool's state in Tool_In_Used, switches the module
' output on, refreshes the runtime and reports to the order overview widget. A stop event resets
' the state to 0 and switches the output off. While a tool is in state 2, the scanner timer
' mirrors the module input onto the output and reports each result to the overview as False or
' True. The standby event adds a value to the listed stations' Tool_Standby lists, and the start
' event later removes that value from all of them.
Imports TELVIRIX.Multi_Input
Imports TELVIRIX.Multi_Output
Imports TELVIRIX.Order_Overview
Imports TELVIRIX.Standard
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports HslCommunication

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    'Arraylist = Station für Werkzeug 

    Private Sub Task_Tool_Inpos_Cycle_Scanner_2_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Task_Tool_Inpos_Cycle_Scanner_2.Elapsed
        ' The loop ends at the first tool whose state is 2, so each tick updates at most one tool,
        ' the lowest index in that state.
        For Tool = 0 To Tool_In_Used.Length - 1

            If Tool_In_Used(Tool) = 2 Then
                ' Tools bound to "Station" or with a zero input or output number are skipped. The
                ' numbers are 1-based, so both must be above 0 before the -1 below gives a valid
                ' column.
                If Tool_Inpos_Module_Name(Tool) <> "Station" And Me.Tool_Inpos_Input(Tool) > 0 _
                   And Me.Tool_Inpos_Output(Tool) > 0 Then

                    'Modul ist freigeben für den Werkstückträger
                    For Start_Out_Modul As Integer = 0 To IO_Box.Length - 1
                        ' Only the first IO box whose name matches the tool's module is used.
                        If IO_Box_Name(Start_Out_Modul) = Tool_Inpos_Module_Name(Tool) Then
                            ' For example, input number 3 reads column 2 of this box. A reading of
                            ' 1 clears the output and sends False to the overview, and any other
                            ' value sets the output and sends True.
                            If IO_Box_Input_Value(Start_Out_Modul, Tool_Inpos_Input(Tool) - 1) = 1 Then
                                IO_Box_Output_Value(Start_Out_Modul, Tool_Inpos_Output(Tool) - 1) = 0
                                If WidgetView.Documents.Count > 0 Then
                                    For Order_End_Cycle As Integer = 0 To WidgetView.Documents.Count - 1
                                        ' Each widget document's Tag must convert to an Integer,
                                        ' or CInt throws. The document tagged 2 holds the
                                        ' Order_Overview control that receives tool messages, and
                                        ' only the first such document is told.
                                        If CInt(WidgetView.Documents(Order_End_Cycle).Tag.ToString()) = 2 Then
                                            Dim Order_Overview_Tool_Teach_End As Order_Overview = WidgetView.Documents(Order_End_Cycle).Control
                                            Order_Overview_Tool_Teach_End.Tool_Inpos_Message_Import(Tool_Inpos_Message(Tool), False)
                                            Exit For
                                        End If
                                    Next
                                End If
                            Else
                                IO_Box_Output_Value(Start_Out_Modul, Tool_Inpos_Output(Tool) - 1) = 1
                                If WidgetView.Documents.Count > 0 Then
                                    For Order_End_Cycle As Integer = 0 To WidgetView.Documents.Count - 1
                                        If CInt(WidgetView.Documents(Order_End_Cycle).Tag.ToString()) = 2 Then
                                            Dim Order_Overview_Tool_Teach_End As Order_Overview = WidgetView.Documents(Order_End_Cycle).Control
                                            Order_Overview_Tool_Teach_End.Tool_Inpos_Message_Import(Tool_Inpos_Message(Tool), True)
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

    Private Sub Task_2_Tool_Standby_Used_Event(sender As Object, e As System.EventArgs)
        ' A sender that is not an Object array throws on this conversion.
        Dim Payload() As Object = sender
        If Payload IsNot Nothing AndAlso Payload.Length > 0 Then
            ' sender must be an Object array of at least three items: Payload(0) the value to queue and
            ' Payload(2) an Integer array of station indexes, where -1 entries are skipped.
            Dim argument As Integer = Payload(0)
            Dim argument2 = Payload(1)
            Dim argument3() As Integer = Payload(2)
            For Tool = 0 To argument3.Length - 1

                If argument3(Tool) > -1 Then
                    ' Contains keeps each value at most once per station list, so repeated standby
                    ' events for the same value do not queue it twice.
                    If Not Tool_Standby(argument3(Tool)).Contains(argument) Then
                        Tool_Standby(argument3(Tool)).Add(argument)
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub Task_2_Tool_Start_Used_Event(sender As Object, e As System.EventArgs)
        ' The sender must be an Integer array with at least two items: Payload(0) is the value
        ' written as tool state and removed from standby, and Payload(1) is the tool index. An
        ' index of -1 skips the output step but still runs the standby cleanup.
        Dim Payload() As Integer = sender
        If Payload IsNot Nothing AndAlso Payload.Length > 0 Then
            Dim argument As Integer = Payload(0)
            Dim argument2 = Payload(1)

            If argument2 > -1 Then
                ' Payload(0) becomes the tool's state, and the cycle scanner only acts on state 2. Stop
                ' resets it to 0.
                Tool_In_Used(argument2) = argument

                If Me.Tool_Inpos_Module_Name(argument2) <> "Station" And Me.Tool_Inpos_Input(argument2) > 0 _
                And Me.Tool_Inpos_Output(argument2) > 0 Then

                    'Modul ist freigeben für den Werkstückträger
                    For Start_Out_Modul As Integer = 0 To IO_Box.Length - 1
                        If IO_Box_Name(Start_Out_Modul) = Me.Tool_Inpos_Module_Name(argument2) Then
                            ' Setting the output and refreshing with True here switches the module
                            ' on immediately, without waiting for the next scanner tick.
                            IO_Box_Output_Value(Start_Out_Modul, Me.Tool_Inpos_Output(argument2) - 1) = 1
                            Runtime_Refresh(Me, True)
                            If WidgetView.Documents.Count > 0 Then
                                For Tool_Teach = 0 To WidgetView.Documents.Count - 1

                                    If CInt(WidgetView.Documents(Tool_Teach).Tag.ToString()) = 2 Then
                                        Dim Order_Overview_Tool_Teach As Order_Overview = WidgetView.Documents(Tool_Teach).Control
                                        Order_Overview_Tool_Teach.Tool_Inpos_Message_Import(Tool_Inpos_Message(argument2), True)
                                        Exit For
                                    End If
                                Next
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If

            ' The start value is removed from every station's standby list, undoing the adds made
            ' by the standby event. Any exception is swallowed, so the remaining lists are still
            ' processed.
            For End_Cycle_Index As Integer = 0 To Tool_Standby.Length - 1
                Try
                    Tool_Standby(End_Cycle_Index).Remove(argument)
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    Private Sub Task_2_Tool_Stop_Used_Event(sender As Object, e As System.EventArgs)
        ' Uses the same layout as the start payload. Payload(1) is the tool index, and -1 leaves
        ' the state and outputs untouched.
        Dim Payload() As Integer = sender
        If Payload IsNot Nothing AndAlso Payload.Length > 0 Then
            Dim argument As Integer = Payload(0)
            Dim argument2 As Integer = Payload(1)

            If argument2 > -1 Then
                ' State 0 takes the tool out of the scanner's work, since the scanner acts only on
                ' state 2.
                Tool_In_Used(argument2) = 0

                If Me.Tool_Inpos_Module_Name(argument2) <> "Station" And Me.Tool_Inpos_Input(argument2) > 0 _
                    And Me.Tool_Inpos_Output(argument2) > 0 Then

                    'Modul ist freigeben für den Werkstückträger
                    For Start_Out_Modul As Integer = 0 To IO_Box.Length - 1
                        If IO_Box_Name(Start_Out_Modul) = Me.Tool_Inpos_Module_Name(argument2) Then
                            ' Clears the output and refreshes with False. Unlike start and the
                            ' scanner, stop sends no message to the order overview.
                            IO_Box_Output_Value(Start_Out_Modul, Me.Tool_Inpos_Output(argument2) - 1) = 0
                            Runtime_Refresh(Me, False)
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Sub
End Class
