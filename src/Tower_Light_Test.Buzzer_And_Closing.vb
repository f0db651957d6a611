' Drives the buzzer of a tower light under test and shuts the hardware down when the form closes.
' Both handlers branch on Tower_Light_Type, which picks one of four output paths: a per-channel
' call on the form, a per-channel call on Tower_Light, or a whole-output write built from the
' stored yellow, green, red and buzzer statuses. The buzzer button holds its own on/off state in
' its caption, so the caption decides what the next click does. Closing asks for confirmation
' before outputs are cleared and the device is stopped or disconnected.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Utils
Imports TELVIRIX_Logger.Language_Resource
Partial Public Class Tower_Light_Test
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tower_Light_Test_Buzzer_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tower_Light_Test_Buzzer_SimpleButton.Click
        Dim S_Cmd As SimpleButton = sender
        ' The caption is compared with localized resource strings; if it matches neither, the
        ' click does nothing.
        Dim S_Cmd_Text As String = S_Cmd.Text

        If S_Cmd_Text = rm.GetString("Tower_Light_Test_Buzzer_On") Then
            Select Case Tower_Light_Type
                Case 0
                    Set_IO_Box_Output(Tower_Light_Buzzer_Index, 1)
                Case 1
                    Try
                        ' Fixed output 4 is used on this path rather than
                        ' Tower_Light_Buzzer_Index, and any exception is swallowed so the caption
                        ' still flips.
                        Tower_Light.Set_IO_Box_Output(4, 1)
                    Catch ex As Exception
                    End Try
                Case 2
                    ' The new buzzer status is stored before the array is built so the buzzer slot
                    ' carries it, while the lamps are resent with their stored values because the
                    ' whole output set is rewritten in one call.
                    Tower_Light_Buzzer_Status = 1
                    ' Dim (3) gives four elements, indexes 0 to 3, ordered yellow, green, red,
                    ' buzzer; with yellow 1, green 0 and red 0, turning the buzzer on sends {1, 0,
                    ' 0, 1}.
                    Dim Temp_Status(3) As Integer
                    Temp_Status(0) = Tower_Light_Yellow_Status
                    Temp_Status(1) = Tower_Light_Green_Status
                    Temp_Status(2) = Tower_Light_Red_Status
                    Temp_Status(3) = Tower_Light_Buzzer_Status
                    Tower_Light.DIO_Set_All_Output(Temp_Status)
                Case 3
                    Tower_Light_Buzzer_Status = 1
                    Dim Temp_Status(3) As Integer
                    Temp_Status(0) = Tower_Light_Yellow_Status
                    Temp_Status(1) = Tower_Light_Green_Status
                    Temp_Status(2) = Tower_Light_Red_Status
                    Temp_Status(3) = Tower_Light_Buzzer_Status
                    ' Same four-slot layout as type 2, sent through the USB 3 output call instead.
                    Tower_Light.USB_3_New_Set_Output(Temp_Status)
            End Select
            ' Flipping the caption is what makes the next click take the off branch.
            S_Cmd.Text = rm.GetString("Tower_Light_Test_Buzzer_Off")
            Exit Sub

        ElseIf S_Cmd_Text = rm.GetString("Tower_Light_Test_Buzzer_Off") Then
            Select Case Tower_Light_Type
                Case 0
                    Set_IO_Box_Output(Tower_Light_Buzzer_Index, 0)
                Case 1
                    Try
                        Tower_Light.Set_IO_Box_Output(4, 0)
                    Catch ex As Exception
                    End Try
                Case 2
                    ' Mirrors the on branch with the buzzer slot cleared, so {1, 0, 0, 1} becomes
                    ' {1, 0, 0, 0}.
                    Tower_Light_Buzzer_Status = 0
                    Dim Temp_Status(3) As Integer
                    Temp_Status(0) = Tower_Light_Yellow_Status
                    Temp_Status(1) = Tower_Light_Green_Status
                    Temp_Status(2) = Tower_Light_Red_Status
                    Temp_Status(3) = Tower_Light_Buzzer_Status
                    Tower_Light.DIO_Set_All_Output(Temp_Status)
                Case 3
                    Tower_Light_Buzzer_Status = 0
                    Dim Temp_Status(3) As Integer
                    Temp_Status(0) = Tower_Light_Yellow_Status
                    Temp_Status(1) = Tower_Light_Green_Status
                    Temp_Status(2) = Tower_Light_Red_Status
                    Temp_Status(3) = Tower_Light_Buzzer_Status
                    Tower_Light.USB_3_New_Set_Output(Temp_Status)
            End Select
            S_Cmd.Text = rm.GetString("Tower_Light_Test_Buzzer_On")
            Exit Sub

        End If

    End Sub


    Private Sub Position_Module_Test_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only OK proceeds with shutdown; Cancel or closing the box keeps the form open.
        Dim tower_light_test_form_close As Boolean = DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("IO_Tower_Light_Test_Return_Home_Alarm"), rm.GetString("Warming"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK
        If tower_light_test_form_close = True Then
            Select Case Tower_Light_Type
                Case 0
                    Try
                        ' Module_Type selects which IO_Box class the shared IO_Box object is cast
                        ' to; all outputs are set to 0 before Stop_Work, and a value outside 0 to
                        ' 2 skips shutdown entirely.
                        Select Case Module_Type
                            Case 0 'Tower_Light
                                CType(IO_Box, IO_Box).IO_Box_Set_All_Output(0)
                                CType(IO_Box, IO_Box).Stop_Work()
                            Case 1 'Safety Door
                                CType(IO_Box, IO_Box_8).IO_Box_Set_All_Output(0)
                                CType(IO_Box, IO_Box_8).Stop_Work()
                            Case 2 'Base_Station
                                CType(IO_Box, IO_Box_16).IO_Box_Set_All_Output(0)
                                CType(IO_Box, IO_Box_16).Stop_Work()
                        End Select
                    Catch ex As Exception
                        ' If clearing or stopping throws, the form is disposed directly instead of
                        ' finishing a normal close.
                        Me.Dispose()
                    End Try
                Case 1
                    Try
                        Tower_Light.Stop_Work()
                    Catch ex As Exception
                        MyBase.Dispose()
                    End Try
                Case 2
                    Try
                        Tower_Light.Disconnect()
                    Catch ex As Exception
                        Me.Dispose()
                    End Try
                Case 3
                    Try
                        Tower_Light.Disconnect()
                    Catch ex As Exception
                        MyBase.Dispose()
                    End Try
            End Select
        Else
            ' Cancelling the close leaves the form open and the hardware outputs unchanged.
            e.Cancel = True
        End If
    End Sub

    Private Sub Exit_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Exit_Timer.Elapsed
        ' Disabled first so the timer cannot raise Elapsed again while the form is being disposed.
        Exit_Timer.Enabled = False
        Me.Dispose()
    End Sub

End Class
