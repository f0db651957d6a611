' Finishes a Pset step on a background worker and shows the outcome in the accordion step list.
' The worker reads the result flag from its argument and disables the order panel. For Pset type 0
' it switches off the hotspot start output, ends the tool job, stores the result and may re-enable
' the tool. It then marshals a status code to AccordionControlElement_Pic_Change through Me.Invoke
' and may raise a sequence audio action, reading shared fields such as Current_Step_ID and
' Task_ID.
Imports System.Data.OleDb
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars.FluentDesignSystem
Imports InTheHand
Imports DevExpress.XtraTreeList

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Takes an Integer array as sender: element 0 is the one-based step ID, used minus one as the
    ''' index into AccordionControlElement, and element 1 picks the image. Codes outside 0 to 5
    ''' change nothing, and any exception, such as one from a step ID out of range, is caught and
    ''' discarded.
    ''' </summary>
    Private Sub AccordionControlElement_Pic_Change(sender As Object, e As EventArgs)
        Dim Tool_Pic_Status() As Integer = sender
        Try
            Select Case Tool_Pic_Status(1)
                Case 0
                    AccordionControlElement(Tool_Pic_Status(0) - 1).ImageOptions.SvgImage = My.Resources.play_button_gray
                Case 1
                    AccordionControlElement(Tool_Pic_Status(0) - 1).ImageOptions.SvgImage = My.Resources.play_button_green
                Case 2
                    AccordionControlElement(Tool_Pic_Status(0) - 1).ImageOptions.SvgImage = My.Resources.play_button_red
                Case 3
                    AccordionControlElement(Tool_Pic_Status(0) - 1).ImageOptions.SvgImage = My.Resources.play_button_orang
                Case 4
                    AccordionControlElement(Tool_Pic_Status(0) - 1).ImageOptions.SvgImage = My.Resources.step_ok_green
                    ' Codes 4 and 5 also select the element and return focus to the control, so
                    ' that step becomes the current one.
                    AccordionControl.SelectedElement = AccordionControlElement(Tool_Pic_Status(0) - 1)
                    Me.Focus()
                Case 5
                    AccordionControlElement(Tool_Pic_Status(0) - 1).ImageOptions.SvgImage = My.Resources.step_run_yellow
                    AccordionControl.SelectedElement = AccordionControlElement(Tool_Pic_Status(0) - 1)
                    Me.Focus()

            End Select
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs off the UI thread, so the panel change goes through gui_ThreadSafe and the icon change
    ''' through Me.Invoke. e.Argument must be an object array with the result flag at index 1, and
    ''' e.Result echoes that flag.
    ''' </summary>
    Private Sub Pset_Finish_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Pset_Finish_BackgroundWorker.DoWork
        Dim Param() As Object = e.Argument
        Dim Pset_Result As Boolean = Param(1)
        e.Result = Pset_Result
        Dim Seq_Enable As Boolean = False
        gui_ThreadSafe.SetComponentEnable(TELVIRIX_Order_DocumentPanel, False)
        Dim Audio_Check As Integer = Current_Pset_Type
        Select Case Audio_Check
            Case 0
                ' The output is switched off only when a device is named and its output value is a
                ' positive, one-based channel.
                Dim Trigger_Compare As Boolean = Current_Hotspot_Starting_Condition_Device_Name <> CommonFunction.NA_String And Current_Hotspot_Starting_Condition_Output_Value > 0
                If Trigger_Compare = True Then
                    Dim IO_Index As Integer = -1
                    Try
                        Dim Range As Integer = IO_Box_Name.Length - 1
                        Dim index As Integer
                        For index = 0 To Range Step 1
                            Dim Condition_Match As Boolean = IO_Box_Name(index) = Current_Hotspot_Starting_Condition_Device_Name
                            If Condition_Match Then
                                IO_Index = index
                                Dim Send_Param(3) As Integer
                                Send_Param(0) = Task_ID
                                Send_Param(1) = IO_Index
                                ' Converts to zero-based, so an output value of 3 becomes channel
                                ' 2.
                                Send_Param(2) = Current_Hotspot_Starting_Condition_Output_Value - 1
                                Send_Param(3) = 0 'Switch-off

                                RaiseEvent IO_Box_Output_Send(Send_Param, Nothing)
                                ' Only the first IO box whose name matches gets the switch-off
                                ' event, and none is raised without a match.
                                Exit For

                            End If

                        Next
                    Catch ex As Exception

                    End Try
                End If
                Dim Tool_Param(2) As Integer
                Tool_Param(0) = Task_ID
                Tool_Param(1) = Current_Tool_Index
                Tool_Param(2) = 0
                RaiseEvent Tool_Finish_Job(Tool_Param, Nothing)
                ' A return of 1 enables the sequence and 0 disables it. Any other value keeps
                ' Seq_Enable False, as does any Pset type other than 0.
                Dim Pset_Type As Integer = Pset_Store_DataTable(Pset_Result)
                Select Case Pset_Type
                    Case 0
                        Seq_Enable = False
                    Case 1
                        Seq_Enable = True
                End Select
                ' Waits half a second after finishing the job; the same Tool_Param array, still
                ' holding 0, is reused for the enable event.
                Threading.Thread.Sleep(500)
                ' Keeps -1, meaning no tool, from indexing Tool_Enable_Status.
                If Current_Tool_Index > -1 Then
                    If Tool_Enable_Status(Current_Tool_Index) = 1 Then
                        RaiseEvent Tool_Enable_Send(Tool_Param, Nothing)
                    End If
                End If
        End Select
        Dim Tool_Pic_Status() As Integer = New Integer(1) {}
        Tool_Pic_Status(0) = Current_Step_ID
        ' A True result ends the worker here, with no icon update and no audio action.
        If Pset_Result = True Then
            Tool_Pic_Status(1) = 2
            Exit Sub
        ElseIf Seq_Enable = True Then
            Tool_Pic_Status(1) = 1
            ' Control.Invoke calls an EventHandler with the single argument as sender and empty
            ' EventArgs, so the array arrives as sender. Status 1 selects the green icon.
            Me.Invoke(New EventHandler(AddressOf AccordionControlElement_Pic_Change), New Object() {Tool_Pic_Status})
        Else
            Tool_Pic_Status(1) = 2
            ' Status 2 selects the red icon.
            Me.Invoke(New EventHandler(AddressOf AccordionControlElement_Pic_Change), New Object() {Tool_Pic_Status})
        End If
        If Current_Step_Audio_Device <> CommonFunction.NA_String Then
            Dim Audio_Index As Integer = -1
            ' Uses the first row whose Audio_Device column matches, and Audio_Index stays -1 when
            ' none does.
            For index = 0 To Audio_DataTable.Rows.Count - 1 Step 1
                Dim match As Boolean = Audio_DataTable.Rows(index).Item("Audio_Device").ToString = Current_Step_Audio_Device
                If match Then
                    Audio_Index = index
                    Exit For
                End If
            Next
            If Audio_Index > -1 Then
                Dim Step_Audio_Check As Boolean = Current_Step_Audio_Mode <> ""
                If Step_Audio_Check = True Then
                    ' Only modes containing Sequence raise the audio event, passing the row index
                    ' and action code 3.
                    Dim Audio_Sequence_Act As Boolean = Current_Step_Audio_Mode.Contains("Sequence")
                    If Audio_Sequence_Act = True Then
                        Dim Audio_Data() As Integer = New Integer(1) {}
                        Audio_Data(0) = Audio_Index
                        Audio_Data(1) = 3
                        RaiseEvent Audio_Act_Event(Audio_Data, Nothing)
                    End If
                End If
            End If
        End If
    End Sub
End Class
