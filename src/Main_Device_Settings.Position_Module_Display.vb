' Loads one device's saved position-module settings into the settings form, keeping the
' class-level Position_Module_* fields and the matching editors in step. Read_Device_Data_From_DT
' returns fields that are read by index: 1 is the module type, 2 the connection string, 3 the
' sensor count, 4 a packed two-digit display mode, 5 a comma-separated property list and 6 zero
' data. The module type decides which layout items are visible and how the connection string is
' split: type 1 uses an IP and port pair, while types 0, 2, 3 and 4 use five serial values.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only the two property items are converted inside Try blocks; a non-numeric type, sensor
    ''' count, display mode or IP port raises an exception to the caller, after any fields already
    ''' set.
    ''' </summary>
    Private Sub Display_Position_Module_Data(table As DataTable, Name As String)
        Dim commParams = Read_Device_Data_From_DT(table, Name)
        Dim BaudRateNull As Boolean
        ' Despite its name, the flag is True when field 0 has text, and only then does anything
        ' load. In Visual Basic, Nothing compares equal to "", so a missing value is also skipped
        ' and leaves the form unchanged.
        BaudRateNull = (commParams(0) <> "")

        If BaudRateNull = True Then
            Position_Module_Type = CInt(commParams(1))
            ' The type number is used directly as the combo index, so the combo's items must be in
            ' type order from 0 to 4.
            Position_Module_Type_ComboBoxEdit.SelectedIndex = Position_Module_Type
            Dim ComValue As String = commParams(2)
            Position_Module_Sensor_Count = CInt(commParams(3))
            Dim display_mode As Integer = CInt(commParams(4))
            ' The display mode holds two decimal digits: the tens digit is the error display mode
            ' and the units digit is the sensor data display mode. For example, 12 becomes "12",
            ' giving error mode 1 and sensor display 2, and 3 becomes "03", giving error mode 0
            ' and sensor display 3. A value of 100 or more yields three characters, so 105 gives
            ' error mode 1 and sensor display 0.
            Dim display_chars As Char() = display_mode.ToString("00").ToCharArray()
            Position_Module_Display_Sensor_Data = CInt(display_chars(1).ToString())
            Position_Module_Error_Display_Mode = CInt(display_chars(0).ToString())
            Position_Module_Properties = commParams(5)
            ' The property list is read as control panel mode first and work mode second; any
            ' further items are ignored.
            Dim splitparams_Properties = Position_Module_Properties.Split(",")

            ' A missing or non-numeric first item falls back to mode 0. An empty property string,
            ' for example, splits to one empty item, and CInt("") throws.
            Try
                Position_Module_ControlPanel_Mode = CInt(splitparams_Properties(0))
            Catch ex As Exception
                Position_Module_ControlPanel_Mode = 0
            End Try

            ' A list with one item, such as "2", has no index 1, so the work mode falls back to 0.
            Try
                Position_Module_Work_Mode = CInt(splitparams_Properties(1).ToString)
            Catch ex As Exception
                Position_Module_Work_Mode = 0
            End Try

            ' Zero data is kept as raw text and is not shown in any editor here.
            Position_Module_Zero_Data = commParams(6)

            ' The editors are set only after every field is parsed, so each control shows the
            ' value held in its field.
            Position_Module_Sensor_Count_SpinEdit.Value = Position_Module_Sensor_Count
            Position_Module_Display_Mode_ComboBoxEdit.SelectedIndex = Position_Module_Display_Sensor_Data
            Position_Module_Error_Display_Mode_ComboBoxEdit.SelectedIndex = Position_Module_Error_Display_Mode
            Position_Module_ControlPanel_ComboBoxEdit.SelectedIndex = Position_Module_ControlPanel_Mode
            Position_Module_Work_ComboBoxEdit.SelectedIndex = Position_Module_Work_Mode

            ' A type outside 0 to 4 changes neither the layout nor
            ' Position_Module_Communication_Parameter, which keep what an earlier call left.
            Select Case Position_Module_Type
                Case 0
                    Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Position_Module_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                    ' A serial connection string must split into exactly five items, taken in the
                    ' order of the port name, baud rate, com type, data bits and stop bits
                    ' editors. These are also copied into
                    ' Position_Module_Communication_Parameter(0 to 4).
                    Dim splitparams = ComValue.Split(",")
                    Dim Com_Mode_Boolean As Boolean = (splitparams.Length = 5) '串口模式标识
                    If Com_Mode_Boolean = True Then
                        Position_Module_PortName_ComboBoxEdit.Text = splitparams(0)
                        Position_Module_BaudRate_ComboBoxEdit.Text = splitparams(1)
                        Position_Module_Com_Type_ComboBoxEdit.Text = splitparams(2)
                        Position_Module_DataBits_ComboBoxEdit.Text = splitparams(3)
                        Position_Module_StopBits_ComboBoxEdit.Text = splitparams(4)
                        Position_Module_Communication_Parameter(0) = splitparams(0)
                        Position_Module_Communication_Parameter(1) = splitparams(1)
                        Position_Module_Communication_Parameter(2) = splitparams(2)
                        Position_Module_Communication_Parameter(3) = splitparams(3)
                        Position_Module_Communication_Parameter(4) = splitparams(4)
                    Else
                        ' Any other item count clears the serial editors and parameters. Data bits
                        ' is the one exception and gets the text "NULL" instead of an empty
                        ' string, both in its editor and at parameter index 3.
                        Position_Module_PortName_ComboBoxEdit.Text = ""
                        Position_Module_BaudRate_ComboBoxEdit.Text = ""
                        Position_Module_Com_Type_ComboBoxEdit.Text = ""
                        Position_Module_DataBits_ComboBoxEdit.Text = "NULL"
                        Position_Module_StopBits_ComboBoxEdit.Text = ""
                        Position_Module_Communication_Parameter(0) = ""
                        Position_Module_Communication_Parameter(1) = ""
                        Position_Module_Communication_Parameter(2) = ""
                        Position_Module_Communication_Parameter(3) = "NULL"
                        Position_Module_Communication_Parameter(4) = ""
                    End If

                Case 1
                    Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Position_Module_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Position_Module_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Position_Module_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                    ' An IP connection string must split into exactly two items, address and port;
                    ' the port item goes through CInt for the spin edit but is stored as text in
                    ' the parameter array.
                    Dim splitparams = ComValue.Split(",")
                    Dim IP_Mode_Boolean As Boolean = (splitparams.Length = 2) 'IP模式标识
                    If IP_Mode_Boolean = True Then
                        Position_Module_IP_TextEdit.Text = splitparams(0)
                        Position_Module_Port_SpinEdit.Value = CInt(splitparams(1))
                        Position_Module_Communication_Parameter(0) = splitparams(0)
                        Position_Module_Communication_Parameter(1) = splitparams(1)
                    Else
                        Position_Module_IP_TextEdit.Text = ""
                        ' The fallback port 1030 is written to the spin edit as a number and to
                        ' parameter index 1 as text. Only indexes 0 and 1 are written for this
                        ' type, so indexes 2 to 4 keep any earlier serial values.
                        Position_Module_Port_SpinEdit.Value = 1030
                        Position_Module_Communication_Parameter(0) = ""
                        Position_Module_Communication_Parameter(1) = "1030"
                    End If

                ' Types 2, 3 and 4 share the serial layout and the same five-item rule as type 0.
                Case 2, 3, 4
                    Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Position_Module_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Position_Module_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                    Dim splitparams = ComValue.Split(",")
                    ' As with type 0, any count other than five clears the serial values and sets
                    ' data bits to "NULL".
                    Dim Pro_Mode_Boolean As Boolean = (splitparams.Length = 5)
                    If Pro_Mode_Boolean = True Then
                        Position_Module_PortName_ComboBoxEdit.Text = splitparams(0)
                        Position_Module_BaudRate_ComboBoxEdit.Text = splitparams(1)
                        Position_Module_Com_Type_ComboBoxEdit.Text = splitparams(2)
                        Position_Module_DataBits_ComboBoxEdit.Text = splitparams(3)
                        Position_Module_StopBits_ComboBoxEdit.Text = splitparams(4)
                        Position_Module_Communication_Parameter(0) = splitparams(0)
                        Position_Module_Communication_Parameter(1) = splitparams(1)
                        Position_Module_Communication_Parameter(2) = splitparams(2)
                        Position_Module_Communication_Parameter(3) = splitparams(3)
                        Position_Module_Communication_Parameter(4) = splitparams(4)
                    Else
                        Position_Module_PortName_ComboBoxEdit.Text = ""
                        Position_Module_BaudRate_ComboBoxEdit.Text = ""
                        Position_Module_Com_Type_ComboBoxEdit.Text = ""
                        Position_Module_DataBits_ComboBoxEdit.Text = "NULL"
                        Position_Module_StopBits_ComboBoxEdit.Text = ""
                        Position_Module_Communication_Parameter(0) = ""
                        Position_Module_Communication_Parameter(1) = ""
                        Position_Module_Communication_Parameter(2) = ""
                        Position_Module_Communication_Parameter(3) = "NULL"
                        Position_Module_Communication_Parameter(4) = ""
                    End If
            End Select
        End If
    End Sub
End Class
