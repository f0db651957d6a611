' Manages the barcode input area of the runtime form. It locks or unlocks the barcode editor, the
' memo display and the group header buttons once the scanner start worker finishes. It collects
' barcodes from a scanner callback, the Enter key, editor buttons, group header buttons or a
' manual-entry dialog. Most of these paths store the text in Current_Receive_Barcode and queue
' Receive_Barcode_Done with BeginInvoke, so processing runs on the UI thread after the current
' handler returns. The manual dialog instead sets Current_Barcode and may start
' Search_Barcode_BackgroundWorker, setting Barcode_Receive_Status to 101 while the dialog is open.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Results 0 and 1 both lock the editor and memo, hide both editor buttons and leave only
    ''' header button 0 (the display toggle) visible. Result 2 unlocks everything and shows all
    ''' buttons. Any other value leaves the controls as they are.
    ''' </summary>
    Private Sub Barcode_Scanner_Start_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Barcode_Scanner_Start_BackgroundWorker.RunWorkerCompleted
        Select Case CInt(e.Result)
            Case 0
                Barcode_ButtonEdit.Properties.ReadOnly = True
                Barcode_ButtonEdit.Properties.AllowFocused = False
                Barcode_ButtonEdit.Properties.Buttons(0).Visible = False
                Barcode_ButtonEdit.Properties.Buttons(1).Visible = False

                Barcode_Main_Display_MemoEdit.Properties.ReadOnly = True
                Barcode_Main_Display_MemoEdit.Properties.AllowFocused = False

                Barcode_Main_Display_GroupControl.CustomHeaderButtons(0).Properties.Visible = True
                Barcode_Main_Display_GroupControl.CustomHeaderButtons(1).Properties.Visible = False
                Barcode_Main_Display_GroupControl.CustomHeaderButtons(2).Properties.Visible = False

            Case 1
                Barcode_ButtonEdit.Properties.ReadOnly = True
                Barcode_ButtonEdit.Properties.AllowFocused = False
                Barcode_ButtonEdit.Properties.Buttons(0).Visible = False
                Barcode_ButtonEdit.Properties.Buttons(1).Visible = False

                Barcode_Main_Display_MemoEdit.Properties.ReadOnly = True
                Barcode_Main_Display_MemoEdit.Properties.AllowFocused = False

                Barcode_Main_Display_GroupControl.CustomHeaderButtons(0).Properties.Visible = True
                Barcode_Main_Display_GroupControl.CustomHeaderButtons(1).Properties.Visible = False
                Barcode_Main_Display_GroupControl.CustomHeaderButtons(2).Properties.Visible = False

            Case 2
                Barcode_ButtonEdit.Properties.ReadOnly = False
                Barcode_ButtonEdit.Properties.AllowFocused = True
                Barcode_ButtonEdit.Properties.Buttons(0).Visible = True
                Barcode_ButtonEdit.Properties.Buttons(1).Visible = True

                Barcode_Main_Display_MemoEdit.Properties.ReadOnly = False
                Barcode_Main_Display_MemoEdit.Properties.AllowFocused = True

                Barcode_Main_Display_GroupControl.CustomHeaderButtons(0).Properties.Visible = True
                Barcode_Main_Display_GroupControl.CustomHeaderButtons(1).Properties.Visible = True
                Barcode_Main_Display_GroupControl.CustomHeaderButtons(2).Properties.Visible = True

                ' Only result 2 marks the scanner as connected here; results 0 and 1 leave the
                ' status untouched.
                Barcode_Scanner_Connect_Status = 1
        End Select
    End Sub

    ''' <summary>
    ''' Code 1 sets the connect status to 1, code 2 sets it to 0, and code 10 carries barcode bytes.
    ''' Any other code, including 999, is ignored. BeginInvoke queues the processing onto the form's
    ''' thread, so it still reaches the UI safely if the callback arrives from elsewhere.
    ''' </summary>
    Private Sub ReceiveBarcode_CodeChangeCatched(c As Integer, Device_Name As String, OutputBytes() As Byte)
        Select Case c
            Case 1
                Barcode_Scanner_Connect_Status = 1
            Case 2
                Barcode_Scanner_Connect_Status = 0
            Case 10
                Select Case Remote_DatabaseType
                    Case 0
                        ' The bytes are decoded with Encoding.Default, so the text depends on the
                        ' platform's default encoding and is not trimmed. For any
                        ' Remote_DatabaseType other than 0, the scanned data is dropped.
                        Current_Receive_Barcode = New String(System.Text.Encoding.Default.GetChars(OutputBytes))
                        BeginInvoke(New System.EventHandler(AddressOf Receive_Barcode_Done))
                End Select
            Case 999
        End Select
    End Sub

    ''' <summary>
    ''' The sender argument carries a numeric status code rather than a control, so CInt fails if a
    ''' non-numeric object is passed. Code 1 shows a yellow notice and opens the flyout panel.
    ''' </summary>
    Private Sub Barcode_Status_Done(sender As Object, e As System.EventArgs)
        Select Case CInt(sender)
            Case 1
                Bottom_Message_LabelControl.Text = rm.GetString("AJT00338")
                Bottom_Message_LabelControl.Appearance.BackColor = Color.Yellow
                Bottom_Message_LabelControl.Appearance.ForeColor = Color.Black

                Me.FlyoutPanel_About.ShowPopup()

            Case 2
        End Select
    End Sub

    Private Sub Barcode_ButtonEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Barcode_ButtonEdit.KeyPress
        ' Chr(13) is the Enter key. The editor text is used untrimmed, unlike the memo path.
        Dim Current_Result As Boolean = e.KeyChar = Chr(13)

        If Current_Result = True Then
            Current_Receive_Barcode = Barcode_ButtonEdit.Text
            BeginInvoke(New System.EventHandler(AddressOf Receive_Barcode_Done))
        End If
    End Sub

    Private Sub Barcode_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Barcode_ButtonEdit.ButtonClick

        ' Tag is an Object compared late-bound against 0 and 1, so the button tags must hold
        ' numeric values. Tag 0 clears all three barcode holders and tag 1 submits the editor
        ' text.
        Dim Current_Result = e.Button.Tag
        Select Case Current_Result
            Case 0
                Barcode_ButtonEdit.Text = ""
                Barcode_Main_Display_MemoEdit.Text = ""
                Current_Receive_Barcode = ""
            Case 1
                Current_Receive_Barcode = Barcode_ButtonEdit.Text
                BeginInvoke(New System.EventHandler(AddressOf Receive_Barcode_Done))
        End Select


    End Sub


    Private Sub Barcode_ButtonEdit_DoubleClick(sender As Object, e As System.EventArgs) Handles Barcode_ButtonEdit.DoubleClick

        ' The previous status is saved so that both the accept and cancel branches can restore it
        ' after the modal dialog closes.
        Dim Temp_Barcode_Receive_Status As Integer = Barcode_Receive_Status
        Barcode_Receive_Status = 101
        Me.Manual_Barcode = New Manual_Barcode("", 0)
        Me.Manual_Barcode.ShowDialog()
        Dim Current_Result As Boolean = Me.Manual_Barcode.Finish_Signal
        If Current_Result Then
            ' This path fills Current_Barcode and both text boxes but does not call
            ' Receive_Barcode_Done. Modes 0 and 2 only display the code.
            Current_Barcode = Me.Manual_Barcode.New_Barcode
            Barcode_ButtonEdit.Text = Current_Barcode
            Barcode_Main_Display_MemoEdit.Text = Current_Barcode
            Select Case Remote_DatabaseType
                Case 0
                    Select Case Station_Start_Select_Mode
                        Case 0
                        Case 1
                            ' RunWorkerAsync throws if the worker is still busy. The exception is
                            ' swallowed, so a second request during a run does nothing. Only modes
                            ' 1 and 3 search the entered code.
                            Try
                                Search_Barcode_BackgroundWorker.RunWorkerAsync()
                            Catch ex As Exception
                            End Try
                        Case 2
                        Case 3
                            Try
                                Search_Barcode_BackgroundWorker.RunWorkerAsync()
                            Catch ex As Exception
                            End Try
                    End Select
            End Select
            Barcode_Receive_Status = Temp_Barcode_Receive_Status
        Else
            Barcode_Receive_Status = Temp_Barcode_Receive_Status
        End If
        ' Finish_Signal and New_Barcode are read before this point, because the dialog cannot be
        ' relied on once it is disposed.
        Me.Manual_Barcode.Dispose()


    End Sub

    Private Sub Barcode_Main_Display_MemoEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Barcode_Main_Display_MemoEdit.KeyPress
        Dim Current_Result As Boolean = e.KeyChar = Chr(13)
        If Current_Result = True Then
            ' Unlike the editor path, the memo text is trimmed, so surrounding whitespace or line
            ' breaks never reach Receive_Barcode_Done.
            Current_Receive_Barcode = Barcode_Main_Display_MemoEdit.Text.Trim()

            BeginInvoke(New System.EventHandler(AddressOf Receive_Barcode_Done))

        End If
    End Sub

    Private Sub Barcode_Main_Display_GroupControl_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles Barcode_Main_Display_GroupControl.CustomButtonClick
        Dim button As DevExpress.XtraEditors.ButtonPanel.IButtonProperties = e.Button.Properties

        ' Tag 0 toggles the memo display, tag 1 clears the barcode fields and tag 2 submits the
        ' memo text untrimmed.
        Select Case CInt(button.Tag)
            Case 0
                ' Only a Never visibility counts as hidden. For example, Always or
                ' OnlyInCustomization both switch to Never, and the checkbox image is kept in step
                ' with the new visibility.
                Dim Current_Result = Barcode_Main_Display_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                If Current_Result = True Then
                    button.ImageOptions.Image = My.Resources.Resources.checked_checkbox
                    Barcode_Main_Display_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Else
                    button.ImageOptions.Image = My.Resources.Resources.unchecked_checkbox
                    Barcode_Main_Display_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                End If

            Case 1
                Barcode_ButtonEdit.Text = ""
                Barcode_Main_Display_MemoEdit.Text = ""
                Current_Receive_Barcode = ""
            Case 2
                Current_Receive_Barcode = Barcode_Main_Display_MemoEdit.Text
                BeginInvoke(New System.EventHandler(AddressOf Receive_Barcode_Done))
        End Select
    End Sub

End Class
