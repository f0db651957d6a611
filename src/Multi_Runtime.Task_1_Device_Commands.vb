' Event handlers for the Multi_Runtime form that each receive an Integer array through sender,
' unpack it, and forward the request to a tool object, the IO box, the tower light or audio
' playback. In every array, element 0 is read into Tool_Count, and the meaning of the remaining
' elements differs per handler. The tool handlers act only when the slot index is not negative and
' Tool_In_Used marks that slot as occupied. They pass exceptions to Application_Error_Handler
' rather than letting them escape the event.
Imports DevExpress.XtraEditors

Partial Public Class Multi_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Flash request, with sender laid out as [tool count, tool slot index, mode]. For example, {3,
    ''' 1, 0} calls Tool_Object(1).Tool_Flash(Tool_ID(1), 1), but only if Tool_In_Used(1) is greater
    ''' than zero.
    ''' </summary>
    Private Sub Task_1_Tool_Flash_Send_Event(sender As Object, e As EventArgs)
        ' sender is converted implicitly to an Integer array, so a sender of any other type throws
        ' here, before the Try block further down.
        Dim WinXY() As Integer = sender
        Dim Tool_Count As Integer
        Dim Win_Tool_Index As Integer
        Dim Mode As Integer
        Dim OK_To_Proceed As Boolean
        Dim Tool_In_Use_OK As Boolean
        If WinXY Is Nothing = False Then
            If WinXY.Length > 0 Then
                Tool_Count = WinXY(0)
                Win_Tool_Index = WinXY(1)
                ' A slot index of -1 or lower means no tool was chosen, and nothing is sent.
                OK_To_Proceed = Win_Tool_Index > -1

                If OK_To_Proceed = True Then
                    ' Slots whose Tool_In_Used entry is zero or negative are skipped, so
                    ' Tool_Object is never called for an empty slot.
                    Tool_In_Use_OK = Tool_In_Used(Win_Tool_Index) > 0
                    If Tool_In_Use_OK = True Then
                        Mode = WinXY(2)
                        ' Modes 0 and 1 both lead to the same flash call, and any other mode is
                        ' dropped without a message.
                        If Mode = 1 OrElse Mode = 0 Then

                            Try
                                ' The tool receives both its own ID and the slot index it occupies
                                ' on this form.
                                Tool_Object(Win_Tool_Index).Tool_Flash(Tool_ID(Win_Tool_Index), Win_Tool_Index)
                            Catch ex As Exception
                                ' The error is logged and not rethrown, so the event sender
                                ' continues normally after a failed flash.
                                Application_Error_Handler("Multi Runtime", ex.ToString)
                            End Try
                        End If
                    End If
                End If
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Abort request, with sender laid out as [tool count, tool slot index]. It uses the same slot
    ''' checks as the flash handler but has no mode element.
    ''' </summary>
    Private Sub Task_1_Tool_Abort_Job_Event(sender As Object, e As EventArgs)
        Dim WinXY() As Integer = sender
        Dim Tool_Count As Integer
        Dim Win_Tool_Index As Integer
        If WinXY Is Nothing = False Then
            If WinXY.Length > 0 Then
                Tool_Count = WinXY(0)
                Win_Tool_Index = WinXY(1)
                Dim OK_To_Proceed As Boolean = Win_Tool_Index > -1
                Dim Tool_In_Use_OK As Boolean

                If OK_To_Proceed = True Then
                    Tool_In_Use_OK = Tool_In_Used(Win_Tool_Index) > 0
                    If Tool_In_Use_OK = True Then
                        Try
                            Tool_Object(Win_Tool_Index).Tool_Abort_Job(Tool_ID(Win_Tool_Index), Win_Tool_Index)
                        Catch ex As Exception
                            Application_Error_Handler("Multi Runtime", ex.ToString)
                        End Try
                    End If
                End If
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Finish request, with the same array layout and slot checks as the abort handler.
    ''' </summary>
    Private Sub Task_1_Tool_Finish_Job_Event(sender As Object, e As EventArgs)
        Dim WinXY() As Integer = sender
        Dim Tool_Count As Integer
        Dim Win_Tool_Index As Integer
        If WinXY Is Nothing = False Then
            If WinXY.Length > 0 Then
                Tool_Count = WinXY(0)
                Win_Tool_Index = WinXY(1)
                Dim OK_To_Proceed As Boolean = Win_Tool_Index > -1

                If OK_To_Proceed = True Then
                    Dim Tool_In_Use_OK As Boolean = Tool_In_Used(Win_Tool_Index) > 0
                    If Tool_In_Use_OK = True Then
                        Try
                            Tool_Object(Win_Tool_Index).Tool_Finish_Job(Tool_ID(Win_Tool_Index), Win_Tool_Index)
                        Catch ex As Exception
                            Application_Error_Handler("Multi_Runtime", ex.ToString)
                        End Try
                    End If
                End If
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' IO box output, with sender laid out as [tool count, X index, Y index, output value]. Only
    ''' the X index is tested against -1, and Y and the value pass through unchecked.
    ''' </summary>
    Private Sub Task_1_IO_Box_Output_Send_Event(sender As Object, e As EventArgs)
        Dim WinXY() As Integer = sender

        If WinXY Is Nothing = False Then
            If WinXY.Length > 0 Then
                Dim Tool_Count As Integer = WinXY(0)
                Dim X_Index As Integer = WinXY(1)
                Dim Y_Index As Integer = WinXY(2)
                Dim Output_Value As Integer = WinXY(3)
                Dim OK_To_Proceed As Boolean = X_Index > -1
                If OK_To_Proceed = True Then
                    ' Exceptions here reach Application_Error_Handler, like the tool events.
                    Try
                        ' The form's IO_Box_Output_Value is passed together with the two indices
                        ' and the new value.
                        IO_Box_Output_Send(IO_Box_Output_Value, X_Index, Y_Index, Output_Value)
                    Catch ex As Exception
                        Application_Error_Handler("Multi Runtime", ex.ToString)
                    End Try
                End If
            Else

            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' Tower light update, with sender laid out as [tool count, status]. Statuses 1, 2 and 3 each
    ''' choose a lamp pattern based on Tower_Light_Device_Type, and the five status fields are then
    ''' sent to Tower_Light_Work.
    ''' </summary>
    Private Sub Task_1_Tower_Light_Output_Send_Event(sender As Object, e As EventArgs)
        Dim WinXY() As Integer = sender

        Dim Value() As Integer

        If WinXY Is Nothing = False Then
            If WinXY.Length > 0 Then

                Dim Tool_Count As Integer = WinXY(0)
                Dim Status As Integer = WinXY(1)
                ' A status outside 1 to 3, or a device type outside 0 to 3, leaves every status
                ' field unchanged, and the array below still resends those old values.
                Select Case Status
                    Case 1
                        Select Case Tower_Light_Device_Type
                            Case 0
                                Tower_Light_Red_Status = 0
                                Tower_Light_Green_Status = 1
                                Tower_Light_Buzzer_Status = 0
                            Case 1
                                Tower_Light_Red_Status = 0
                                ' Only device type 1 writes the yellow field, so for the other
                                ' types yellow keeps whatever value it already had.
                                Tower_Light_Yellow_Status = 0
                                Tower_Light_Green_Status = 1
                                Tower_Light_Buzzer_Status = 0
                            Case 2
                                Tower_Light_Red_Status = 0
                                Tower_Light_Green_Status = 1
                                Tower_Light_Buzzer_Status = 0
                            Case 3
                                Tower_Light_Red_Status = 0
                                ' Device type 3 uses the value 2 rather than 1 for the lamp it
                                ' turns on, both here and for red under status 2.
                                Tower_Light_Green_Status = 2
                                Tower_Light_Buzzer_Status = 0
                        End Select
                    Case 2
                        Select Case Tower_Light_Device_Type
                            Case 0
                                Tower_Light_Red_Status = 1
                                Tower_Light_Green_Status = 0
                                Tower_Light_Buzzer_Status = 1
                                ' Status 2 is the only branch that switches the buzzer on and
                                ' enables Buzzer_Timer. The other statuses clear the buzzer field
                                ' but leave the timer's state untouched.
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
                ' ReDim Value(4) creates five elements, indexed 0 to 4, in the order red, yellow,
                ' green, buzzer, blue. Blue is never assigned in this handler, so it carries its
                ' current value.
                ReDim Value(4)
                Value(0) = Tower_Light_Red_Status
                Value(1) = Tower_Light_Yellow_Status
                Value(2) = Tower_Light_Green_Status
                Value(3) = Tower_Light_Buzzer_Status
                Value(4) = Tower_Light_Blue_Status
                Tower_Light_Work(Value)
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Audio request, with sender laid out as [sound index, enable flag]. Both elements are read
    ''' directly and handed to Audio_Play, without the Nothing and length checks the other handlers
    ''' perform.
    ''' </summary>
    Private Sub Task_1_Audio_Act_Event(sender As Object, e As EventArgs)
        Dim Win_XY() As Integer
        Dim Index As Integer
        Dim Enable As Integer
        Win_XY = sender
        Index = Win_XY(0)
        Enable = Win_XY(1)
        Audio_Play(Index, Enable)
    End Sub
End Class
