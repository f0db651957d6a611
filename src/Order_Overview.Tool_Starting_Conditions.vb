' Reacts to the result of a tool's start-condition check for the current task and tool. A
' successful result is handled only once while Current_Tool_Parameter_Transfer_Signal stays set.
' That handling may flash the tool and fills the parameter-set limit labels. When hotspot checking
' is on, it compares the incoming limits with the stored Current_* limits, and any difference
' disables the tool and shows a red list of the mismatched fields. A failed result shows the
' supplied message, clears the transfer and offline flags and raises a disable event. The stored
' limits change only when they are accepted.
Imports TELVIRIX.TELVIRIX_System_setting
Imports TELVIRIX_Logger.TELVIRIX_Logger
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Container
Imports DevExpress.XtraBars.Docking2010.Views.WindowsUI
Imports DevExpress.XtraWizard
Partial Public Class Order_Overview

    '=============================WARNING RELATED===============================
    Public Sub Tool_Closed_Import()
    End Sub
    Private Sub Tool_Closed_Display(sender As Object, e As EventArgs)
    End Sub
    Public Sub Tool_Job_Aborted_Import()
    End Sub
    '=============================Status Updating=================================
    Private Sub Tool_Job_Aborted_Display(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Pset_Data is read by position: 0 min torque, 1 max torque, 2 target torque, 3 min angle, 4
    ''' max angle, 5 target angle. It needs at least six elements on the success path, and
    ''' Fail_Message is used only when OK_Signal is False.
    ''' </summary>
    Public Sub Tool_Starting_Conditions_Display(ByVal OK_Signal As Boolean, ByVal Pset_Data() As String, ByVal Fail_Message As String)
        Dim Tool_Index As Integer = Current_Tool_Index
        Dim Compared_Torque As Boolean
        Dim Compared_Angle As Boolean
        If OK_Signal Then
            Current_Tool_Offline_Signal = False
            ' Tool_Busy is True only while the transfer flag is still clear. Setting the flag on
            ' the next line makes later OK results no-ops until the failure branch below clears it
            ' again.
            Dim Tool_Busy As Boolean = Not Current_Tool_Parameter_Transfer_Signal
            If Tool_Busy Then
                Current_Tool_Parameter_Transfer_Signal = True
                ' The ready popup and flash are sent only when the batch count is zero. The limits
                ' below are processed for any count.
                If Current_Pset_Batch_Count = 0 Then
                    Bottom_Message_LabelControl.Text = rm.GetString("LOCALIZE_PSET_READY")
                    Bottom_Message_LabelControl.Appearance.BackColor = Color.Green
                    Bottom_Message_LabelControl.Appearance.ForeColor = Color.White
                    Bottom_Message_FlyoutPanel.ShowPopup()
                    Hide_Status_FlyPanel_Timer.Enabled = True
                    ' Payload is Task_ID, tool index, and 1 in the last slot, where the enable
                    ' payloads below carry 0.
                    Dim Flash_Value_Array() As Integer = New Integer(2) {}
                    Flash_Value_Array(0) = Task_ID
                    Flash_Value_Array(1) = Current_Tool_Index
                    Flash_Value_Array(2) = 1
                    RaiseEvent Tool_Flash_Send(Flash_Value_Array, Nothing)
                End If
                ' Hotspot sizes are refreshed for Current_Pset_ID on every accepted transfer,
                ' before and independent of the limit check.
                Current_Hotspot_Size_Array = Read_Hotspot_Size_From_DT(Hotspot_DataTable, Current_Pset_ID)
                Pset_Type01_Min_Torque_EmptySpaceItem.Text = Pset_Data(0)
                Pset_Type01_Max_Torque_EmptySpaceItem.Text = Pset_Data(1)
                ' Targets (indices 2 and 5) are compared and stored but have no label here.
                Pset_Type01_Min_Angle_EmptySpaceItem.Text = Pset_Data(3)
                Pset_Type01_Max_Angle_EmptySpaceItem.Text = Pset_Data(4)
                If Current_Hotspot_Pset_Check = 1 Then
                    Dim Message_Temp_Array() As String = New String(5) {}
                    Dim Temp_Message As String = ""
                    Message_Temp_Array(0) = ""
                    Message_Temp_Array(1) = ""
                    Message_Temp_Array(2) = ""
                    Message_Temp_Array(3) = ""
                    Message_Temp_Array(4) = ""
                    Message_Temp_Array(5) = ""

                    ' CDbl compares numerically, so "10" and "10.0" match, but a non-numeric
                    ' string on either side throws InvalidCastException. Equality is exact on the
                    ' doubles.
                    Compared_Torque = CDbl(Current_Min_Torque) = CDbl(Pset_Data(0))
                    If Compared_Torque Then
                        Message_Temp_Array(0) = ""
                    Else
                        Message_Temp_Array(0) = rm.GetString("LOCALIZE_MIN_TORQUE")
                    End If
                    Compared_Torque = CDbl(Current_Max_Torque) = CDbl(Pset_Data(1))
                    If Compared_Torque Then
                        Message_Temp_Array(1) = ""
                    Else
                        Message_Temp_Array(1) = rm.GetString("LOCALIZE_08")
                    End If
                    Compared_Torque = CDbl(Current_Target_Torque) = CDbl(Pset_Data(2))
                    If Compared_Torque Then
                        Message_Temp_Array(2) = ""
                    Else
                        Message_Temp_Array(2) = rm.GetString("LOCALIZE_09")
                    End If
                    Compared_Angle = CDbl(Current_Min_Angle) = CDbl(Pset_Data(3))
                    If Compared_Angle Then
                        Message_Temp_Array(3) = ""
                    Else
                        Message_Temp_Array(3) = rm.GetString("LOCALIZE_MIN_ANGLE")
                    End If
                    Compared_Angle = CDbl(Current_Max_Angle) = CDbl(Pset_Data(4))
                    If Compared_Angle Then
                        Message_Temp_Array(4) = ""
                    Else
                        Message_Temp_Array(4) = rm.GetString("LOCALIZE_10")
                    End If
                    Compared_Angle = CDbl(Current_Target_Angle) = CDbl(Pset_Data(5))
                    If Compared_Angle Then
                        Message_Temp_Array(5) = ""
                    Else
                        Message_Temp_Array(5) = rm.GetString("LOCALIZE_TARGET_ANGLE")
                    End If

                    ' Each slot holds either an empty string or its localized mismatch text, and
                    ' non-empty slots are joined by line feeds. Example: slots 0 and 3 set gives
                    ' "min torque\nmin angle". Only slot 2 set gives "\n" followed by slot 2's
                    ' text, because slot 0 seeds the message even when empty.
                    Temp_Message = Message_Temp_Array(0)
                    Dim Compared_Value As Boolean
                    Dim Message_Line_Count As Integer = Message_Temp_Array.Length - 1
                    For Line_step As Integer = 1 To Message_Line_Count
                        Compared_Value = Message_Temp_Array(Line_step) <> ""
                        If Compared_Value Then
                            Temp_Message = Temp_Message & vbLf & Message_Temp_Array(Line_step)
                        End If
                    Next

                    ' On any mismatch the new limits are not stored, so the next check compares
                    ' against the same old values. Disabling the hide timer keeps the red popup
                    ' visible.
                    If Temp_Message <> "" Then
                        Current_Tool_Stop_Work_Signal = True
                        Hide_Status_FlyPanel_Timer.Enabled = False
                        ' The disable event is raised here only when the tool's connect status is
                        ' 1, whereas the failure branch raises it unconditionally.
                        If Tool_Connect_Status(Tool_Index) = 1 Then
                            Dim Starting_Value_Array() As Integer = New Integer(2) {}
                            Starting_Value_Array(0) = Task_ID
                            Starting_Value_Array(1) = Current_Tool_Index
                            Starting_Value_Array(2) = 0
                            RaiseEvent Tool_Enable_Send(Starting_Value_Array, Nothing)
                        End If
                        Bottom_Message_LabelControl.Text = Temp_Message
                        Bottom_Message_LabelControl.Appearance.BackColor = Color.Red
                        Hide_Status_FlyPanel_Timer.Enabled = False
                        Bottom_Message_FlyoutPanel.ShowPopup()
                    Else
                        ' All six fields matched, so the incoming strings replace the stored ones.
                        ' They are numerically equal but may differ in text form.
                        Current_Min_Torque = Pset_Data(0)
                        Current_Max_Torque = Pset_Data(1)
                        Current_Target_Torque = Pset_Data(2)
                        Current_Min_Angle = Pset_Data(3)
                        Current_Max_Angle = Pset_Data(4)
                        Current_Target_Angle = Pset_Data(5)
                    End If
                Else
                    ' With hotspot checking off, incoming limits are accepted without comparison.
                    Current_Min_Torque = Pset_Data(0)
                    Current_Max_Torque = Pset_Data(1)
                    Current_Target_Torque = Pset_Data(2)
                    Current_Min_Angle = Pset_Data(3)
                    Current_Max_Angle = Pset_Data(4)
                    Current_Target_Angle = Pset_Data(5)
                End If
            End If
        Else
            Bottom_Message_LabelControl.Text = Fail_Message
            Bottom_Message_LabelControl.Appearance.BackColor = Color.Red
            Bottom_Message_LabelControl.Appearance.ForeColor = Color.White
            Bottom_Message_FlyoutPanel.ShowPopup()
            ' Clearing the transfer flag lets the next OK result run the full handling again.
            Current_Tool_Parameter_Transfer_Signal = False
            Current_Tool_Offline_Signal = False
            Dim Starting_Value_Array() As Integer = New Integer(2) {}
            Starting_Value_Array(0) = Task_ID
            Starting_Value_Array(1) = Current_Tool_Index
            Starting_Value_Array(2) = 0
            RaiseEvent Tool_Enable_Send(Starting_Value_Array, Nothing)
        End If
    End Sub


    Public Sub Tool_Starting_Conditions_Display()


    End Sub

    '=============================REFERENCE RELATED===========================
End Class
