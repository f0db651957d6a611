' On each tick of this timer, one tool's work cycle is driven. While the stop signal is clear, the
' tick does four things in turn. It drives the hotspot's IO output once. It checks the starting
' condition against IO box inputs. While the transfer flag is clear, it sends the tool's Pset
' parameters. Once that flag is set, it sends an enable or disable command whenever readiness
' changes. The Current_Tool_* flags are shared state: Final_Enable and Final_Disable make each
' command go out only once per transition. A device name of "SPEC" skips all IO box handling.
Imports System.Timers
Imports DevExpress.XtraEditors
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub Pset_Type01_Cycle_Scanner_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Pset_Type01_Cycle_Scanner.Elapsed
        ' Copied at the start so the connect-status lookup further down uses the index as it was
        ' when this tick began.
        Dim Tool_Index As Integer = Current_Tool_Index
        If Not Current_Tool_Stop_Work_Signal Then
            ' A connect status of 0 clears the transfer flag, so the parameter branch below runs
            ' again on later ticks.
            Select Case Current_Tool_Connect_Status
                Case 0
                    Current_Tool_Parameter_Transfer_Signal = False
            End Select

            ' The output value is 1-based and 0 means no output, so the event gets the zero-based
            ' number. For example, a value of 3 sends output 2 of the matching box.
            ' Current_Tool_IO_Output_Signal keeps this to one send.
            If Current_Hotspot_Starting_Condition_Output_Value > 0 And Current_Hotspot_Starting_Condition_Device_Name <> "SPEC" Then
                If Not Current_Tool_IO_Output_Signal Then
                    Dim Match_Index As Integer = -1
                    Try
                        For buffer_Int As Integer = 0 To IO_Box_Name.Length - 1
                            If IO_Box_Name(buffer_Int) = Current_Hotspot_Starting_Condition_Device_Name Then
                                Match_Index = buffer_Int
                                ' The payload is the task, the matched box index, the output
                                ' number and 1.
                                RaiseEvent IO_Box_Output_Send(New Integer() {Task_ID, Match_Index, Current_Hotspot_Starting_Condition_Output_Value - 1, 1}, Nothing)
                                Current_Tool_IO_Output_Signal = True
                                Exit For
                            End If
                        Next
                    Catch ex As Exception

                    End Try
                End If
            End If

            'Starting conditoin check
            If Current_Hotspot_Starting_Condition_Device_Name <> "SPEC" Then
                ' When the check fails, the hotspot's message is shown in red in the status popup
                ' and readiness is cleared. That readiness gates the enable step below.
                If Starting_Condition_Detect(Current_Hotspot_Starting_Condition_Device_Name, Current_Hotspot_Starting_Condition_In_Used, Current_Hotspot_Starting_Condition_Value) Then
                    Current_Tool_Ready_Signal = True
                    Status_FlyPanel.HidePopup()
                Else
                    Bottom_Message_LabelControl.Text = Current_Hotspot_Starting_Condition_Display_Message
                    Bottom_Message_LabelControl.Appearance.ForeColor = Color.Red
                    Current_Tool_Ready_Signal = False
                    Status_FlyPanel.ShowPopup()
                End If
            Else
                Current_Tool_Ready_Signal = True
            End If

            ' Readiness has already been updated at this point, but no enable, disable or
            ' parameter event is raised while force-disabled.
            If Current_Tool_Force_Disable Then
                Return
            End If

            If Current_Tool_Parameter_Transfer_Signal Then
                ' Enabling needs both readiness and position. Final_Enable stops the command from
                ' repeating on every tick.
                If Current_Tool_Ready_Signal And Position_Enable_Signal Then
                    If Not Current_Tool_Final_Enable Then
                        If Current_Hotspot_Starting_Condition_Device_Name <> "SPEC" Then
                            ' For a named device, the command is only raised when its enable
                            ' signal is 1. The flags below still flip, so the transition counts as
                            ' done either way.
                            If Current_Hotspot_Starting_Condition_Enable_Signal = 1 Then
                                RaiseEvent Tool_Enable_Send(New Integer() {Task_ID, Current_Tool_Index, 1}, Nothing)
                            End If
                        Else
                            RaiseEvent Tool_Enable_Send(New Integer() {Task_ID, Current_Tool_Index, 1}, Nothing)
                        End If
                        Current_Tool_Final_Enable = True
                        Current_Tool_Final_Disable = False
                        flyPanel_Pset_Type01_ToolStatus.HidePopup()
                    End If
                Else
                    ' Final_Disable keeps the disable command to once per transition. It is reset
                    ' only when the tool is next enabled.
                    If Not Current_Tool_Final_Disable Then
                        If Current_Hotspot_Starting_Condition_Device_Name <> "SPEC" Then
                            If Current_Hotspot_Starting_Condition_Enable_Signal = 1 Then
                                RaiseEvent Tool_Enable_Send(New Integer() {Task_ID, Current_Tool_Index, 0}, Nothing)
                            End If
                        Else
                            RaiseEvent Tool_Enable_Send(New Integer() {Task_ID, Current_Tool_Index, 0}, Nothing)
                        End If
                        Current_Tool_Final_Enable = False
                        Current_Tool_Final_Disable = True
                        ' A reason is shown only when position is the cause. The hide timer closes
                        ' the popup later.
                        If Not Position_Enable_Signal Then
                            Pset_Type01_Disable_Reason_LabelControl.Text = rm.GetString("Position_Not_Ready")
                            Pset_Type01_Disable_Reason_LabelControl.Appearance.ForeColor = Color.Black
                            flyPanel_Pset_Type01_ToolStatus.ShowPopup()
                            Hide_Pset_Type01_Disable_Reason_Timer.Enabled = True
                        End If
                    End If
                End If
            Else
                ' Parameters are sent on every tick while the transfer flag stays clear and the
                ' tool reports status 1. Status 0 sends nothing.
                Select Case Tool_Connect_Status(Tool_Index)
                    Case 0

                    Case 1
                        ' Values are packed by position in this fixed order, and the whole array
                        ' travels as the third element of the event payload.
                        Dim Pset_Parameter() As Object = {Current_VIN, Current_Pset_ID, Current_App_ID, Current_Torque_Threshold, Current_Target_Torque, Current_Max_Torque, Current_Min_Torque, Current_Target_Angle, Current_Max_Angle, Current_Min_Angle, Current_Torque_Control, Current_Angle_Control, Current_Torque_Rate, Current_Pset_Position_Control, Current_Tool_Offline_Signal, Current_Tool_ID, Current_Angle_Rate}
                        RaiseEvent Tool_Parameter_Transfer(New Object() {Task_ID, Current_Tool_Index, Pset_Parameter}, Nothing)
                End Select
            End If
        Else
            ' Setting the stop signal turns off this scanner, so no more ticks run until it is
            ' enabled again.
            Pset_Type01_Cycle_Scanner.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Scans IO_Box_Name for the first box equal to Device_Name and reads its 16 inputs, keeping
    ''' only the bits selected in Input_Select. It then builds one digit string from those inputs
    ''' and one from Input_Value, and compares the two. Input_Select and Input_Value are read at
    ''' indices 0 to 15.
    ''' </summary>
    Private Function Starting_Condition_Detect(ByVal Device_Name As String, ByVal Input_Select() As Integer, ByVal Input_Value() As Integer) As Boolean
        Dim Detect_Flag As Boolean = False
        ' Holds one value per input bit (indices 0 to 15), with unselected bits forced to 0.
        Dim Input_Value_Integer(15) As Integer
        Dim starting_condition_name As String = ""
        Dim starting_condition_value As String = ""
        Dim Match_Index As Integer = -1
        Dim Select_Count As Integer = 0
        Try
            For buffer_Int As Integer = 0 To IO_Box_Name.Length - 1
                If IO_Box_Name(buffer_Int) = Device_Name Then
                    Match_Index = buffer_Int
                    For Bit_Index As Integer = 0 To 15
                        If Input_Select(Bit_Index) = 1 Then
                            Input_Value_Integer(Bit_Index) = IO_Box_Input_Value(buffer_Int, Bit_Index)
                        Else
                            Input_Value_Integer(Bit_Index) = 0
                        End If
                        starting_condition_name &= Input_Value_Integer(Bit_Index).ToString
                        starting_condition_value &= Input_Value(Bit_Index).ToString
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
        ' Passes only when all 16 digits match. Unselected bits read as 0, so Input_Value must
        ' hold 0 there too. For example, selecting only bit 0 with that input on gives
        ' "1000000000000000", and Input_Value must be 1 followed by fifteen 0s. A hotspot without a
        ' device name has no condition and passes; a named box that is not found fails.
        If (Match_Index >= 0 OrElse Device_Name = "") AndAlso starting_condition_name = starting_condition_value Then
            Detect_Flag = True
        Else
            Detect_Flag = False
        End If
        Starting_Condition_Detect = Detect_Flag

    End Function
    ''' <summary>
    ''' One-shot: the timer turns itself off before hiding the tool-status popup, so it fires once
    ''' each time the disable path enables it.
    ''' </summary>
    Private Sub Hide_Pset_Type01_Disable_Reason_Timer_Elapsed(sender As System.Object, e As System.EventArgs) Handles Hide_Pset_Type01_Disable_Reason_Timer.Elapsed
        Hide_Pset_Type01_Disable_Reason_Timer.Enabled = False
        flyPanel_Pset_Type01_ToolStatus.HidePopup()
    End Sub
    ''' <summary>
    ''' One-shot, like the timer above, but for the starting-condition status popup.
    ''' </summary>
    Private Sub Hide_Status_FlyPanel_Timer_Elapsed(sender As System.Object, e As System.EventArgs) Handles Hide_Status_FlyPanel_Timer.Elapsed
        Hide_Status_FlyPanel_Timer.Enabled = False
        Status_FlyPanel.HidePopup()
    End Sub
    ''' <summary>
    ''' Fills the tool information fields from the current tool's values and opens the flyout at the
    ''' mouse position on screen.
    ''' </summary>
    Private Sub Pset_Type01_Tool1_Connect_Status_EmptySpaceItem_DoubleClick(sender As Object, e As EventArgs) Handles Pset_Type01_Tool1_Connect_Status_EmptySpaceItem.DoubleClick

        Tool_Information_Tool_ID_TextEdit.Text = Current_Tool_ID.ToString
        Tool_Information_Tool_Type_TextEdit.Text = Current_Tool_Type
        Tool_Information_Tool_Serial_TextEdit.Text = Current_Tool_Serial
        Tool_Information_Tool_Communication_Parameter_TextEdit.Text = Current_Tool_Communication_Parameter
        Dim menuLocation As Point = New Point(Control.MousePosition.X, Control.MousePosition.Y)
        FlyoutPanel1.ShowBeakForm(menuLocation)
    End Sub
End Class
