' Reconfigures the tool settings layout whenever the tool type text changes, keyed on the last
' character of that text. The single handler runs a chain of four switches on that character. The
' first sets which connection fields are visible, fills the data-bits list and resizes the shared
' Tool_Communication_Parameter array. The later switches reset several items and then pick the
' enable-mode, torque-curve or tightening-mode controls and the NB fields. Later switches
' overwrite visibility set by earlier ones, so the order of the blocks decides what the user
' finally sees, and nothing happens unless Initial_Signal is True and the last character equals
' the Test_Connect_Char value from the INI file.
Imports DevExpress.XtraLayout

Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reruns the whole set of switches on each text change. Items that the branch for the new type
    ''' does not touch keep the visibility left by the previous run; for example, parity shown for
    ''' "U" stays shown after a change to "D".
    ''' </summary>
    Private Sub Tool_Type_ComboBoxEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool_Type_ComboBoxEdit.TextChanged

        ' While Initial_Signal is False the handler returns without touching the layout, so text
        ' changes made then leave the form as it was.
        If Initial_Signal Then

            ' The sender is the tool type combo box itself. The later switches read
            ' Tool_Type_ComboBoxEdit.Text directly, which is the same text because this handler is
            ' wired only to that control.
            Dim TestConnectButton As DevExpress.XtraEditors.ComboBoxEdit = sender
            ' Right takes one character from the end, so a tool type text ending in "U" yields
            ' "U"; every switch below keys on this same character.
            Dim TestButtonText As String = Microsoft.VisualBasic.Right(TestConnectButton.Text, 1)

            ' The configured character is read from the INI file on every change, from the path
            ' formed by appending INI.IniPath directly to the startup folder. The switch that
            ' follows tests the very character that passed this comparison, so the branch that
            ' runs is the one whose label equals the configured character.
            If TestButtonText = INI.GetStrFromINI("Content", "Test_Connect_Char", "", Application.StartupPath & INI.IniPath) Then

                ' Hidden up front for every type that passes the check; no branch below shows it
                ' again.
                Tool_Serial_No_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never

                ' The visibility that a branch gives the calibration and socket buttons is
                ' overwritten to Never right after this switch, so only the other items keep what
                ' a branch sets here.
                Select Case Microsoft.VisualBasic.Right(TestConnectButton.Text, 1)
                    Case "T"
                        'Thread
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Send_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Receive_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Port_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        ' Add appends to the existing items, so 6 is added only when it is missing.
                        If Not Tool_DataBits_ComboBoxEdit.Properties.Items.Contains(6) Then Tool_DataBits_ComboBoxEdit.Properties.Items.Add(6) '添加自定义项
                        ' ReDim without Preserve discards the old contents. The bound 7 gives
                        ' indices 0 to 7, eight slots at their default value, and unlike the M, I,
                        ' D and B branches nothing is written into slot 0.
                        ReDim Tool_Communication_Parameter(7)

                    ' Neither this branch nor U, S or Case Else resizes
                    ' Tool_Communication_Parameter, so the array keeps the size and contents set
                    ' by the last branch that did.
                    Case "A"
                        'Adaptor
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Send_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Receive_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        If Not Tool_DataBits_ComboBoxEdit.Properties.Items.Contains(6) Then Tool_DataBits_ComboBoxEdit.Properties.Items.Add(6) '添加自定义项

                    ' The U and S branches are identical: they show the calibration button (hidden
                    ' again below) and both ND fields, hide the port and socket items, and rebuild
                    ' the data-bits list.
                    Case "U"  '串口--------------------------------

                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        ND_Send_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        ND_Receive_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        ' Clearing before adding makes the list exactly 7 and 8, which also drops
                        ' a 6 added for an earlier type; the branches that add 6 only append it to
                        ' whatever list is already present.
                        Tool_DataBits_ComboBoxEdit.Properties.Items.Clear()
                        Tool_DataBits_ComboBoxEdit.Properties.Items.Add(7) '添加自定义项
                        Tool_DataBits_ComboBoxEdit.Properties.Items.Add(8) '添加自定义项
                        Tool_Port_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_Parity_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    Case "S"  '串口--------------------------------

                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        ND_Send_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        ND_Receive_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_DataBits_ComboBoxEdit.Properties.Items.Clear()
                        Tool_DataBits_ComboBoxEdit.Properties.Items.Add(7) '添加自定义项
                        Tool_DataBits_ComboBoxEdit.Properties.Items.Add(8) '添加自定义项
                        Tool_Port_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_Parity_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                    ' Shows the socket button, which is hidden again below, and makes the array
                    ' five slots, 0 to 4, with slot 0 holding the current TCP_IP combo text.
                    Case "M"
                        'module
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Send_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Receive_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        If Not Tool_DataBits_ComboBoxEdit.Properties.Items.Contains(6) Then Tool_DataBits_ComboBoxEdit.Properties.Items.Add(6) '添加自定义项
                        ReDim Tool_Communication_Parameter(4)
                        Tool_Communication_Parameter(0) = TCP_IP_ComboBoxEdit.Text
                    ' Shows the port, data bits, parity and baud rate items. The bound 1 gives two
                    ' slots, 0 and 1, and neither is filled here.
                    Case "X"  'BR006
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Send_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Receive_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Port_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_Parity_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        If Not Tool_DataBits_ComboBoxEdit.Properties.Items.Contains(6) Then Tool_DataBits_ComboBoxEdit.Properties.Items.Add(6) '添加自定义项
                        ReDim Tool_Communication_Parameter(1)
                    ' Also hides the module input selector and the Bluetooth address item, which
                    ' no other branch changes. The array gets four slots, with slot 0 set from the
                    ' TCP_IP text.
                    Case "I"  'iWrench
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Send_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Receive_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Port_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never

                        ReDim Tool_Communication_Parameter(3)
                        Tool_Communication_Parameter(0) = TCP_IP_ComboBoxEdit.Text
                    ' Unlike the types that append 6, D rebuilds the data-bits list to just 7 and
                    ' 8. Its array has two slots with slot 0 taken from the TCP_IP text, and the
                    ' NB number and retry count fields are shown in the last switch.
                    Case "D"  'NB

                        Tool_DataBits_ComboBoxEdit.Properties.Items.Clear()
                        Tool_DataBits_ComboBoxEdit.Properties.Items.Add(7) '添加自定义项
                        Tool_DataBits_ComboBoxEdit.Properties.Items.Add(8) '添加自定义项

                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Send_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Receive_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always

                        ReDim Tool_Communication_Parameter(1)
                        Tool_Communication_Parameter(0) = TCP_IP_ComboBoxEdit.Text
                    Case "B" 'BLE
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Send_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Receive_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        'BLE
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Tool_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always


                        ReDim Tool_Communication_Parameter(3)
                        Tool_Communication_Parameter(0) = TCP_IP_ComboBoxEdit.Text
                    Case "P"
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Send_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ND_Receive_TextEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ' The value 6 is added to the data-bits list even though the data-bits
                        ' item is hidden just below.
                        If Not Tool_DataBits_ComboBoxEdit.Properties.Items.Contains(6) Then Tool_DataBits_ComboBoxEdit.Properties.Items.Add(6) '添加自定义项

                        'MQTT
                        Tool_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        ' Eleven slots, 0 to 10, all left at their default value.
                        ReDim Tool_Communication_Parameter(10)
                    Case Else
                        ' Any other character only hides the enable-mode item here; the "N" case
                        ' in the next switch shows it again.
                        Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                End Select

                Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                ' The enable-mode selection is restored from Tool_Enable_Mode whether or not its
                ' item ends up visible.
                Tool_Enable_Mode_ComboBoxEdit.SelectedIndex = Tool_Enable_Mode

                ' Only "N" makes the enable-mode item visible; for any other character the
                ' calibration button is hidden once more.
                Select Case Microsoft.VisualBasic.Right(Tool_Type_ComboBoxEdit.Text, 1) '根据工具类别显示相应的控件组合
                    Case "N"
                        Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_Enable_Mode_ComboBoxEdit.SelectedIndex = Tool_Enable_Mode
                    Case Else
                        Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                End Select

                Select Case Microsoft.VisualBasic.Right(Tool_Type_ComboBoxEdit.Text, 1)
                    Case "T", "A", "M", "I"
                        Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Tool_Torque_Curve_ComboBoxEdit.SelectedIndex = Tool_Torque_Curve_Mode

                    Case Else
                        Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Select Case Microsoft.VisualBasic.Right(Tool_Type_ComboBoxEdit.Text, 1)
                            Case "U", "S"
                                ' The list is cleared before filling so repeated text changes do
                                ' not accumulate entries. U and S get a single Torque entry, so
                                ' only index 0 exists, and Tool_Torque_Curve_Mode is used as the
                                ' selected index.
                                Tool_Tightening_Mode_ComboBoxEdit.Properties.Items.Clear()
                                Tool_Tightening_Mode_ComboBoxEdit.Properties.Items.Add(My.Resources.Main.Tool_Mode_Torque) '添加自定义项
                                Tool_Tightening_Mode_ComboBoxEdit.SelectedIndex = Tool_Torque_Curve_Mode
                            Case Else

                                ' Other types get two entries at indices 0 and 1, again selected
                                ' by Tool_Torque_Curve_Mode.
                                Tool_Tightening_Mode_ComboBoxEdit.Properties.Items.Clear()
                                Tool_Tightening_Mode_ComboBoxEdit.Properties.Items.Add(My.Resources.Main.Tool_Mode_AngleMeasurement)  '添加自定义项
                                Tool_Tightening_Mode_ComboBoxEdit.Properties.Items.Add(My.Resources.Main.Tool_Mode_AngleControl)
                                Tool_Tightening_Mode_ComboBoxEdit.SelectedIndex = Tool_Torque_Curve_Mode
                        End Select

                End Select

                ' D shows the NB number and retry count fields and loads them from the System
                ' section of the INI file; any other character hides both.
                Select Case Microsoft.VisualBasic.Right(Tool_Type_ComboBoxEdit.Text, 1)
                    Case "D"
                        Tool_NB_Number_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        Retry_Count_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Always
                        ' The INI call returns a string, with "0" passed as the default, and the
                        ' string is converted implicitly to the spin edit's numeric Value. Text
                        ' that is not a number fails that conversion.
                        Retry_Count_SpinEdit.Value = INI.GetStrFromINI("System", "NB_Retry_Count", "0", Application.StartupPath & INI.IniPath)
                        Tool_NB_Number_SpinEdit.Value = INI.GetStrFromINI("System", "NB_Number", "0", Application.StartupPath & INI.IniPath)
                    Case Else
                        Tool_NB_Number_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                        Retry_Count_SpinEdit_LayoutControlItem.Visibility = Utils.LayoutVisibility.Never
                End Select

            End If
        End If
    End Sub
End Class
