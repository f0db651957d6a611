' Starts one input/output module when the form loads and routes its CodeChanged events to
' IO_Box_CodeChangeCatched. Module_Type picks which of the four module fields is created, so only
' one of them is ever set. Closing runs in two passes. The first pass asks for confirmation, shuts
' the module down, sets Close_Signal and arms the Close_Delay timer. Disposal then happens later
' in the timer handler, or at once on any close attempt after Close_Signal is set. The buttons use
' their own caption as state: the caption names the action the next click performs.
Imports DevExpress.XtraEditors

Partial Public Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The handler is attached before Start_Work, so events raised as soon as the module starts
    ''' work reach IO_Box_CodeChangeCatched. A Module_Type outside 0 to 3 creates and starts no
    ''' module.
    ''' </summary>
    Private Sub IO_Box_Test_Load(sender As Object, e As EventArgs) Handles Me.Load
        Select Case Module_Type
            Case 0
                IO_Box_V1 = New IO_Box(Input_Delay, Input_Type)
                AddHandler IO_Box_V1.CodeChanged, AddressOf IO_Box_CodeChangeCatched
                IO_Box_V1.Start_Work(IP_Address, Port, 1)
            Case 1
                IO_Box_V2 = New IO_Box_8(Input_Delay, Input_Type)
                AddHandler IO_Box_V2.CodeChanged, AddressOf IO_Box_CodeChangeCatched
                Call IO_Box_V2.Start_Work(IP_Address, Port, 1)
            Case 2
                Me.IO_Box_16 = New IO_Box_16(Input_Delay, Input_Type)
                AddHandler Me.IO_Box_16.CodeChanged, AddressOf IO_Box_CodeChangeCatched
                Me.IO_Box_16.Start_Work(IP_Address, Port, 1)
            Case 3
                ' This case passes PortName where the other cases pass IP_Address. Port and the
                ' final argument 1 are the same as in the other cases.
                Me.IO_Box_Com = New IO_Box_Com(Input_Delay, Input_Type)
                AddHandler Me.IO_Box_Com.CodeChanged, AddressOf IO_Box_CodeChangeCatched
                Me.IO_Box_Com.Start_Work(PortName, Port, 1)
        End Select
    End Sub

    ''' <summary>
    ''' When Close_Signal is False, this is the first pass. OK shuts the module down and schedules
    ''' disposal, and Cancel keeps the form open. Both answers cancel this close event.
    ''' </summary>
    Private Sub IO_Box_Test_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not Close_Signal Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Closing_Confirm"), rm.GetString("Delete_Confirm"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                ' Outputs are switched off before Stop_Work, while communication is still running
                ' to carry the command; a failed switch-off still stops the module.
                Try
                    Set_IO_Box_All_Output(0)
                Catch ex As Exception
                End Try
                ' Each Stop_Work has its own Try, so an exception from the module cannot stop
                ' Close_Signal and Close_Delay from being set below.
                Select Case Module_Type
                    Case 0
                        Try
                            IO_Box_V1.Stop_Work()
                        Catch ex As Exception
                        End Try
                    Case 1
                        Try
                            IO_Box_V2.Stop_Work()
                        Catch ex As Exception
                        End Try
                    Case 2
                        Try
                            Me.IO_Box_16.Stop_Work()
                        Catch ex As Exception
                        End Try
                    Case 3
                        Try
                            Me.IO_Box_Com.Stop_Work()
                        Catch ex As Exception
                        End Try
                End Select
                Close_Signal = True
                Close_Delay.Enabled = True
                ' The close is cancelled even after confirmation. The form is disposed by
                ' Close_Delay_Elapsed once the timer interval has passed, not inside this event.
                e.Cancel = True
            Else
                e.Cancel = True
            End If
        Else
            ' A close attempt after Close_Signal is set skips the prompt and disposes the form
            ' immediately, for example when the form is closed again before Close_Delay fires.
            Me.Dispose()
        End If
    End Sub

    Private Sub Close_Delay_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Close_Delay.Elapsed
        ' The timer is disabled first, so Elapsed does not fire again and Dispose is not repeated.
        Close_Delay.Enabled = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The caption is compared with the localized "Output_ON_Button" and "Output_OFF_Button"
    ''' strings. For example, a caption equal to the ON text calls Set_IO_Box_All_Output(1) and
    ''' changes every caption to the OFF text, so the next click sends 0. A caption matching neither
    ''' string makes the click do nothing.
    ''' </summary>
    Private Sub IO_Box_Test_All_Output_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_All_Output_SimpleButton.Click
        Dim SimpleButton_Item As SimpleButton
        SimpleButton_Item = CType(sender, SimpleButton)
        Dim Current_Mode As String
        Current_Mode = SimpleButton_Item.Text
        Select Case Current_Mode
            Case rm.GetString("Output_ON_Button")
                Set_IO_Box_All_Output(1)
                SimpleButton_Item.Text = rm.GetString("Output_OFF_Button")
                ' All sixteen single-output captions are set, whatever Module_Type is, so they
                ' agree with the all-output state just sent.
                IO_Box_Test_Output1_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output2_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output3_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output4_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output5_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output6_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output7_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output8_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output9_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output10_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output11_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output12_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output13_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output14_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output15_SimpleButton.Text = rm.GetString("Output_OFF_Button")
                IO_Box_Test_Output16_SimpleButton.Text = rm.GetString("Output_OFF_Button")
            Case rm.GetString("Output_OFF_Button")
                Set_IO_Box_All_Output(0)
                SimpleButton_Item.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output1_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output2_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output3_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output4_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output5_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output6_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output7_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output8_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output9_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output10_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output11_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output12_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output13_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output14_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output15_SimpleButton.Text = rm.GetString("Output_ON_Button")
                IO_Box_Test_Output16_SimpleButton.Text = rm.GetString("Output_ON_Button")
        End Select
    End Sub

    ''' <summary>
    ''' Works like the all-output toggle but only for output 1: the ON caption sends
    ''' Set_IO_Box_Output(1, 1) and the OFF caption sends (1, 0). The all-output button's caption is
    ''' left as it is.
    ''' </summary>
    Private Sub IO_Box_Test_Output1_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output1_SimpleButton.Click
        Dim SimpleButton_Item As SimpleButton
        SimpleButton_Item = CType(sender, SimpleButton)
        Dim Current_Mode As String
        Current_Mode = SimpleButton_Item.Text
        Select Case Current_Mode
            Case rm.GetString("Output_ON_Button")
                Set_IO_Box_Output(1, 1)
                SimpleButton_Item.Text = rm.GetString("Output_OFF_Button")
            Case rm.GetString("Output_OFF_Button")
                Set_IO_Box_Output(1, 0)
                SimpleButton_Item.Text = rm.GetString("Output_ON_Button")
        End Select
    End Sub
End Class
