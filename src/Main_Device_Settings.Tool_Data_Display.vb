' Loads one stored tool record from a DataTable into the tool section of the device settings form.
' Display_Tool_Data gets a positional string array from Read_Device_Data_From_DT and copies its
' fields into the form's Tool_ fields. It then fills the editors, rebuilds the start-conditions
' table and refreshes the in-position IO box list from IO_Box_DataTable. Finally it branches on
' the first character of the tool type text to choose which layout items are visible and to parse
' the comma-separated communication field into Tool_Communication_Parameter.
' Tool_Communication_Parameter and the Tool_ fields stay set on the form after the call returns.
Imports DevExpress.XtraBars.ToolbarForm
Imports DevExpress.XtraEditors.Controls
Imports HslCommunication
Imports System.Math
Imports OfficeOpenXml
Imports TELVIRIX_Logger
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports MyHotspot
Imports Vision_Inspection.modProtocol
Imports DevExpress.XtraReports.Parameters
Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports InTheHand.Net.Bluetooth
Imports System.Data.SQLite
Imports DevExpress.XtraBars
Imports System.Management
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports DevExpress.LookAndFeel
Imports Vision_Inspection.ModMain
Imports Vision_Inspection.ModUtility

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Name is passed straight to Read_Device_Data_From_DT, so the match rule lives there. Unless
    ''' the first element is "STR_18974", the returned array must have at least 11 elements.
    ''' Elements 1, 5, 6 and 7 go through CInt, so a non-numeric value there raises
    ''' InvalidCastException, and any values already assigned stay assigned.
    ''' </summary>
    Private Sub Display_Tool_Data(table As DataTable, Name As String)
        Dim Device_Data As String() = Read_Device_Data_From_DT(table, Name)

        ' When element 0 equals "STR_18974", nothing below runs. Every Tool_ field, editor value
        ' and layout visibility keeps whatever the previous call or the user left in it.
        If Device_Data(0) <> "STR_18974" Then
            ' The array layout is fixed by position: 0 is the marker tested above, 1 the ID, 2 the
            ' type, 3 the serial, 4 the communication string, 5 the tightening mode, 6 the torque
            ' curve mode, 7 the enable mode, 8 the starting conditions, 9 the last tightening ID
            ' and 10 the in-position properties.
            Tool_ID = CInt(Device_Data(1))
            Tool_Type = Device_Data(2)
            Tool_Serial = Device_Data(3)
            ' The tightening and torque curve modes are stored now but pushed to their editors
            ' only at the end of the method, after the type branch.
            Tool_Tightening_Mode = CInt(Device_Data(5))
            Tool_Torque_Curve_Mode = CInt(Device_Data(6))
            Tool_Enable_Mode = CInt(Device_Data(7))

            ' Trim makes a value of only spaces count as empty. Create_Start_Conditions_Datatable
            ' therefore receives "STR_660542" instead of blanks.
            If Trim(Device_Data(8)) = "" Then
                Tool_Starting_Conditions = "STR_660542"
            Else
                Tool_Starting_Conditions = Device_Data(8)
            End If

            ' The last tightening ID is kept only in the field; no editor on this path is filled
            ' from it.
            Tool_Last_Tightening_ID = Device_Data(9)
            Tool_Inpos_Properties = Device_Data(10)

            ' This check has no Trim, unlike the starting conditions check. Only an exact empty
            ' string is replaced, and a value of spaces is kept as is.
            If Tool_Last_Tightening_ID = "" Then
                Tool_Last_Tightening_ID = "STR_345232"
            End If

            ' Tool_Type_ComboBoxEdit.Text is what the Select Case further down inspects, so this
            ' assignment must stay ahead of that switch.
            Tool_ID_SpinEdit.Value = Tool_ID
            Tool_Type_ComboBoxEdit.Text = Tool_Type
            Tool_Serial_No_TextEdit.Text = Tool_Serial
            ' The stored enable mode is used directly as a list position. A stored 2 selects the
            ' third item of the editor's list.
            Tool_Enable_Mode_ComboBoxEdit.SelectedIndex = Tool_Enable_Mode
            ' This receives the starting conditions after the blank check has been applied, never
            ' a whitespace-only string.
            Create_Start_Conditions_Datatable(Tool_Starting_Conditions)

            ' The communication string is kept unparsed here because its format depends on the
            ' tool type. Each type branch below splits it its own way.
            Dim Communication_Data As String = Device_Data(4)

            ' The IO box choices are rebuilt from IO_Box_DataTable on every call. Clearing first
            ' means repeated displays do not pile up duplicate entries. The list is filled before
            ' the in-position text is set below.
            Dim IO_Box_List As String() = Read_IO_Box_Data_From_DT(IO_Box_DataTable)
            Tool_Inpos_IO_Box_ComboBoxEdit.Properties.Items.Clear()
            For i As Integer = 0 To IO_Box_List.Length - 1
                Tool_Inpos_IO_Box_ComboBoxEdit.Properties.Items.Add(IO_Box_List(i))
            Next

            ' Blank in-position settings reset all seven in-position editors to the same defaults
            ' the Case Else branch uses.
            If Trim(Tool_Inpos_Properties) = "" Then
                Tool_Inpos_IO_Box_ComboBoxEdit.Text = "STR_18974"
                Tool_Inpos_Input_ComboBoxEdit.SelectedIndex = 0
                Tool_Inpos_Output_ComboBoxEdit.SelectedIndex = 0
                Tool_Inpos_Error_Output_ComboBoxEdit.SelectedIndex = 0
                Tool_Inpos_Message_MemoEdit.Text = ""
                Tool_Inpos_Option_1_ComboBoxEdit.SelectedIndex = 0
                Tool_Inpos_Option_2_ComboBoxEdit.SelectedIndex = 0
            Else
                ' The split has no trimming or quoting, so the field count alone picks the format.
                ' "BoxA,1,2,0,Done" gives 5 parts. A message that itself contains a comma, such as
                ' "BoxA,1,2,0,Part, ok", gives 6 parts and ends in Case Else, so every in-position
                ' value is reset.
                Dim Inpos_Data As String() = Tool_Inpos_Properties.Split(","c)

                Select Case Inpos_Data.Length
                    ' In the five-field form, fields 1 to 3 are list indexes for input, output and
                    ' error output, and field 4 is the message text. No option values are present,
                    ' so both option editors fall back to index 0.
                    Case 5
                        Tool_Inpos_IO_Box_ComboBoxEdit.Text = Inpos_Data(0)
                        Tool_Inpos_Input_ComboBoxEdit.SelectedIndex = CInt(Inpos_Data(1))
                        Tool_Inpos_Output_ComboBoxEdit.SelectedIndex = CInt(Inpos_Data(2))
                        Tool_Inpos_Error_Output_ComboBoxEdit.SelectedIndex = CInt(Inpos_Data(3))
                        Tool_Inpos_Message_MemoEdit.Text = Inpos_Data(4)
                        Tool_Inpos_Option_1_ComboBoxEdit.SelectedIndex = 0
                        Tool_Inpos_Option_2_ComboBoxEdit.SelectedIndex = 0

                    ' The seven-field form is the five-field form plus the two option indexes in
                    ' positions 5 and 6.
                    Case 7
                        Tool_Inpos_IO_Box_ComboBoxEdit.Text = Inpos_Data(0)
                        Tool_Inpos_Input_ComboBoxEdit.SelectedIndex = CInt(Inpos_Data(1))
                        Tool_Inpos_Output_ComboBoxEdit.SelectedIndex = CInt(Inpos_Data(2))
                        Tool_Inpos_Error_Output_ComboBoxEdit.SelectedIndex = CInt(Inpos_Data(3))
                        Tool_Inpos_Message_MemoEdit.Text = Inpos_Data(4)
                        Tool_Inpos_Option_1_ComboBoxEdit.SelectedIndex = CInt(Inpos_Data(5))
                        Tool_Inpos_Option_2_ComboBoxEdit.SelectedIndex = CInt(Inpos_Data(6))

                    ' Any other count, including 1 for text with no comma, gives the same defaults
                    ' as a blank setting.
                    Case Else
                        Tool_Inpos_IO_Box_ComboBoxEdit.Text = "STR_18974"
                        Tool_Inpos_Input_ComboBoxEdit.SelectedIndex = 0
                        Tool_Inpos_Output_ComboBoxEdit.SelectedIndex = 0
                        Tool_Inpos_Error_Output_ComboBoxEdit.SelectedIndex = 0
                        Tool_Inpos_Message_MemoEdit.Text = ""
                        Tool_Inpos_Option_1_ComboBoxEdit.SelectedIndex = 0
                        Tool_Inpos_Option_2_ComboBoxEdit.SelectedIndex = 0
                End Select
            End If

            ' Strings.Left takes only the first character of the type text, and Strings.Left of an
            ' empty string returns an empty string. If no case matches, no layout visibility
            ' changes and Tool_Communication_Parameter keeps the array from an earlier call.
            Select Case Strings.Left(Tool_Type_ComboBoxEdit.Text, 1)
                ' This branch hides every tool editor, including all communication items, and
                ' hides button 1 of the type combo. It leaves Tool_Communication_Parameter
                ' untouched, so the previous tool's parameters remain in it.
                Case "STR_660552"
                    Tool_Serial_No_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_ID_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Starting_Conditions_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Inpos_Settings_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Test_Connect_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Type_ComboBoxEdit.Properties.Buttons(1).Visible = False
                    Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_DataBit_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                ' For these two types the IP and port items are shown, and the serial, Bluetooth,
                ' module-selector and last-tightening items are hidden.
                Case "STR_660558", "STR_660564"
                    Tool_Serial_No_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_ID_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Starting_Conditions_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Inpos_Settings_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Test_Connect_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Type_ComboBoxEdit.Properties.Buttons(1).Visible = True
                    Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_DataBit_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                    ' The expected format is "address,port". For example, "host,5000" splits into
                    ' 2 parts.
                    Dim Network_Data As String() = Communication_Data.Split(","c)

                    ' Exactly two parts are required. The port goes through CInt for the spin
                    ' edit, while the parameter array keeps both parts as the original strings.
                    If Network_Data.Length = 2 Then
                        Tool_IP_TextEdit.Text = Network_Data(0)
                        Tool_Port_SpinEdit.Value = CInt(Network_Data(1))
                        Tool_Communication_Parameter = New String(1) {}
                        Tool_Communication_Parameter(0) = Network_Data(0)
                        Tool_Communication_Parameter(1) = Network_Data(1)
                    Else
                        ' The fallback sets the spin edit to the number 4545 and puts a separate
                        ' string literal into parameter slot 1. The two defaults are written
                        ' independently, so changing one does not change the other.
                        Tool_IP_TextEdit.Text = "STR_660506"
                        Tool_Port_SpinEdit.Value = 4545
                        Tool_Communication_Parameter = New String(1) {}
                        Tool_Communication_Parameter(0) = "STR_660506"
                        Tool_Communication_Parameter(1) = "STR_660594"
                    End If

                ' For these two types only the Bluetooth address item is shown among the
                ' communication editors, and IP, port, serial and module items are hidden.
                Case "STR_660570", "STR_660576"
                    Tool_Serial_No_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_ID_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Starting_Conditions_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Inpos_Settings_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Test_Connect_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Type_ComboBoxEdit.Properties.Buttons(1).Visible = True
                    Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_DataBit_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                    ' String.Split always returns at least one element. An empty communication
                    ' string gives one empty element, so it passes the check below as an empty
                    ' address.
                    Dim Bluetooth_Data As String() = Communication_Data.Split(","c)

                    ' A count of one means the stored text has no comma. The whole string becomes
                    ' both the displayed address and the single parameter.
                    If Bluetooth_Data.Length = 1 Then
                        Tool_Bluetooth_Address_ButtonEdit.Text = Bluetooth_Data(0)
                        Tool_Communication_Parameter = New String(0) {}
                        Tool_Communication_Parameter(0) = Bluetooth_Data(0)
                    Else
                        ' Any comma in the stored text sends it here, and the editor and the
                        ' one-element parameter array both get "STR_18974".
                        Tool_Bluetooth_Address_ButtonEdit.Text = "STR_18974"
                        Tool_Communication_Parameter = New String(0) {}
                        Tool_Communication_Parameter(0) = "STR_18974"
                    End If

                ' This branch shows the port name, baud rate, parity, data bits and stop bits
                ' items, and hides IP, port, Bluetooth and module items.
                Case "STR_660582"
                    Tool_Serial_No_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_ID_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Starting_Conditions_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Inpos_Settings_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Test_Connect_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Type_ComboBoxEdit.Properties.Buttons(1).Visible = True
                    Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_DataBit_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    ' Tool_EmptySpaceItem is set only in this branch; none of the other branches
                    ' changes its visibility.
                    Tool_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                    ' The expected order is port name, baud rate, parity, data bits, stop bits.
                    ' For example, "COM3,9600,None,8,One" gives 5 parts.
                    Dim Serial_Data As String() = Communication_Data.Split(","c)

                    ' These values are assigned as combo text, not as list indexes, so they are
                    ' written without CInt and this branch cannot raise a conversion error.
                    If Serial_Data.Length = 5 Then
                        Tool_PortName_ComboBoxEdit.Text = Serial_Data(0)
                        Tool_BaudRate_ComboBoxEdit.Text = Serial_Data(1)
                        Tool_Parity_ComboBoxEdit.Text = Serial_Data(2)
                        Tool_DataBit_ComboBoxEdit.Text = Serial_Data(3)
                        Tool_StopBits_ComboBoxEdit.Text = Serial_Data(4)
                        Tool_Communication_Parameter = New String(4) {}
                        Tool_Communication_Parameter(0) = Serial_Data(0)
                        Tool_Communication_Parameter(1) = Serial_Data(1)
                        Tool_Communication_Parameter(2) = Serial_Data(2)
                        Tool_Communication_Parameter(3) = Serial_Data(3)
                        Tool_Communication_Parameter(4) = Serial_Data(4)
                    Else
                        ' The fallback writes the same five literals to the editors and to the
                        ' five-element parameter array, so both stay consistent.
                        Tool_PortName_ComboBoxEdit.Text = "STR_18974"
                        Tool_BaudRate_ComboBoxEdit.Text = "STR_660414"
                        Tool_Parity_ComboBoxEdit.Text = "STR_18974"
                        Tool_DataBit_ComboBoxEdit.Text = "STR_197424"
                        Tool_StopBits_ComboBoxEdit.Text = "STR_13632"
                        Tool_Communication_Parameter = New String(4) {}
                        Tool_Communication_Parameter(0) = "STR_18974"
                        Tool_Communication_Parameter(1) = "STR_660414"
                        Tool_Communication_Parameter(2) = "STR_18974"
                        Tool_Communication_Parameter(3) = "STR_197424"
                        Tool_Communication_Parameter(4) = "STR_13632"
                    End If

                ' This type reuses the IP and port editors and also shows the module input and
                ' output selectors.
                Case "STR_660588"
                    Tool_Serial_No_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_ID_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Starting_Conditions_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Inpos_Settings_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Test_Connect_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Type_ComboBoxEdit.Properties.Buttons(1).Visible = True
                    Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Socket_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_DataBit_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                    ' The expected format is "address,port,inputIndex,outputIndex". For example,
                    ' "host,5000,2,1" selects the third input item and the second output item.
                    Dim Module_Data As String() = Communication_Data.Split(","c)

                    ' Fields 1 to 3 go through CInt, so each must be numeric. The parameter array
                    ' keeps all four fields as the original strings.
                    If Module_Data.Length = 4 Then
                        Tool_IP_TextEdit.Text = Module_Data(0)
                        Tool_Port_SpinEdit.Value = CInt(Module_Data(1))
                        Tool_Module_Input_Select_ComboBoxEdit.SelectedIndex = CInt(Module_Data(2))
                        Tool_Module_Output_Select_ComboBoxEdit.SelectedIndex = CInt(Module_Data(3))
                        Tool_Communication_Parameter = New String(3) {}
                        Tool_Communication_Parameter(0) = Module_Data(0)
                        Tool_Communication_Parameter(1) = Module_Data(1)
                        Tool_Communication_Parameter(2) = Module_Data(2)
                        Tool_Communication_Parameter(3) = Module_Data(3)
                    Else
                        Tool_IP_TextEdit.Text = "STR_660506"
                        Tool_Port_SpinEdit.Value = 4545
                        Tool_Module_Input_Select_ComboBoxEdit.SelectedIndex = 0
                        Tool_Module_Output_Select_ComboBoxEdit.SelectedIndex = 0
                        ' Tool_Communication_Parameter has 2, 1, 5, 4 or 3 elements depending on
                        ' the branch taken. Code that reads it must check Length rather than
                        ' assume a size.
                        Tool_Communication_Parameter = New String(2) {}
                        Tool_Communication_Parameter(0) = "STR_18974"
                        Tool_Communication_Parameter(1) = "STR_11146"
                        Tool_Communication_Parameter(2) = "STR_11146"
                    End If
            End Select

            ' These indexes are applied for every type, after the branch has run. This includes
            ' the type whose branch hid both editors.
            Tool_Tightening_Mode_ComboBoxEdit.SelectedIndex = Tool_Tightening_Mode
            Tool_Torque_Curve_ComboBoxEdit.SelectedIndex = Tool_Torque_Curve_Mode
        End If
    End Sub

End Class
