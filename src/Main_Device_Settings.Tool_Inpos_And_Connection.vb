' This partial form class handles the tool section of the device settings dialog. The Leave
' handlers store combo selections as text in Tool_Communication_Parameter slots 2 and 3. The
' in-position module combo rebuilds three I/O pickers, and closing the popup packs those picks and
' the tool size into Tool_Inpos_Properties. A connection test can start from the test button or
' from the type combo's second button; both run Tool_Connect_BackgroundWorker and stay disabled
' until the completion handler finds no Tool_Object or Tool_Connected_Display runs on the UI
' thread.
Imports DevExpress.XtraEditors
Imports TELVIRIX_Logger


Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ' [Device Management ]
    'Select Tool IO Box
#Region " Tool [Combo Box] "

    Private Sub Tool_Module_Input_Select_ComboBoxEdit_Leave(sender As Object, e As System.EventArgs) Handles Tool_Module_Input_Select_ComboBoxEdit.Leave
        Dim ChildControl As ComboBoxEdit = CType(sender, ComboBoxEdit)
        ' SelectedIndex is -1 when nothing is selected, so "-1" is stored in that case.
        Tool_Communication_Parameter(2) = ChildControl.SelectedIndex.ToString
    End Sub


    Private Sub Tool_Module_Output_Select_ComboBoxEdit_Leave(sender As Object, e As System.EventArgs) Handles Tool_Module_Output_Select_ComboBoxEdit.Leave
        Dim ChildControl As ComboBoxEdit = CType(sender, ComboBoxEdit)
        Tool_Communication_Parameter(3) = ChildControl.SelectedIndex.ToString
    End Sub

    ''' <summary>
    ''' The lists are rebuilt on every text change, so earlier picks are lost. The leading blank
    ''' item puts channel n at index n, which leaves index 0 as the "none" choice.
    ''' </summary>
    Private Sub Tool_Inpos_Module_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Tool_Inpos_Module_ComboBoxEdit.TextChanged

        Dim ChildControl As ComboBoxEdit = CType(sender, ComboBoxEdit)

        If ChildControl.Text <> "" Then
            Tool_Inpos_Input_ComboBoxEdit.Properties.Items.Clear()
            Tool_Inpos_Output_ComboBoxEdit.Properties.Items.Clear()
            Tool_Inpos_Error_Output_ComboBoxEdit.Properties.Items.Clear()
            Tool_Inpos_Input_ComboBoxEdit.Properties.Items.Add("")
            Tool_Inpos_Output_ComboBoxEdit.Properties.Items.Add("")
            Tool_Inpos_Error_Output_ComboBoxEdit.Properties.Items.Add("")

            ' Type codes 0 and 1 give 8 channels and code 2 gives 16. Any other code leaves only
            ' the blank entry in each list.
            Dim index As Integer = Read_IO_Box_Type_From_DT(IO_Box_DataTable, ChildControl.Text)
            Select Case index
                Case 0, 1
                    For counter As Integer = 0 To 7
                        Tool_Inpos_Input_ComboBoxEdit.Properties.Items.Add("Input " + (counter + 1).ToString)
                        Tool_Inpos_Output_ComboBoxEdit.Properties.Items.Add("Output " + (counter + 1).ToString)
                        Tool_Inpos_Error_Output_ComboBoxEdit.Properties.Items.Add("Output " + (counter + 1).ToString)
                    Next
                Case 2
                    For counter As Integer = 0 To 15
                        Tool_Inpos_Input_ComboBoxEdit.Properties.Items.Add("Input " + (counter + 1).ToString)
                        Tool_Inpos_Output_ComboBoxEdit.Properties.Items.Add("Output " + (counter + 1).ToString)
                        Tool_Inpos_Error_Output_ComboBoxEdit.Properties.Items.Add("Output " + (counter + 1).ToString)
                    Next
            End Select
        Else
            ' An empty module name falls back to the 8-channel lists, so the pickers are never
            ' left without channels.
            Tool_Inpos_Input_ComboBoxEdit.Properties.Items.Clear()
            Tool_Inpos_Output_ComboBoxEdit.Properties.Items.Clear()
            Tool_Inpos_Error_Output_ComboBoxEdit.Properties.Items.Clear()
            Tool_Inpos_Input_ComboBoxEdit.Properties.Items.Add("")
            Tool_Inpos_Output_ComboBoxEdit.Properties.Items.Add("")
            Tool_Inpos_Error_Output_ComboBoxEdit.Properties.Items.Add("")

            For counter As Integer = 0 To 7
                Tool_Inpos_Input_ComboBoxEdit.Properties.Items.Add("Input " + (counter + 1).ToString)
                Tool_Inpos_Output_ComboBoxEdit.Properties.Items.Add("Output " + (counter + 1).ToString)
                Tool_Inpos_Error_Output_ComboBoxEdit.Properties.Items.Add("Output " + (counter + 1).ToString)
            Next
        End If
    End Sub

    Private Sub Tool_Inpos_PopupControlContainer_CloseUp(sender As Object, e As EventArgs) Handles Tool_Inpos_PopupControlContainer.CloseUp

        ' The fields are the popup text, the input index, the output index, the error output
        ' index, the length and the width, in that order. For example, popup text "M1", "Input 3"
        ' (index 3), the blank output (0), "Output 2" (2), length 10 and width 5 give
        ' "M1,3,0,2,10,5".
        Tool_Inpos_Properties = Tool_Inpos_PopupControlContainer.Text + "," + Tool_Inpos_Input_ComboBoxEdit.SelectedIndex.ToString + "," + Tool_Inpos_Output_ComboBoxEdit.SelectedIndex.ToString + "," + Tool_Inpos_Error_Output_ComboBoxEdit.SelectedIndex.ToString + "," + Tool_Length_SpinEdit.EditValue.ToString + "," + Tool_Width_SpinEdit.EditValue.ToString

    End Sub

    Private Sub Tool_Test_Connect_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tool_Test_Connect_SimpleButton.Click
        Try
            ' If the worker is still busy, RunWorkerAsync throws. The empty Catch discards that
            ' exception and skips the disabling below.
            Tool_Connect_BackgroundWorker.RunWorkerAsync(Tool_Type_ComboBoxEdit.Text)

            ' Disabling both triggers blocks a second run until one of the completion paths
            ' re-enables them.
            Tool_Test_Connect_SimpleButton.Enabled = False
            Me.Tool_Type_ComboBoxEdit.Properties.Buttons(1).Enabled = False

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " Tool Connecting [Back Ground Worker] "

    Private Sub Tool_Type_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Tool_Type_ComboBoxEdit.ButtonClick
        Try
            ' This starts the same worker run as the test button, with the same disabling of both
            ' triggers.
            Tool_Connect_BackgroundWorker.RunWorkerAsync(Tool_Type_ComboBoxEdit.Text)

            Tool_Test_Connect_SimpleButton.Enabled = False
            Tool_Type_ComboBoxEdit.Properties.Buttons(1).Enabled = False    'Disable Connect Button When Test  


        Catch ex As Exception
        End Try
    End Sub
    Private Sub Tool_Calibration_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tool_Calibration_Settings_SimpleButton.Click
        Using Tool_Calibration_Settings_Form As New Tool_Calibration_Settings()
            Tool_Calibration_Settings_Form.ShowDialog()
        End Using
    End Sub
    Private Sub Tool_Socket_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tool_Socket_Settings_SimpleButton.Click
        Dim Socket_Form As Socket_Management
        Socket_Form = New Socket_Management(Socket_DataTable, 1, "")
        Socket_Form.ShowDialog()
        ' The table is read back after the modal dialog closes and before Dispose, so edits made
        ' in the dialog are kept.
        Socket_DataTable = Socket_Form.Socket_DataTable
        Socket_Form.Dispose()
    End Sub

    ''' <summary>
    ''' This handler only covers failure. If Tool_Object is set, the buttons stay disabled here and
    ''' are re-enabled by Tool_Connected_Display.
    ''' </summary>
    Private Sub Tool_Connect_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Tool_Connect_BackgroundWorker.RunWorkerCompleted

        If Tool_Object Is Nothing = True Then
            MessageBox.Show(rm.GetString("No_Hardware"), rm.GetString("Info"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Tool_Test_Connect_SimpleButton.Enabled = True
            Me.Tool_Type_ComboBoxEdit.Properties.Buttons(1).Enabled = True
        End If

    End Sub
    Private Sub Tool_Connected_Event(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Invoke runs the display handler on the form's UI thread and waits for it, so the
        ' controls can be changed whatever thread raises the event.
        Me.Invoke(New EventHandler(AddressOf Tool_Connected_Display))

    End Sub
    Private Sub Tool_Connected_Display(ByVal sender As Object, ByVal e As System.EventArgs)
        If Tool_Object Is Nothing = False Then
            Try
                ' Errors from SendCommand are discarded so the message and the re-enabling below
                ' still run.
                Tool_Object.SendCommand()
            Catch ex As Exception
            End Try

            MessageBox.Show(rm.GetString("device_connection"), rm.GetString("Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The triggers are re-enabled whether or not a tool object exists.
        Tool_Test_Connect_SimpleButton.Enabled = True
        Me.Tool_Type_ComboBoxEdit.Properties.Buttons(1).Enabled = True

    End Sub
    Private Sub Tool_Disconnected_Event(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            ' Invoke throws if the form's handle is gone, for example after the form closes; the
            ' Catch discards that.
            Me.Invoke(New EventHandler(AddressOf Tool_Disconnected_Display))
        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
