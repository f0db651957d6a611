' Handles the hotspot settings form's save buttons, colour pickers, on/off switch, type selector
' and closing. Saves write comma-joined strings into numbered slots of the selected hotspot
' through Hotspot_Single_Data_Transfer, then show a status flyout that Hide_Save_Status_Timer
' hides when it first elapses. The switch records Current_Hotspot_Status and repaints the hotspot
' ovals in the NG colour when on and the OK colour when off, while the current oval takes the
' start colour. The colour editors read that flag, so a colour change repaints by the same rule.
' Colours are kept as ARGB integer text and turned back into a Color by ColorTranslator.FromHtml
' at each repaint.
Imports System.Resources

Partial Public Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes both slots of the selected hotspot: slot 6 gets the four Position_Current_Value
    ''' entries and slot 7 the parameter fields, each joined with commas and no spaces. For example,
    ''' positions 10, 20, 110 and 80 become "10,20,110,80".
    ''' </summary>
    Private Sub Hotspot_Settings_Save_Value_SimpleButton_Click(sender As Object, e As EventArgs) Handles Hotspot_Settings_Save_Value_SimpleButton.Click
        Dim Parameter_Setting As String
        Dim Type_Value As String
        Type_Value = Position_Current_Value(0).ToString + "," + Position_Current_Value(1).ToString + "," + Position_Current_Value(2).ToString + "," + Position_Current_Value(3).ToString
        Hotspot_Single_Data_Transfer(Pset_ID, Current_Select_Hotspot, 6, Type_Value)
        ' The switch adds Boolean.ToString, so the last field is "True" or "False", and the type
        ' is sent as the combo's visible text, not its index.
        Parameter_Setting = Hotspot_Settings_E3_Value_TextEdit.Text + "," + Hotspot_Settings_E2_Offset_Value_TextEdit.Text + "," + Hotspot_Settings_Type_ComboBoxEdit.Text + "," + Hotspot_Settings_Status_ToggleSwitch.IsOn.ToString
        Hotspot_Single_Data_Transfer(Pset_ID, Current_Select_Hotspot, 7, Parameter_Setting)


        ' Runs after both transfers, so the value text is refreshed only once the new slot 6 and
        ' slot 7 strings have been handed over.
        Hotspot_Settings_Value_Text()

        ' The flyout is shown first and the timer enabled after it; the timer's Elapsed handler is
        ' what hides it again.
        Hotspot_Settings_Save_Status_LabelControl.Text = rm.GetString("Hotspot_Save_Status")
        Me.Hotspot_Settings_Save_Status_FlyoutPanel.Show()
        Hide_Save_Status_Timer.Enabled = True
    End Sub

    Private Sub Hotspot_Settings_Save_Offset_Value_SimpleButton_Click(sender As Object, e As EventArgs) Handles Hotspot_Settings_Save_Offset_Value_SimpleButton.Click
        Dim Parameter_Setting As String
        ' Slot 7 is rewritten whole, so all four fields are sent even though only the offset
        ' changed. Here the first field comes from Hotspot_Settings_E3_Value_TextEdit.
        Parameter_Setting = Hotspot_Settings_E3_Value_TextEdit.Text + "," + Hotspot_Settings_E2_Offset_Value_TextEdit.Text + "," + Hotspot_Settings_Type_ComboBoxEdit.Text + "," + Hotspot_Settings_Status_ToggleSwitch.IsOn.ToString
        Hotspot_Single_Data_Transfer(Pset_ID, Current_Select_Hotspot, 7, Parameter_Setting)
        ' Uses the same flyout and timer as the full save; only the resource string for the
        ' message differs.
        Hotspot_Settings_Save_Status_LabelControl.Text = rm.GetString("Hotspot_Save_Offset_Status")
        Me.Hotspot_Settings_Save_Status_FlyoutPanel.Show()
        Hide_Save_Status_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer turns itself off before hiding the panel, so each save gives a single timed
    ''' display instead of a repeating Elapsed that keeps hiding the flyout.
    ''' </summary>
    Private Sub Hide_Save_Status_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Hide_Save_Status_Timer.Elapsed
        Me.Hide_Save_Status_Timer.Enabled = False
        Me.Hotspot_Settings_Save_Status_FlyoutPanel.Hide()
    End Sub

    ''' <summary>
    ''' Stores the switch state in Current_Hotspot_Status for the colour editors, then repaints.
    ''' When on, the other ovals turn the NG colour, and when off, the OK colour.
    ''' </summary>
    Private Sub Hotspot_Settings_Status_ToggleSwitch_Toggled(sender As Object, e As EventArgs) Handles Hotspot_Settings_Status_ToggleSwitch.Toggled
        Dim Is_Toggle_On As Boolean

        Dim switch As DevExpress.XtraEditors.ToggleSwitch

        switch = CType(sender, DevExpress.XtraEditors.ToggleSwitch)
        Is_Toggle_On = switch.IsOn

        If Is_Toggle_On Then
            Current_Hotspot_Status = True
            ' A missing array skips the recolouring, and Nothing entries inside it are passed
            ' over, so a partly filled array is allowed.
            If Not IsNothing(Hotspot_Data_Oval) Then
                For i As Integer = 0 To Hotspot_Data_Oval.Length - 1
                    If Hotspot_Data_Oval(i) Is Nothing Then Continue For
                    Hotspot_Data_Oval(i).BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_NG_Color)
                    Hotspot_Data_Oval(i).Refresh()
                Next
            End If

            ' Runs after the loop, so the selected oval shows the start colour whichever state
            ' colour the others received.
            If Not IsNothing(Current_Hotspot_Oval) Then
                Current_Hotspot_Oval.BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_Start_Color)
                Current_Hotspot_Oval.Refresh()
            End If
        Else
            Current_Hotspot_Status = False
            If Not IsNothing(Hotspot_Data_Oval) Then
                For i As Integer = 0 To Hotspot_Data_Oval.Length - 1
                    If Hotspot_Data_Oval(i) Is Nothing Then Continue For
                    Hotspot_Data_Oval(i).BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_OK_Color)
                    Hotspot_Data_Oval(i).Refresh()
                Next

            End If

            ' The off branch finishes the same way as the on branch: the selected oval always ends
            ' in the start colour.
            If Not IsNothing(Current_Hotspot_Oval) Then
                Current_Hotspot_Oval.BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_Start_Color)
                Current_Hotspot_Oval.Refresh()
            End If

        End If



    End Sub

    Private Sub Hotspot_Settings_Start_ColorEdit_EditValueChanged(sender As Object, e As EventArgs) Handles Hotspot_Settings_Start_ColorEdit.EditValueChanged
        Dim ColorEdit_Sender As DevExpress.XtraEditors.ColorEdit
        ColorEdit_Sender = CType(sender, DevExpress.XtraEditors.ColorEdit)
        ' The colour is kept as decimal ARGB text; for example, opaque red gives "-65536", which
        ' FromHtml turns back into a Color at each repaint.
        Hotspot_Start_Color = ColorEdit_Sender.Color.ToArgb.ToString

        ' Only the current oval uses the start colour, so the other ovals are left alone; it is
        ' repainted only when Hotspot_Data_Oval also exists.
        If Not IsNothing(Hotspot_Data_Oval) Then
            If Not IsNothing(Current_Hotspot_Oval) Then
                Current_Hotspot_Oval.BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_Start_Color)
                Current_Hotspot_Oval.Refresh()
            End If
        End If
    End Sub

    Private Sub Hotspot_Settings_OK_ColorEdit_EditValueChanged(sender As Object, e As EventArgs) Handles Hotspot_Settings_OK_ColorEdit.EditValueChanged
        Dim ColorEdit_Sender As DevExpress.XtraEditors.ColorEdit
        ColorEdit_Sender = CType(sender, DevExpress.XtraEditors.ColorEdit)
        Hotspot_OK_Color = ColorEdit_Sender.Color.ToArgb.ToString

        ' Repeats the switch's rule rather than painting the new colour directly, so changing the
        ' OK colour while the switch is on repaints in the NG colour and the new OK colour shows
        ' only once the switch is off.
        If Current_Hotspot_Status Then
            If Not IsNothing(Hotspot_Data_Oval) Then
                For i As Integer = 0 To Hotspot_Data_Oval.Length - 1
                    If Hotspot_Data_Oval(i) Is Nothing Then Continue For
                    Hotspot_Data_Oval(i).BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_NG_Color)
                    Hotspot_Data_Oval(i).Refresh()
                Next

                If Not IsNothing(Current_Hotspot_Oval) Then
                    Current_Hotspot_Oval.BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_Start_Color)
                    Current_Hotspot_Oval.Refresh()
                End If
            End If
        Else
            If Not IsNothing(Hotspot_Data_Oval) Then
                For i As Integer = 0 To Hotspot_Data_Oval.Length - 1
                    If Hotspot_Data_Oval(i) Is Nothing Then Continue For
                    Hotspot_Data_Oval(i).BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_OK_Color)
                    Hotspot_Data_Oval(i).Refresh()
                Next

                If Not IsNothing(Current_Hotspot_Oval) Then
                    Current_Hotspot_Oval.BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_Start_Color)
                    Current_Hotspot_Oval.Refresh()
                End If
            End If

        End If
    End Sub

    Private Sub Hotspot_Settings_NG_ColorEdit_EditValueChanged(sender As Object, e As EventArgs) Handles Hotspot_Settings_NG_ColorEdit.EditValueChanged
        Dim ColorEdit_Sender As DevExpress.XtraEditors.ColorEdit
        ColorEdit_Sender = CType(sender, DevExpress.XtraEditors.ColorEdit)
        Hotspot_NG_Color = ColorEdit_Sender.Color.ToArgb.ToString

        ' Same rule as the OK editor: a new NG colour picked while the switch is off is stored but
        ' not visible, as the ovals are repainted in the OK colour.
        If Current_Hotspot_Status Then
            If Not IsNothing(Hotspot_Data_Oval) Then
                For i As Integer = 0 To Hotspot_Data_Oval.Length - 1
                    If Hotspot_Data_Oval(i) Is Nothing Then Continue For
                    Hotspot_Data_Oval(i).BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_NG_Color)
                    Hotspot_Data_Oval(i).Refresh()
                Next

                If Not IsNothing(Current_Hotspot_Oval) Then
                    Current_Hotspot_Oval.BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_Start_Color)
                    Current_Hotspot_Oval.Refresh()
                End If
            End If
        Else
            If Not IsNothing(Hotspot_Data_Oval) Then
                For i As Integer = 0 To Hotspot_Data_Oval.Length - 1
                    If Hotspot_Data_Oval(i) Is Nothing Then Continue For
                    Hotspot_Data_Oval(i).BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_OK_Color)
                    Hotspot_Data_Oval(i).Refresh()
                Next

                If Not IsNothing(Current_Hotspot_Oval) Then
                    Current_Hotspot_Oval.BackColor = System.Drawing.ColorTranslator.FromHtml(Hotspot_Start_Color)
                    Current_Hotspot_Oval.Refresh()
                End If
            End If


        End If
    End Sub

    Private Sub Hotspot_Settings_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Settings_Type_ComboBoxEdit.Leave
        Dim Combo_Edit As DevExpress.XtraEditors.ComboBoxEdit
        Combo_Edit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)

        ' Only the index is kept, and only when focus leaves the combo; the save buttons send the
        ' combo's text instead.
        Hotspot_Oval_Type = Combo_Edit.SelectedIndex
    End Sub

    Private Sub Hotspot_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The first close attempt is cancelled and handed to Close_Windows; the form closes for
        ' real only once Close_Windows_Signal is True.
        If Not Close_Windows_Signal Then
            e.Cancel = True
            Call Close_Windows()
        Else
            Try
                If Pr IsNot Nothing Then
                    ' Kill has its own Try so that Close still runs when Kill throws, for instance
                    ' when the process has already exited. A failure in Close is swallowed by the
                    ' outer Try.
                    Try
                        Pr.Kill()
                    Catch ex As Exception
                    End Try
                    Pr.Close()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub


End Class
