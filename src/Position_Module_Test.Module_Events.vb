' Reacts to status codes from the position module and to the user's buttons on this form. Each
' module callback enters Position_Module_CodeChangeCatched, which sets Connect_Signal and hands
' the work to the UI thread with BeginInvoke, where handlers update the status box, show four
' received values or dispose the form. Closing takes two steps: FormClosing cancels the first
' close, asks the module to close and starts Exit_Timer, and the form is then disposed when the
' module reports code 10 or when the timer fires. Both of those paths set Dispose_Signal so
' FormClosing no longer prompts. The zero buttons send the module either the four displayed values
' or ZeroString, and only while Connect_Signal is True.
Imports DevExpress.XtraEditors

Partial Public Class Position_Module_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Connect_Signal is set on the calling thread before the UI update is queued, so the zero
    ''' buttons see the new state at once. Code 3 and any unlisted code do nothing, and exceptions
    ''' from BeginInvoke (for example when the form has no handle yet) are swallowed so the caller
    ''' is not interrupted.
    ''' </summary>
    Private Sub Position_Module_CodeChangeCatched(ByVal c As Integer, ByVal output_data() As Integer, ByVal Device_Index As Integer)
        Select Case c
            Case 1
                Connect_Signal = False

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Disconnected))
                Catch ex As Exception
                End Try

            Case 2
                Connect_Signal = True

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Connected))
                Catch ex As Exception
                End Try

            Case 3

            Case 10
                Connect_Signal = False

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Closed))
                Catch ex As Exception
                End Try

            Case 61
                Try
                    ' For an EventHandler with a one-element argument array, BeginInvoke passes
                    ' that element as sender and EventArgs.Empty as e, so the array arrives as
                    ' sender in Position_Module_Receive_Done; the other cases pass no arguments,
                    ' so their sender is the form itself.
                    Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Receive_Done), New Object() {output_data})
                Catch ex As Exception
                End Try
        End Select
    End Sub

    Private Sub Position_Module_Receive_Done(sender As Object, e As EventArgs)
        Dim Temp_Out_Data() As Integer
        Dim Temp_Out_Data_String As String

        Try
            ' A queued call can still run while the form is being torn down; this check skips
            ' touching controls then.
            If Me.Disposing = False Then
                ' At least four elements are needed; a shorter array throws, and the catch below
                ' logs it instead of crashing the UI thread. Example: {120, -5, 0, 33} shows
                ' "120", "-5", "0" and "33" in E1 to E4.
                Temp_Out_Data = CType(sender, Integer())

                Temp_Out_Data_String = Temp_Out_Data(0).ToString
                Position_Module_Test_E1_Value_TextEdit.Text = Temp_Out_Data_String

                Temp_Out_Data_String = Temp_Out_Data(1).ToString
                Position_Module_Test_E2_Value_TextEdit.Text = Temp_Out_Data_String

                Temp_Out_Data_String = Temp_Out_Data(2).ToString
                Position_Module_Test_E3_Value_TextEdit.Text = Temp_Out_Data_String

                Temp_Out_Data_String = Temp_Out_Data(3).ToString
                Position_Module_Test_E4_Value_TextEdit.Text = Temp_Out_Data_String
            End If

        Catch ex As Exception
            EventLoger.OnErrorLogOccur(ex, ErrorAlertCode.Device_Control_Error_Log)
        End Try
    End Sub


    Private Sub Position_Module_Disconnected(sender As Object, e As EventArgs)
        If Me.Disposing = False Then
            ' The stored connection flag is cleared here, in the saved user settings, as well as
            ' on screen.
            My.Settings.Position_Module_Connected = False

            Position_Module_Test_Connect_Status_TextEdit.Text = rm.GetString(DisconnectedString)
            Position_Module_Test_Connect_Status_TextEdit.Properties.Appearance.BackColor = System.Drawing.Color.Red
        End If
    End Sub


    Private Sub Position_Module_Connected(sender As Object, e As EventArgs)
        Position_Module_Test_Connect_Status_TextEdit.Text = rm.GetString(ReadyString)

        Position_Module_Test_Connect_Status_TextEdit.Properties.Appearance.BackColor = System.Drawing.Color.LightGreen
    End Sub

    Private Sub Position_Module_Closed(sender As Object, e As EventArgs)
        If Me.Disposing = False Then
            ' Stopping the timer first keeps Exit_Timer_Elapsed from disposing the form a second
            ' time.
            Exit_Timer.Enabled = False
            Dispose_Signal = True
            Me.Dispose()
        End If
    End Sub


    Private Sub Position_Module_Test_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim YesNoResult As Boolean

        ' Once Dispose_Signal is set the close goes ahead with no prompt.
        If Dispose_Signal = True Then

        Else
            YesNoResult = MessageBox.Show(rm.GetString(AskCloseString) _
                                          & Me.Text _
                                          & rm.GetString(FormString), rm.GetString(WarnString),
                                          MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK
            If YesNoResult = True Then
                ' The close is cancelled even after OK, because the form waits for the module to
                ' report code 10 or for Exit_Timer before disposing itself.
                e.Cancel = True

                Try
                    Me.Position_Module.Close()

                    Exit_Timer.Enabled = True
                Catch ex As Exception
                    ' If the module cannot be asked to close, the form is disposed at once rather
                    ' than waiting.
                    Me.Dispose()
                End Try
            Else
                e.Cancel = True
            End If
        End If

    End Sub
    Private Sub Exit_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Exit_Timer.Elapsed
        ' Disabling first makes this a one-shot fallback for a module that never reports closing.
        Exit_Timer.Enabled = False
        Dispose_Signal = True
        Me.Dispose()
    End Sub

    Private Sub Position_Module_Test_Zero_Mode_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Position_Module_Test_Zero_Mode_ComboBoxEdit.SelectedIndexChanged
        Dim Temp_ComboBox As ComboBoxEdit

        ' Load_Signal keeps index changes made while the form loads from being pushed to the
        ' module.
        If Load_Signal = True Then
            Temp_ComboBox = CType(sender, ComboBoxEdit)

            Try
                Position_Module.Zero_Mode = Temp_ComboBox.SelectedIndex
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub Confirm_Zero_Data_SimpleButton_Click(sender As Object, e As EventArgs) Handles Confirm_Zero_Data_SimpleButton.Click
        Dim XtraMessageBox_Test As XtraMessageBoxArgs
        Dim Dialog_Result As Boolean

        If Connect_Signal = True Then
            XtraMessageBox_Test = New XtraMessageBoxArgs

            XtraMessageBox_Test.Caption = rm.GetString(WarnString)
            XtraMessageBox_Test.Text = rm.GetString(ConfirmString)
            XtraMessageBox_Test.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
            XtraMessageBox_Test.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

            Dialog_Result = (XtraMessageBox.Show(XtraMessageBox_Test) = DialogResult.Yes)

            If Dialog_Result = True Then
                ' The four displayed values are joined with SpaceString between each, so 120, -5,
                ' 0 and 33 become 120, SpaceString, -5, SpaceString, 0, SpaceString, 33 in that
                ' order.
                Zero_Data = Position_Module_Test_E1_Value_TextEdit.Text _
                    & SpaceString _
                    & Position_Module_Test_E2_Value_TextEdit.Text _
                    & SpaceString _
                    & Position_Module_Test_E3_Value_TextEdit.Text _
                    & SpaceString _
                    & Position_Module_Test_E4_Value_TextEdit.Text

                Position_Module.Transfer_Zero_Data(Zero_Data)
            End If
        End If
    End Sub

    Private Sub Clear_Zero_Data_SimpleButton_Click(sender As Object, e As EventArgs) Handles Clear_Zero_Data_SimpleButton.Click
        Dim XtraMessageBox_Test As XtraMessageBoxArgs
        Dim Dialog_Result As Boolean

        If Connect_Signal = True Then
            XtraMessageBox_Test = New XtraMessageBoxArgs

            XtraMessageBox_Test.Caption = rm.GetString(WarnString)
            XtraMessageBox_Test.Text = rm.GetString(ConfirmString)
            XtraMessageBox_Test.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
            XtraMessageBox_Test.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

            Dialog_Result = (XtraMessageBox.Show(XtraMessageBox_Test) = DialogResult.Yes)

            If Dialog_Result = True Then
                ' The same confirmation path as the confirm button, but the fixed ZeroString is
                ' sent instead of the displayed values.
                Zero_Data = ZeroString

                Position_Module.Transfer_Zero_Data(Zero_Data)
            End If
        End If
    End Sub

End Class
