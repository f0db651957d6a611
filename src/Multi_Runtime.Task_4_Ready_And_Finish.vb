' These event handlers turn Integer-array payloads into settings for the red, yellow, green,
' buzzer and blue lamp fields, for each value of Tower_Light_Device_Type. Each light handler
' writes some of these shared fields, copies all five into an array and passes it to
' Tower_Light_Work. Fields a branch does not assign keep the value from an earlier call, so the
' order of events decides what is resent. Buzzer_Timer is enabled whenever a branch sets the
' buzzer to 1. The finish handler also re-arms Task_4_Dispose_Delay and builds a tooltip title for
' the document tagged 4.
Imports System.Threading
Imports System.Timers
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' sender must be an Integer array, and data(1) selects the light state. A data(1) value other
    ''' than 1, 2 or 3 changes no field, but the current fields are still sent to Tower_Light_Work.
    ''' </summary>
    Private Sub Task_3_Tower_Light_Output_Send_Event(ByVal sender As Object, ByVal e As EventArgs)
        Dim data() As Integer
        data = CType(sender, Integer())
        ' 检查并获取第一个整数值（本地控制信号显示）
        If data IsNot Nothing AndAlso data.Length > 0 Then
            Dim show_value As Integer = data(0)
            ' Case 1 lights green. Case 2 lights red, sounds the buzzer and starts Buzzer_Timer.
            ' Case 3 turns red, green and buzzer off, and lights yellow only for device type 1.
            ' Device type 3 writes 2 where the other types write 1.
            Select Case data(1)
                Case 1
                    ' Only device type 1 assigns yellow here. For types 0, 2 and 3 yellow keeps
                    ' its earlier value. Example: after Task_4_Ready_Event sets yellow to 1 on
                    ' type 0, a case 1 call here sends {0,1,1,0,blue}.
                    Select Case Tower_Light_Device_Type
                        Case 0
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 1
                            Tower_Light_Buzzer_Status = 0
                        Case 1
                            Tower_Light_Red_Status = 0
                            Tower_Light_Yellow_Status = 0
                            Tower_Light_Green_Status = 1
                            Tower_Light_Buzzer_Status = 0
                        Case 2
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 1
                            Tower_Light_Buzzer_Status = 0
                        Case 3
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 2
                            Tower_Light_Buzzer_Status = 0
                    End Select
                Case 2
                    Select Case Tower_Light_Device_Type
                        Case 0
                            Tower_Light_Red_Status = 1
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 1
                            ' Buzzer_Timer is enabled in the same step that sets the buzzer field
                            ' to 1, for every device type in this case.
                            Buzzer_Timer.Enabled = True
                        Case 1
                            Tower_Light_Red_Status = 1
                            Tower_Light_Yellow_Status = 0
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 1
                            Buzzer_Timer.Enabled = True
                        Case 2
                            Tower_Light_Red_Status = 1
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 1
                            Buzzer_Timer.Enabled = True
                        Case 3
                            Tower_Light_Red_Status = 2
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 1
                            Buzzer_Timer.Enabled = True
                    End Select
                Case 3
                    Select Case Tower_Light_Device_Type
                        Case 0
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 0
                        Case 1
                            Tower_Light_Red_Status = 0
                            Tower_Light_Yellow_Status = 1
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 0
                        Case 2
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 0
                        Case 3
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 0
                    End Select
            End Select
            ' Dim light_status(4) makes five elements, indexes 0 to 4. Their order is red, yellow,
            ' green, buzzer, blue. Blue is never assigned in this handler, so it carries its last
            ' stored value.
            Dim light_status(4) As Integer
            light_status(0) = Tower_Light_Red_Status
            light_status(1) = Tower_Light_Yellow_Status
            light_status(2) = Tower_Light_Green_Status
            light_status(3) = Tower_Light_Buzzer_Status
            light_status(4) = Tower_Light_Blue_Status
            Tower_Light_Work(light_status)
        End If
    End Sub

    ''' <summary>
    ''' data(0) is passed as is. data(1) goes through CUShort, so a value outside 0 to 65535 raises
    ''' an OverflowException before Audio_Play runs.
    ''' </summary>
    Private Sub Task_3_Audio_Act_Event(ByVal sender As Object, ByVal e As EventArgs)
        Dim data() As Integer = CType(sender, Integer())
        Audio_Play(data(0), CUShort(data(1)))
    End Sub

    ''' <summary>
    ''' Assigns all five fields for every device type, so no earlier value carries over. Only yellow
    ''' is lit, and device type 3 writes 2 instead of 1.
    ''' </summary>
    Private Sub Task_4_Ready_Event(ByVal sender As Object, ByVal e As EventArgs)
        Select Case Tower_Light_Device_Type
            Case 0
                Tower_Light_Red_Status = 0
                Tower_Light_Yellow_Status = 1
                Tower_Light_Green_Status = 0
                Tower_Light_Buzzer_Status = 0
                Tower_Light_Blue_Status = 0
            Case 1
                Tower_Light_Red_Status = 0
                Tower_Light_Yellow_Status = 1
                Tower_Light_Green_Status = 0
                Tower_Light_Buzzer_Status = 0
                Tower_Light_Blue_Status = 0
            Case 2
                Tower_Light_Red_Status = 0
                Tower_Light_Yellow_Status = 1
                Tower_Light_Green_Status = 0
                Tower_Light_Buzzer_Status = 0
                Tower_Light_Blue_Status = 0
            Case 3
                Tower_Light_Red_Status = 0
                Tower_Light_Yellow_Status = 2
                Tower_Light_Green_Status = 0
                Tower_Light_Buzzer_Status = 0
                Tower_Light_Blue_Status = 0
        End Select
        Dim light_status(4) As Integer
        light_status(0) = Tower_Light_Red_Status
        light_status(1) = Tower_Light_Yellow_Status
        light_status(2) = Tower_Light_Green_Status
        light_status(3) = Tower_Light_Buzzer_Status
        light_status(4) = Tower_Light_Blue_Status
        Tower_Light_Work(light_status)
    End Sub

    ''' <summary>
    ''' The timer is switched off first and switched back on only when a document tagged 4 is found.
    ''' If none matches, it stays off and the lamps are left unchanged.
    ''' </summary>
    Private Sub Task_4_Finish_Event(ByVal sender As Object, ByVal e As EventArgs)
        Task_4_Dispose_Delay.Enabled = False
        Dim data() As Integer = CType(sender, Integer())
        ' data(1) is both stored as the finish count and used as the light selector. Only 0 and 5
        ' change the lamps. Any other count only updates the tooltip title and the timer.
        Task_4_Finish_Count = data(1)
        If WidgetView.Documents.Count > 0 Then
            For Index = 0 To WidgetView.Documents.Count - 1
                Dim this_active = WidgetView.Documents(Index)
                ' Tag is converted with ToString and CInt. A Nothing Tag raises
                ' NullReferenceException, and a non-numeric Tag raises InvalidCastException.
                If CInt(this_active.Tag.ToString) = 4 Then
                    Task_4_Name = this_active.Caption
                    ' The title joins caption, localized text 70011, count and
                    ' LangPack.Array19(1). Example: a count of 3 gives caption + text + "3" +
                    ' suffix.
                    Task_4_ToolTip_Title = Task_4_Name & LanguageChange.Text(70011) & Task_4_Finish_Count.ToString & LangPack.Array19(1)    'Name Count
                    Task_4_Dispose_Delay.Enabled = True
                    Select Case data(1)
                        Case 0
                            ' Count 0 lights red, sets green off and starts Buzzer_Timer. Yellow
                            ' is on for device types 0, 2 and 3 and off for type 1. Type 3 writes
                            ' 2 for the buzzer, the others write 1.
                            Select Case Tower_Light_Device_Type
                                Case 0
                                    Tower_Light_Red_Status = 1
                                    Tower_Light_Yellow_Status = 1
                                    Tower_Light_Green_Status = 0
                                    Tower_Light_Buzzer_Status = 1
                                    Buzzer_Timer.Enabled = True
                                Case 1
                                    Tower_Light_Red_Status = 1
                                    Tower_Light_Yellow_Status = 0
                                    Tower_Light_Green_Status = 0
                                    Tower_Light_Buzzer_Status = 1
                                    Buzzer_Timer.Enabled = True
                                Case 2
                                    Tower_Light_Red_Status = 1
                                    Tower_Light_Yellow_Status = 1
                                    Tower_Light_Green_Status = 0
                                    Tower_Light_Buzzer_Status = 1
                                    Buzzer_Timer.Enabled = True
                                Case 3
                                    Tower_Light_Red_Status = 1
                                    Tower_Light_Yellow_Status = 1
                                    Tower_Light_Green_Status = 0
                                    Tower_Light_Buzzer_Status = 2
                                    Buzzer_Timer.Enabled = True
                            End Select
                            ' Blue is not assigned in this branch, so light_status(4) resends
                            ' whatever an earlier handler left in it.
                            Dim light_status(4) As Integer
                            light_status(0) = Tower_Light_Red_Status
                            light_status(1) = Tower_Light_Yellow_Status
                            light_status(2) = Tower_Light_Green_Status
                            light_status(3) = Tower_Light_Buzzer_Status
                            light_status(4) = Tower_Light_Blue_Status
                            Tower_Light_Work(light_status)
                        Case 5
                            ' Count 5 lights green and turns red and buzzer off. Yellow is on
                            ' except for device type 1. Buzzer_Timer is not touched here, so if it
                            ' is running it keeps running.
                            Select Case Tower_Light_Device_Type
                                Case 0
                                    Tower_Light_Red_Status = 0
                                    Tower_Light_Yellow_Status = 1
                                    Tower_Light_Green_Status = 1
                                    Tower_Light_Buzzer_Status = 0
                                Case 1
                                    Tower_Light_Red_Status = 0
                                    Tower_Light_Yellow_Status = 0
                                    Tower_Light_Green_Status = 1
                                    Tower_Light_Buzzer_Status = 0
                                Case 2
                                    Tower_Light_Red_Status = 0
                                    Tower_Light_Yellow_Status = 1
                                    Tower_Light_Green_Status = 1
                                    Tower_Light_Buzzer_Status = 0
                                Case 3
                                    Tower_Light_Red_Status = 0
                                    Tower_Light_Yellow_Status = 1
                                    Tower_Light_Green_Status = 1
                                    Tower_Light_Buzzer_Status = 0
                            End Select
                            Dim light_status(4) As Integer
                            light_status(0) = Tower_Light_Red_Status
                            light_status(1) = Tower_Light_Yellow_Status
                            light_status(2) = Tower_Light_Green_Status
                            light_status(3) = Tower_Light_Buzzer_Status
                            light_status(4) = Tower_Light_Blue_Status
                            Tower_Light_Work(light_status)
                    End Select
                    ' Stops at the first document tagged 4, so a later document with the same tag
                    ' never updates Task_4_Name or the lamps.
                    Exit For
                End If
            Next
        End If
    End Sub
End Class
