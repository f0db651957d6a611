' Implements the tower light test form's handlers: one button switches every output on or off,
' another switches only the red lamp, and closing the form stops its timer. Each button uses its
' own caption as its state: the Start caption turns outputs on and becomes Finish, and the Finish
' caption turns them off and becomes Start again. Tower_Light_Type picks the hardware path: 0 goes
' through the IO box helpers, 1 through USB_1_Set_Output with a channel number, and 2 and 3 send a
' four-element status array to USB_3 or USB_4. For types 2 and 3, the shared colour status fields
' hold each lamp's last written value, so a single-lamp change resends the other lamps unchanged.
Option Strict On
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class Tower_Light_Test
    Inherits DevExpress.XtraEditors.XtraForm

#Region "CLOSED"
    ''' <summary>
    ''' Disables Tower_Light_Timer so it stops firing once the form is closed, then resets the
    ''' logger timeout for this form.
    ''' </summary>
    Private Sub Tower_Light_Closed(sender As Object, e As EventArgs)
        Tower_Light_Timer.Enabled = False

        Reset_Logger_Timeout(Me)
    End Sub
#End Region

#Region "BUTTON"
    Private Sub Tower_Light_Test_All_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tower_Light_Test_All_SimpleButton.Click
        Try
            ' Both click handlers reset the logger timeout and call End_Inspection before any
            ' output is written.
            Reset_Logger_Timeout(Me)

            End_Inspection()

            ' If sender is not a SimpleButton, CType throws, and the outer Catch reports the error
            ' through Show_Error_Message.
            Dim btn As DevExpress.XtraEditors.SimpleButton = CType(sender, SimpleButton)
            Dim Status As String = btn.Text

            ' The caption is compared with the localized resource strings; a caption matching
            ' neither leaves the outputs and the caption untouched.
            If Status = rm.GetString("Start") Then
                ' A Tower_Light_Type outside 0 to 3 matches no case, so no output is written, yet
                ' the caption still flips below.
                Select Case Tower_Light_Type
                    Case 0
                        Set_IO_Box_All_Output(1)
                    Case 1
                        Try
                            ' The inner Try discards any failure from USB_1_Set_Output, so the
                            ' caption still flips even when the device did not take the command.
                            Tower_Light.USB_1_Set_Output(5, 1)
                        Catch ex As Exception
                        End Try
                    Case 2
                        ' The four slots are ordered yellow, green, red, buzzer, which is the
                        ' layout both USB_3_Set_Output and USB_4_Set_Output receive here.
                        Dim Tower_Light_Status(3) As Integer

                        ' The shared fields are set before the array is built, so later red-only
                        ' clicks start from these values.
                        Tower_Light_Yellow_Status = 1
                        Tower_Light_Green_Status = 1
                        Tower_Light_Red_Status = 1
                        Tower_Light_Buzzer_Status = 1

                        Tower_Light_Status(0) = Tower_Light_Yellow_Status
                        Tower_Light_Status(1) = Tower_Light_Green_Status
                        Tower_Light_Status(2) = Tower_Light_Red_Status
                        Tower_Light_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.USB_3_Set_Output(Tower_Light_Status)
                    Case 3
                        Dim Tower_Light_Status(3) As Integer

                        Tower_Light_Yellow_Status = 1
                        Tower_Light_Green_Status = 1
                        Tower_Light_Red_Status = 1
                        Tower_Light_Buzzer_Status = 1

                        Tower_Light_Status(0) = Tower_Light_Yellow_Status
                        Tower_Light_Status(1) = Tower_Light_Green_Status
                        Tower_Light_Status(2) = Tower_Light_Red_Status
                        Tower_Light_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.USB_4_Set_Output(Tower_Light_Status)
                End Select

                ' This line runs only if no exception escaped the Select; a failure in case 0, 2
                ' or 3 leaves the caption unchanged, so the next click repeats the same action.
                btn.Text = rm.GetString("Finish")
            ElseIf Status = rm.GetString("Finish") Then
                ' Mirrors the Start branch with 0 in place of 1, clearing every output, including
                ' the buzzer.
                Select Case Tower_Light_Type
                    Case 0
                        Set_IO_Box_All_Output(0)
                    Case 1
                        Try
                            Tower_Light.USB_1_Set_Output(5, 0)
                        Catch ex As Exception
                        End Try
                    Case 2
                        Dim Tower_Light_Status(3) As Integer

                        Tower_Light_Yellow_Status = 0
                        Tower_Light_Green_Status = 0
                        Tower_Light_Red_Status = 0
                        Tower_Light_Buzzer_Status = 0

                        Tower_Light_Status(0) = Tower_Light_Yellow_Status
                        Tower_Light_Status(1) = Tower_Light_Green_Status
                        Tower_Light_Status(2) = Tower_Light_Red_Status
                        Tower_Light_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.USB_3_Set_Output(Tower_Light_Status)
                    Case 3
                        Dim Tower_Light_Status(3) As Integer

                        Tower_Light_Yellow_Status = 0
                        Tower_Light_Green_Status = 0
                        Tower_Light_Red_Status = 0
                        Tower_Light_Buzzer_Status = 0

                        Tower_Light_Status(0) = Tower_Light_Yellow_Status
                        Tower_Light_Status(1) = Tower_Light_Green_Status
                        Tower_Light_Status(2) = Tower_Light_Red_Status
                        Tower_Light_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.USB_4_Set_Output(Tower_Light_Status)
                End Select

                btn.Text = rm.GetString("Start")
            End If
        Catch ex As Exception
            Show_Error_Message(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same caption toggle as the all-outputs button, but only the red lamp changes; each button
    ''' keeps its own caption, so the two toggles run independently.
    ''' </summary>
    Private Sub Tower_Light_Test_Red_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tower_Light_Test_Red_SimpleButton.Click
        Try
            Reset_Logger_Timeout(Me)

            End_Inspection()

            Dim btn As DevExpress.XtraEditors.SimpleButton = CType(sender, SimpleButton)
            Dim Status As String = btn.Text

            If Status = rm.GetString("Start") Then
                Select Case Tower_Light_Type
                    Case 0
                        ' Here the IO box channel comes from Tower_Light_Red_Index, while the
                        ' USB_1 path below uses the fixed channel 3.
                        Set_IO_Box_Output(Tower_Light_Red_Index, 1)
                    Case 1
                        Try
                            Tower_Light.USB_1_Set_Output(3, 1)
                        Catch ex As Exception
                        End Try
                    Case 2
                        Dim Tower_Light_Status(3) As Integer

                        ' Only red changes; for example, after All Start has set every field to 1,
                        ' red Start sends {1,1,1,1} and red Finish then sends {1,1,0,1}.
                        Tower_Light_Red_Status = 1

                        Tower_Light_Status(0) = Tower_Light_Yellow_Status
                        Tower_Light_Status(1) = Tower_Light_Green_Status
                        Tower_Light_Status(2) = Tower_Light_Red_Status
                        Tower_Light_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.USB_3_Set_Output(Tower_Light_Status)
                    Case 3
                        Dim Tower_Light_Status(3) As Integer

                        Tower_Light_Red_Status = 1

                        Tower_Light_Status(0) = Tower_Light_Yellow_Status
                        Tower_Light_Status(1) = Tower_Light_Green_Status
                        Tower_Light_Status(2) = Tower_Light_Red_Status
                        Tower_Light_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.USB_4_Set_Output(Tower_Light_Status)
                End Select

                btn.Text = rm.GetString("Finish")
            ElseIf Status = rm.GetString("Finish") Then
                Select Case Tower_Light_Type
                    Case 0
                        Set_IO_Box_Output(Tower_Light_Red_Index, 0)
                    Case 1
                        Try
                            Tower_Light.USB_1_Set_Output(3, 0)
                        Catch ex As Exception
                        End Try
                    Case 2
                        Dim Tower_Light_Status(3) As Integer

                        ' Clearing red leaves the yellow, green and buzzer fields as they are, so
                        ' those lamps keep their current state on the device.
                        Tower_Light_Red_Status = 0

                        Tower_Light_Status(0) = Tower_Light_Yellow_Status
                        Tower_Light_Status(1) = Tower_Light_Green_Status
                        Tower_Light_Status(2) = Tower_Light_Red_Status
                        Tower_Light_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.USB_3_Set_Output(Tower_Light_Status)
                    Case 3
                        Dim Tower_Light_Status(3) As Integer

                        Tower_Light_Red_Status = 0

                        Tower_Light_Status(0) = Tower_Light_Yellow_Status
                        Tower_Light_Status(1) = Tower_Light_Green_Status
                        Tower_Light_Status(2) = Tower_Light_Red_Status
                        Tower_Light_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.USB_4_Set_Output(Tower_Light_Status)
                End Select

                btn.Text = rm.GetString("Start")
            End If
        Catch ex As Exception
            ' Errors from the cast or from the type 0, 2 or 3 output calls end up here, after any
            ' earlier outputs in the click have already been written.
            Show_Error_Message(ex)
        End Try
    End Sub
#End Region

End Class
