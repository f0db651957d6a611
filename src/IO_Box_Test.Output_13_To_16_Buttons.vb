' Four click handlers toggle IO box outputs 13 to 16, and each one keeps that output's state only
' in its button's caption. Each handler passes the caption, together with the Active_Off or
' Active_On text from rm.GetString, to SMT_System_Read_PLC_Read_Address_Type. A result of 0 on the
' first check drives the output to 1 and shows Active_On. A result of 0 on the second check drives
' it to 0 and shows Active_Off. The handlers differ only in the output number passed to
' Set_IO_Box_Output.
Imports DevExpress.XtraEditors

Partial Public Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Output13
    ''' </summary>
    Private Sub IO_Box_Test_Output13_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output13_SimpleButton.Click
        Dim _AddressName, _Tyep As String
        Dim Output_Button As SimpleButton
        Dim _IO_Box_Output_OFF_Active As Boolean

        ' The caption is read from the clicked button, so the current state lives only in its
        ' text; a caption changed elsewhere changes what the next click does.
        Output_Button = sender
        _AddressName = Output_Button.Text

        ' The Off text is tested first, so clicking a button that shows Active_Off switches that
        ' output on.
        _IO_Box_Output_OFF_Active = 0 = SMT_System_Read_PLC_Read_Address_Type(_AddressName, rm.GetString("Active_Off"), False)
        If _IO_Box_Output_OFF_Active Then
            ' The output is written before the caption changes, so the caption is updated only
            ' after Set_IO_Box_Output returns.
            Set_IO_Box_Output(13, 1)
            Output_Button.Text = rm.GetString("Active_On")
        Else
            ' Reached only when the Off check did not return 0; if this check also fails, nothing
            ' is written and the caption stays, so the click has no effect.
            _IO_Box_Output_OFF_Active = 0 = SMT_System_Read_PLC_Read_Address_Type(_AddressName, rm.GetString("Active_On"), False)
            If _IO_Box_Output_OFF_Active Then
                Set_IO_Box_Output(13, 0)
                Output_Button.Text = rm.GetString("Active_Off")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Output14
    ''' </summary>
    Private Sub IO_Box_Test_Output14_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output14_SimpleButton.Click
        Dim _AddressName, _Tyep As String
        Dim Output_Button As SimpleButton
        Dim _IO_Box_Output_OFF_Active As Boolean

        ' Same toggle as output 13, with output number 14.
        Output_Button = sender
        _AddressName = Output_Button.Text

        _IO_Box_Output_OFF_Active = 0 = SMT_System_Read_PLC_Read_Address_Type(_AddressName, rm.GetString("Active_Off"), False)
        If _IO_Box_Output_OFF_Active Then
            Set_IO_Box_Output(14, 1)
            Output_Button.Text = rm.GetString("Active_On")
        Else
            _IO_Box_Output_OFF_Active = 0 = SMT_System_Read_PLC_Read_Address_Type(_AddressName, rm.GetString("Active_On"), False)
            If _IO_Box_Output_OFF_Active Then
                Set_IO_Box_Output(14, 0)
                Output_Button.Text = rm.GetString("Active_Off")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Output15
    ''' </summary>
    Private Sub IO_Box_Test_Output15_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output15_SimpleButton.Click
        Dim _AddressName, _Tyep As String
        Dim Output_Button As SimpleButton
        Dim _IO_Box_Output_OFF_Active As Boolean

        ' Same toggle as output 13, with output number 15.
        Output_Button = sender
        _AddressName = Output_Button.Text

        _IO_Box_Output_OFF_Active = 0 = SMT_System_Read_PLC_Read_Address_Type(_AddressName, rm.GetString("Active_Off"), False)
        If _IO_Box_Output_OFF_Active Then
            Set_IO_Box_Output(15, 1)
            Output_Button.Text = rm.GetString("Active_On")
        Else
            _IO_Box_Output_OFF_Active = 0 = SMT_System_Read_PLC_Read_Address_Type(_AddressName, rm.GetString("Active_On"), False)
            If _IO_Box_Output_OFF_Active Then
                Set_IO_Box_Output(15, 0)
                Output_Button.Text = rm.GetString("Active_Off")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Output16
    ''' </summary>
    Private Sub IO_Box_Test_Output16_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output16_SimpleButton.Click
        Dim _AddressName, _Tyep As String
        Dim Output_Button As SimpleButton
        Dim _IO_Box_Output_OFF_Active As Boolean

        ' Same toggle as output 13, with output number 16; a new output needs a copy of this
        ' handler with the number changed in both Set_IO_Box_Output calls.
        Output_Button = sender
        _AddressName = Output_Button.Text

        _IO_Box_Output_OFF_Active = 0 = SMT_System_Read_PLC_Read_Address_Type(_AddressName, rm.GetString("Active_Off"), False)
        If _IO_Box_Output_OFF_Active Then
            Set_IO_Box_Output(16, 1)
            Output_Button.Text = rm.GetString("Active_On")
        Else
            _IO_Box_Output_OFF_Active = 0 = SMT_System_Read_PLC_Read_Address_Type(_AddressName, rm.GetString("Active_On"), False)
            If _IO_Box_Output_OFF_Active Then
                Set_IO_Box_Output(16, 0)
                Output_Button.Text = rm.GetString("Active_Off")
            End If
        End If
    End Sub

End Class
