Partial Public Class Tower_Light_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The caption is the only record of the lamp state here. "On" means the lamp is off now; after
    ''' switching it on, the caption reads "Set". A caption matching neither text makes the click do
    ''' nothing.
    ''' </summary>
    Private Sub Tower_Light_Test_Yellow_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tower_Light_Test_Yellow_SimpleButton.Click
        ' CType throws if the sender is not a SimpleButton. This handler is wired only to the
        ' yellow button.
        Dim Simple_Button As DevExpress.XtraEditors.SimpleButton = CType(sender, DevExpress.XtraEditors.SimpleButton)

        ' The caption starts at "On" from the constructor. The first click sends 1 and changes it
        ' to "Set", and the next click sends 0 and changes it back.
        If Simple_Button.Text = rm.GetString("On") Then
            Select Case Tower_Light_Type
                Case 0
                    ' The channel comes from the properties string. With "Tower1,1,0,2,0,..."
                    ' yellow is channel 2, and an index of 0 sends nothing.
                    Set_IO_Box_Output(Tower_Light_Yellow_Index, 1)
                Case 1
                    Try
                        ' On this board yellow is channel 1 and green is channel 2. Any exception
                        ' is swallowed, so the caption still flips.
                        Tower_Light.USB_1_Set_Output(1, 1)
                    Catch ex As Exception
                    End Try
                Case 2
                    ' Store the new value before building the array so the kept state matches what
                    ' is sent.
                    Tower_Light_Yellow_Status = 1
                    ' The order is fixed as yellow, green, red, buzzer. Both USB_3 calls receive
                    ' this same four-element layout.
                    Dim IO_Status(3) As Integer
                    ' Each of the four slots is read from a stored field, so a lamp set by another
                    ' button keeps its state in this write.
                    IO_Status(0) = Tower_Light_Yellow_Status
                    IO_Status(1) = Tower_Light_Green_Status
                    IO_Status(2) = Tower_Light_Red_Status
                    IO_Status(3) = Tower_Light_Buzzer_Status
                    ' This call is not inside a Try, so an exception skips the caption change
                    ' below.
                    Tower_Light.USB_3_Set_Output(IO_Status)
                ' Type 3 builds the same array but sends it with USB_3_New_Set_Output. For
                ' example, switching yellow on while green is on sends {1, 1, 0, 0}.
                Case 3
                    Tower_Light_Yellow_Status = 1
                    Dim IO_Status(3) As Integer
                    IO_Status(0) = Tower_Light_Yellow_Status
                    IO_Status(1) = Tower_Light_Green_Status
                    IO_Status(2) = Tower_Light_Red_Status
                    IO_Status(3) = Tower_Light_Buzzer_Status
                    Tower_Light.USB_3_New_Set_Output(IO_Status)
            End Select
            ' For type 0, Set_IO_Box_Output catches its own errors and shows a message, so the
            ' caption changes even when the output failed.
            Simple_Button.Text = rm.GetString("Set")
        ElseIf Simple_Button.Text = rm.GetString("Set") Then
            Select Case Tower_Light_Type
                Case 0
                    Set_IO_Box_Output(Tower_Light_Yellow_Index, 0)
                Case 1
                    Try
                        Tower_Light.USB_1_Set_Output(1, 0)
                    Catch ex As Exception
                    End Try
                Case 2
                    ' The stored status is cleared first, so later clicks on green, red or the
                    ' buzzer resend yellow as 0.
                    Tower_Light_Yellow_Status = 0
                    Dim IO_Status(3) As Integer
                    IO_Status(0) = Tower_Light_Yellow_Status
                    IO_Status(1) = Tower_Light_Green_Status
                    IO_Status(2) = Tower_Light_Red_Status
                    IO_Status(3) = Tower_Light_Buzzer_Status
                    ' For example, yellow off, green on and the buzzer on sends {0, 1, 0, 1}.
                    Tower_Light.USB_3_Set_Output(IO_Status)
                Case 3
                    Tower_Light_Yellow_Status = 0
                    Dim IO_Status(3) As Integer
                    IO_Status(0) = Tower_Light_Yellow_Status
                    IO_Status(1) = Tower_Light_Green_Status
                    IO_Status(2) = Tower_Light_Red_Status
                    IO_Status(3) = Tower_Light_Buzzer_Status
                    Tower_Light.USB_3_New_Set_Output(IO_Status)
            End Select
            ' Restoring "On" lets the next click switch the lamp on again.
            Simple_Button.Text = rm.GetString("On")
        End If

    End Sub

    ''' <summary>
    ''' Blue has its own status field, but it has no slot in the four-element arrays and is not
    ''' written here.
    ''' </summary>
    Private Sub Tower_Light_Test_Blue_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tower_Light_Test_Blue_SimpleButton.Click
        Dim Simple_Button As DevExpress.XtraEditors.SimpleButton = CType(sender, DevExpress.XtraEditors.SimpleButton)

        If Simple_Button.Text = rm.GetString("On") Then
            Select Case Tower_Light_Type
                Case 0
                    ' Blue uses its own channel from the properties string, at fields 5 and 6.
                    Set_IO_Box_Output(Tower_Light_Blue_Index, 1)
                ' Only the I/O box drives blue. The USB board types leave it untouched, but the
                ' caption still toggles.
                Case 1
                Case 2
                Case 3
            End Select
            ' The caption changes even for types 1 to 3, where nothing was sent.
            Simple_Button.Text = rm.GetString("Set")
        ElseIf Simple_Button.Text = rm.GetString("Set") Then
            Select Case Tower_Light_Type
                Case 0
                    Set_IO_Box_Output(Tower_Light_Blue_Index, 0)
                Case 1
                Case 2
                Case 3
            End Select
            Simple_Button.Text = rm.GetString("On")
        End If

    End Sub

    ''' <summary>
    ''' Green follows the same pattern as yellow, but uses channel 2 on type 1 and slot 1 in the
    ''' arrays.
    ''' </summary>
    Private Sub Tower_Light_Test_Green_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tower_Light_Test_Green_SimpleButton.Click
        Dim Simple_Button As DevExpress.XtraEditors.SimpleButton = CType(sender, DevExpress.XtraEditors.SimpleButton)

        If Simple_Button.Text = rm.GetString("On") Then
            Select Case Tower_Light_Type
                Case 0
                    Set_IO_Box_Output(Tower_Light_Green_Index, 1)
                Case 1
                    Try
                        Tower_Light.USB_1_Set_Output(2, 1)
                    Catch ex As Exception
                    End Try
                Case 2
                    ' Green's stored status feeds slot 1 of the arrays that the yellow, red and
                    ' buzzer handlers send, so it must be updated before the send.
                    Tower_Light_Green_Status = 1
                    Dim IO_Status(3) As Integer
                    IO_Status(0) = Tower_Light_Yellow_Status
                    IO_Status(1) = Tower_Light_Green_Status
                    IO_Status(2) = Tower_Light_Red_Status
                    IO_Status(3) = Tower_Light_Buzzer_Status
                    Tower_Light.USB_3_Set_Output(IO_Status)
                Case 3
                    ' For example, green on while the other three are off sends {0, 1, 0, 0}.
                    Tower_Light_Green_Status = 1
                    Dim IO_Status(3) As Integer
                    IO_Status(0) = Tower_Light_Yellow_Status
                    IO_Status(1) = Tower_Light_Green_Status
                    IO_Status(2) = Tower_Light_Red_Status
                    IO_Status(3) = Tower_Light_Buzzer_Status
                    Tower_Light.USB_3_New_Set_Output(IO_Status)
            End Select
            Simple_Button.Text = rm.GetString("Set")
        ElseIf Simple_Button.Text = rm.GetString("Set") Then
            Select Case Tower_Light_Type
                Case 0
                    Set_IO_Box_Output(Tower_Light_Green_Index, 0)
                Case 1
                    Try
                        Tower_Light.USB_1_Set_Output(2, 0)
                    Catch ex As Exception
                    End Try
                Case 2
                    Tower_Light_Green_Status = 0
                    Dim IO_Status(3) As Integer
                    IO_Status(0) = Tower_Light_Yellow_Status
                    IO_Status(1) = Tower_Light_Green_Status
                    IO_Status(2) = Tower_Light_Red_Status
                    IO_Status(3) = Tower_Light_Buzzer_Status
                    ' Like the on branch, this call has no Try, so an exception leaves the caption
                    ' at "Set".
                    Tower_Light.USB_3_Set_Output(IO_Status)
                Case 3
                    Tower_Light_Green_Status = 0
                    Dim IO_Status(3) As Integer
                    IO_Status(0) = Tower_Light_Yellow_Status
                    IO_Status(1) = Tower_Light_Green_Status
                    IO_Status(2) = Tower_Light_Red_Status
                    IO_Status(3) = Tower_Light_Buzzer_Status
                    Tower_Light.USB_3_New_Set_Output(IO_Status)
            End Select
            ' The caption returns to "On", matching the cleared green status.
            Simple_Button.Text = rm.GetString("On")
        End If
    End Sub

End Class
