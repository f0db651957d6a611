' Lets the user drive output channels 2 through 12 of the IO box from eleven buttons, one click
' handler per channel. Each handler reads the clicked button's caption, compares it with two
' localized strings fetched through rm, calls Set_IO_Box_Output with the channel number and 1 or
' 0, and then swaps the caption. The caption is the only place in this class that records whether
' a channel was last set to 1 or 0, so the captions and the hardware stay in step only while every
' change goes through these handlers.
Imports TELVIRIX.API

Partial Public Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Traced for channel 2: when the caption equals Output_Caption, the handler calls
    ''' Set_IO_Box_Output(2, 1) and the caption becomes Defeasance_Caption. The next click calls
    ''' Set_IO_Box_Output(2, 0) and restores Output_Caption.
    ''' </summary>
    Private Sub IO_Box_Test_Output2_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output2_SimpleButton.Click
        Dim op As String
        Dim keepout As Boolean
        Dim sb As DevExpress.XtraEditors.SimpleButton
        ' The Handles clause binds only this SimpleButton, so sender can be assigned straight to
        ' sb. This implicit narrowing relies on Option Strict being off.
        sb = sender
        op = sb.Text
        ' The caption is compared with a freshly fetched resource string on each click. A caption
        ' set under a different UI culture than the one rm now returns will match neither branch.
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            ' The output is written before the caption changes. If Set_IO_Box_Output throws, the
            ' caption keeps its old text and still reflects the last value that was sent.
            Set_IO_Box_Output(2, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            ' Without this exit, the second test would still compare the old caption in op. If
            ' both resource strings were equal, that test would undo the value just sent.
            Exit Sub
        End If

        ' If op matches neither resource string, for example an empty or designer-set caption, no
        ' output is written and the caption stays as it is. A later click does the same.
        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(2, 0)
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This handler matches the channel 2 handler except that it passes channel 3. Any change to
    ''' the toggle rules has to be repeated in all eleven handlers.
    ''' </summary>
    Private Sub IO_Box_Test_Output3_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output3_SimpleButton.Click
        Dim sb As DevExpress.XtraEditors.SimpleButton
        Dim op As String
        Dim keepout As Boolean
        sb = sender
        op = sb.Text
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            ' The value 1 is sent while the caption reads Output_Caption, and 0 while it reads
            ' Defeasance_Caption.
            Set_IO_Box_Output(3, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            Exit Sub
        End If

        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(3, 0)
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This handler runs the same toggle for channel 4.
    ''' </summary>
    Private Sub IO_Box_Test_Output4_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output4_SimpleButton.Click
        Dim sb As DevExpress.XtraEditors.SimpleButton
        Dim op As String
        Dim keepout As Boolean
        sb = sender
        op = sb.Text
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            Set_IO_Box_Output(4, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            Exit Sub
        End If

        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(4, 0)
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This handler runs the same toggle for channel 5.
    ''' </summary>
    Private Sub IO_Box_Test_Output5_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output5_SimpleButton.Click
        Dim sb As DevExpress.XtraEditors.SimpleButton
        Dim op As String
        Dim keepout As Boolean
        sb = sender
        op = sb.Text
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            Set_IO_Box_Output(5, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            Exit Sub
        End If

        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(5, 0)
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This handler runs the same toggle for channel 6.
    ''' </summary>
    Private Sub IO_Box_Test_Output6_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output6_SimpleButton.Click
        Dim sb As DevExpress.XtraEditors.SimpleButton
        Dim op As String
        Dim keepout As Boolean
        sb = sender
        op = sb.Text
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            Set_IO_Box_Output(6, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            Exit Sub
        End If

        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(6, 0)
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This handler runs the same toggle for channel 7.
    ''' </summary>
    Private Sub IO_Box_Test_Output7_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output7_SimpleButton.Click
        Dim sb As DevExpress.XtraEditors.SimpleButton
        Dim op As String
        Dim keepout As Boolean
        sb = sender
        op = sb.Text
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            Set_IO_Box_Output(7, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            Exit Sub
        End If

        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(7, 0)
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This handler runs the same toggle for channel 8.
    ''' </summary>
    Private Sub IO_Box_Test_Output8_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output8_SimpleButton.Click
        Dim sb As DevExpress.XtraEditors.SimpleButton
        Dim op As String
        Dim keepout As Boolean
        sb = sender
        op = sb.Text
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            Set_IO_Box_Output(8, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            Exit Sub
        End If

        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(8, 0)
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This handler runs the same toggle for channel 9.
    ''' </summary>
    Private Sub IO_Box_Test_Output9_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output9_SimpleButton.Click
        Dim sb As DevExpress.XtraEditors.SimpleButton
        Dim op As String
        Dim keepout As Boolean
        sb = sender
        op = sb.Text
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            Set_IO_Box_Output(9, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            Exit Sub
        End If

        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(9, 0)
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This handler runs the same toggle for channel 10. The channel number passed is a literal and
    ''' does not come from the button.
    ''' </summary>
    Private Sub IO_Box_Test_Output10_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output10_SimpleButton.Click
        Dim sb As DevExpress.XtraEditors.SimpleButton
        Dim op As String
        Dim keepout As Boolean
        sb = sender
        op = sb.Text
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            Set_IO_Box_Output(10, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            Exit Sub
        End If

        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(10, 0)
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This handler runs the same toggle for channel 11. The locals are declared in a different
    ''' order, which does not change its behavior.
    ''' </summary>
    Private Sub IO_Box_Test_Output11_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output11_SimpleButton.Click
        Dim op As String
        Dim keepout As Boolean
        Dim sb As DevExpress.XtraEditors.SimpleButton
        sb = sender
        op = sb.Text
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            Set_IO_Box_Output(11, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            Exit Sub
        End If

        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(11, 0)
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This handler is the last in the series and toggles channel 12. Channels outside 2 to 12 are
    ''' not handled in this class.
    ''' </summary>
    Private Sub IO_Box_Test_Output12_SimpleButton_Click(sender As Object, e As EventArgs) Handles IO_Box_Test_Output12_SimpleButton.Click
        Dim sb As DevExpress.XtraEditors.SimpleButton
        Dim op As String
        Dim keepout As Boolean
        sb = sender
        op = sb.Text
        keepout = op = rm.GetString(SR.Output_Caption)
        If keepout Then
            Set_IO_Box_Output(12, 1)
            sb.Text = rm.GetString(SR.Defeasance_Caption)
            Exit Sub
        End If

        keepout = op = rm.GetString(SR.Defeasance_Caption)
        If keepout Then
            Set_IO_Box_Output(12, 0)
            ' Restoring Output_Caption lets the next click take the first branch again and send 1
            ' to channel 12.
            sb.Text = rm.GetString(SR.Output_Caption)
            Exit Sub
        End If
    End Sub
End Class
