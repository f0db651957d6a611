' The layout of Main_Device_Settings: a page per device type in
' Device_Settings_NavigationFrame (0 tool ... 11 audio, in that order), the tool's starting-condition and
' in-position popups, OK and Cancel, and the two workers; just the controls that the code uses, plainly placed.
Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Windows Form 디자이너에 필요합니다.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Device_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Device_Settings_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Device_Settings_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Device_Settings_NavigationFrame_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Store_Database_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Tool_Connect_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Tool_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Tool_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Tool_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Serial_No_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Serial_No_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Tool_ID_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_ID_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Enable_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Tightening_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Torque_Curve_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_BaudRate_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_BaudRate_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Parity_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Parity_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_DataBits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_DataBits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_DataBit_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_StopBits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_StopBits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_IP_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_IP_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Tool_Port_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Port_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.TCP_IP_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TCP_IP_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Bluetooth_Address_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Module_Input_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Module_Output_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_NB_Number_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_NB_Number_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Retry_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Retry_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ND_Send_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ND_Receive_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Last_Tightening_ID_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IP_Address_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IP_Address_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Starting_Conditions_DropDownButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Starting_Conditions_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Tool_Inpos_Settings_DropDownButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Inpos_Settings_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Tool_Calibration_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Calibration_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tool_Socket_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Socket_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tool_Test_Connect_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Test_Connect_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tool_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Barcode_Scanner_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Barcode_Scanner_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Barcode_Scanner_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Serial_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_Parity_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_DataBits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_StopBits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_Read_Start_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_Read_Length_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Ethernet_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_IP_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_IP_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Barcode_Scanner_Port_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_Port_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_Custom_ReadLine_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Barcode_Scanner_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_Scanner_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Barcode_Scanner_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Card_Reader_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Card_Reader_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Card_Reader_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Card_Reader_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Card_Reader_Port_Type_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_Port_Name_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Card_Reader_BaudRate_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_BaudRate_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Card_Reader_Parity_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_Parity_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_DataBits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_StopBits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Card_Reader_IP_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_IP_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Card_Reader_Port_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_Port_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_ReadLine_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_Custom_ReadLine_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Card_Reader_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_Reader_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Card_Reader_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.DIO_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.DIO_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.DIO_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.DIO_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DIO_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DIO_IP_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DIO_IP_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DIO_Port_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DIO_Port_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.DIO_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DIO_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DIO_Input_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DIO_Input_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.DIO_Input_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DIO_Input_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DIO_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DIO_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Protocol_Module_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Protocol_Module_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Protocol_Module_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Protocol_Module_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Module_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Protocol_Module_IP_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Module_IP_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Protocol_Module_Port_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Module_Port_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Module_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Module_BaudRate_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Module_Parity_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Module_DataBits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Module_StopBits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Protocol_Module_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Module_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Protocol_Module_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Position_Module_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Position_Module_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Position_Module_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Position_Module_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_BaudRate_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Com_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_Parity_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Parity_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_DataBits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_DataBits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_StopBits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_StopBits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_IP_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_IP_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Position_Module_Port_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Port_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Position_Module_Sensor_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Sensor_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Display_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_ControlPanel_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Work_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Confirm_Zero_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Position_Module_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Tower_Light_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Tower_Light_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Tower_Light_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tower_Light_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tower_Light_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tower_Light_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Measure_Module_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Measure_Module_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Measure_Module_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Measure_Module_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Measure_Module_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Measure_Module_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Measure_Module_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Measure_Module_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Measure_Module_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Socket_Tray_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Socket_Tray_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Socket_Tray_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Socket_Tray_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Socket_Tray_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ASD_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.ASD_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.ASD_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ASD_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ASD_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ASD_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ASD_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ASD_IP_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ASD_IP_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ASD_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ASD_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Vision_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Vision_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Vision_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Vision_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Vision_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Vision_IP_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Vision_IP_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Vision_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Vision_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Audio_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Audio_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Audio_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Audio_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Audio_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Audio_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Audio_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Audio_Test_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Audio_Test_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tool_Starting_Conditions_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tool_Starting_Conditions_GridControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Starting_Conditions_Data_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Starting_Conditions_Add_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Starting_Conditions_Delete_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tool_Inpos_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Tool_Inpos_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Tool_Inpos_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Inpos_IO_Box_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Inpos_Module_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Inpos_Input_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Inpos_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Inpos_Error_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Inpos_Option_1_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Inpos_Option_2_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Length_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Length_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Tool_Width_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Width_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Tool_Inpos_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Inpos_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Tool_Starting_Conditions_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Tool_Starting_Conditions_ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Tool_Starting_Conditions_Detail_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Tool_Starting_Conditions_RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Card_Reader_DataBits_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Protocol_Module_PortName_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Position_Module_Work_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Device_Qty_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.dgv_Main_Device_Setup_Device_List = New System.Windows.Forms.DataGridView()
        Me.cbb_Main_Device_Setup_Product_Code = New DevExpress.XtraEditors.ComboBoxEdit()
        CType(Me.Device_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Device_Settings_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Device_Settings_NavigationFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Device_Settings_NavigationFrame_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Serial_No_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Serial_No_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_ID_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_ID_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Enable_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Tightening_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Torque_Curve_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_BaudRate_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_BaudRate_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Parity_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Parity_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_DataBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_DataBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_DataBit_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_StopBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_StopBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TCP_IP_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TCP_IP_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Bluetooth_Address_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Module_Input_Select_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Module_Output_Select_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_NB_Number_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_NB_Number_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Retry_Count_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Retry_Count_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ND_Send_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ND_Receive_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Last_Tightening_ID_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IP_Address_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IP_Address_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Starting_Conditions_DropDownButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Settings_DropDownButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Calibration_Settings_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Socket_Settings_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Test_Connect_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Serial_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_BaudRate_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Parity_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_DataBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_StopBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Read_Start_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Read_Length_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ethernet_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_ReadLine_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Custom_ReadLine_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Scanner_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Port_Type_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Port_Name_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_BaudRate_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_BaudRate_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Parity_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Parity_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_DataBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_StopBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_ReadLine_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Custom_ReadLine_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Reader_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_Input_Delay_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_Input_Delay_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_Input_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_Input_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIO_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_BaudRate_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_Parity_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_DataBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_StopBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_BaudRate_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Com_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Parity_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Parity_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_DataBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_DataBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_StopBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_StopBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Sensor_Count_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Sensor_Count_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Display_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Error_Display_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_ControlPanel_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Work_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Buzzer_Used_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Measure_Module_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Measure_Module_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Measure_Module_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Measure_Module_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Measure_Module_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Measure_Module_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Measure_Module_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vision_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vision_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vision_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vision_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vision_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vision_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vision_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Starting_Conditions_GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_IO_Box_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Module_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Input_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Error_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Option_1_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Option_2_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Length_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Length_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Width_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Width_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Message_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Inpos_Message_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Starting_Conditions_Data_GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Starting_Conditions_GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Starting_Conditions_RepositoryItemComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Device_Settings_LayoutControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tool_LayoutControl
        '
        Me.Tool_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tool_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Tool_LayoutControl.Name = "Tool_LayoutControl"
        Me.Tool_LayoutControl.Root = Me.Tool_Root
        '
        'Tool_Type_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Type_ComboBoxEdit)
        Me.Tool_Type_ComboBoxEdit.Name = "Tool_Type_ComboBoxEdit"
        Me.Tool_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo) With {.Tag = 1}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Tag = 2}})
        '
        'Tool_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Type_ComboBoxEdit
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.Name = "Tool_Type_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.Text = "Tool type"
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Serial_No_TextEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Serial_No_TextEdit)
        Me.Tool_Serial_No_TextEdit.Name = "Tool_Serial_No_TextEdit"
        '
        'Tool_Serial_No_TextEdit_LayoutControlItem
        '
        Me.Tool_Serial_No_TextEdit_LayoutControlItem.Control = Me.Tool_Serial_No_TextEdit
        Me.Tool_Serial_No_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.Tool_Serial_No_TextEdit_LayoutControlItem.Name = "Tool_Serial_No_TextEdit_LayoutControlItem"
        Me.Tool_Serial_No_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Serial_No_TextEdit_LayoutControlItem.Text = "Serial no."
        Me.Tool_Serial_No_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_ID_SpinEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_ID_SpinEdit)
        Me.Tool_ID_SpinEdit.Name = "Tool_ID_SpinEdit"
        Me.Tool_ID_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Tool_ID_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'Tool_ID_SpinEdit_LayoutControlItem
        '
        Me.Tool_ID_SpinEdit_LayoutControlItem.Control = Me.Tool_ID_SpinEdit
        Me.Tool_ID_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Tool_ID_SpinEdit_LayoutControlItem.Name = "Tool_ID_SpinEdit_LayoutControlItem"
        Me.Tool_ID_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_ID_SpinEdit_LayoutControlItem.Text = "Tool ID"
        Me.Tool_ID_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Enable_Mode_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Enable_Mode_ComboBoxEdit)
        Me.Tool_Enable_Mode_ComboBoxEdit.Name = "Tool_Enable_Mode_ComboBoxEdit"
        Me.Tool_Enable_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2"})
        Me.Tool_Enable_Mode_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Enable_Mode_ComboBoxEdit
        Me.Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 30)
        Me.Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Name = "Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.Text = "Enable mode"
        Me.Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Tightening_Mode_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Tightening_Mode_ComboBoxEdit)
        Me.Tool_Tightening_Mode_ComboBoxEdit.Name = "Tool_Tightening_Mode_ComboBoxEdit"
        Me.Tool_Tightening_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {My.Resources.Main.Tool_Mode_AngleMeasurement, My.Resources.Main.Tool_Mode_AngleControl})
        Me.Tool_Tightening_Mode_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Tightening_Mode_ComboBoxEdit
        Me.Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Name = "Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.Text = "Tightening mode"
        Me.Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Torque_Curve_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Torque_Curve_ComboBoxEdit)
        Me.Tool_Torque_Curve_ComboBoxEdit.Name = "Tool_Torque_Curve_ComboBoxEdit"
        Me.Tool_Torque_Curve_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Tool_Torque_Curve_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Torque_Curve_ComboBoxEdit
        Me.Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 60)
        Me.Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Name = "Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.Text = "Torque curve"
        Me.Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_PortName_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_PortName_ComboBoxEdit)
        Me.Tool_PortName_ComboBoxEdit.Name = "Tool_PortName_ComboBoxEdit"
        Me.Tool_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.Tool_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_PortName_ComboBoxEdit
        Me.Tool_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Tool_PortName_ComboBoxEdit_LayoutControlItem.Name = "Tool_PortName_ComboBoxEdit_LayoutControlItem"
        Me.Tool_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_PortName_ComboBoxEdit_LayoutControlItem.Text = "Port name"
        Me.Tool_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_BaudRate_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_BaudRate_ComboBoxEdit)
        Me.Tool_BaudRate_ComboBoxEdit.Name = "Tool_BaudRate_ComboBoxEdit"
        Me.Tool_BaudRate_ComboBoxEdit.Properties.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        Me.Tool_BaudRate_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_BaudRate_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_BaudRate_ComboBoxEdit
        Me.Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 90)
        Me.Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Name = "Tool_BaudRate_ComboBoxEdit_LayoutControlItem"
        Me.Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_BaudRate_ComboBoxEdit_LayoutControlItem.Text = "Baud rate"
        Me.Tool_BaudRate_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Parity_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Parity_ComboBoxEdit)
        Me.Tool_Parity_ComboBoxEdit.Name = "Tool_Parity_ComboBoxEdit"
        Me.Tool_Parity_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.Tool_Parity_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Parity_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Parity_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Parity_ComboBoxEdit
        Me.Tool_Parity_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Tool_Parity_ComboBoxEdit_LayoutControlItem.Name = "Tool_Parity_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Parity_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Parity_ComboBoxEdit_LayoutControlItem.Text = "Parity"
        Me.Tool_Parity_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_DataBits_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_DataBits_ComboBoxEdit)
        Me.Tool_DataBits_ComboBoxEdit.Name = "Tool_DataBits_ComboBoxEdit"
        Me.Tool_DataBits_ComboBoxEdit.Properties.Items.AddRange(New Object() {"7", "8"})
        Me.Tool_DataBits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_DataBits_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_DataBits_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_DataBits_ComboBoxEdit
        Me.Tool_DataBits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 120)
        Me.Tool_DataBits_ComboBoxEdit_LayoutControlItem.Name = "Tool_DataBits_ComboBoxEdit_LayoutControlItem"
        Me.Tool_DataBits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_DataBits_ComboBoxEdit_LayoutControlItem.Text = "Data bits"
        Me.Tool_DataBits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_DataBit_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_DataBit_ComboBoxEdit)
        Me.Tool_DataBit_ComboBoxEdit.Name = "Tool_DataBit_ComboBoxEdit"
        Me.Tool_DataBit_ComboBoxEdit.Properties.Items.AddRange(New Object() {"7", "8"})
        Me.Tool_DataBit_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_DataBit_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_DataBit_ComboBoxEdit
        Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem.Name = "Tool_DataBit_ComboBoxEdit_LayoutControlItem"
        Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem.Text = "Data bit"
        Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Tool_StopBits_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_StopBits_ComboBoxEdit)
        Me.Tool_StopBits_ComboBoxEdit.Name = "Tool_StopBits_ComboBoxEdit"
        Me.Tool_StopBits_ComboBoxEdit.Properties.Items.AddRange(New Object() {"One", "Two"})
        Me.Tool_StopBits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_StopBits_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_StopBits_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_StopBits_ComboBoxEdit
        Me.Tool_StopBits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 150)
        Me.Tool_StopBits_ComboBoxEdit_LayoutControlItem.Name = "Tool_StopBits_ComboBoxEdit_LayoutControlItem"
        Me.Tool_StopBits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_StopBits_ComboBoxEdit_LayoutControlItem.Text = "Stop bits"
        Me.Tool_StopBits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_IP_TextEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_IP_TextEdit)
        Me.Tool_IP_TextEdit.Name = "Tool_IP_TextEdit"
        '
        'Tool_IP_TextEdit_LayoutControlItem
        '
        Me.Tool_IP_TextEdit_LayoutControlItem.Control = Me.Tool_IP_TextEdit
        Me.Tool_IP_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 180)
        Me.Tool_IP_TextEdit_LayoutControlItem.Name = "Tool_IP_TextEdit_LayoutControlItem"
        Me.Tool_IP_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_IP_TextEdit_LayoutControlItem.Text = "IP address"
        Me.Tool_IP_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Port_SpinEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Port_SpinEdit)
        Me.Tool_Port_SpinEdit.Name = "Tool_Port_SpinEdit"
        Me.Tool_Port_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Tool_Port_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'Tool_Port_SpinEdit_LayoutControlItem
        '
        Me.Tool_Port_SpinEdit_LayoutControlItem.Control = Me.Tool_Port_SpinEdit
        Me.Tool_Port_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 180)
        Me.Tool_Port_SpinEdit_LayoutControlItem.Name = "Tool_Port_SpinEdit_LayoutControlItem"
        Me.Tool_Port_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Port_SpinEdit_LayoutControlItem.Text = "Port"
        Me.Tool_Port_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'TCP_IP_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.TCP_IP_ComboBoxEdit)
        Me.TCP_IP_ComboBoxEdit.Name = "TCP_IP_ComboBoxEdit"
        Me.TCP_IP_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'TCP_IP_ComboBoxEdit_LayoutControlItem
        '
        Me.TCP_IP_ComboBoxEdit_LayoutControlItem.Control = Me.TCP_IP_ComboBoxEdit
        Me.TCP_IP_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.TCP_IP_ComboBoxEdit_LayoutControlItem.Name = "TCP_IP_ComboBoxEdit_LayoutControlItem"
        Me.TCP_IP_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.TCP_IP_ComboBoxEdit_LayoutControlItem.Text = "TCP/IP"
        Me.TCP_IP_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Bluetooth_Address_ButtonEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Bluetooth_Address_ButtonEdit)
        Me.Tool_Bluetooth_Address_ButtonEdit.Name = "Tool_Bluetooth_Address_ButtonEdit"
        Me.Tool_Bluetooth_Address_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        '
        'Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem
        '
        Me.Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Control = Me.Tool_Bluetooth_Address_ButtonEdit
        Me.Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 210)
        Me.Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Name = "Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem"
        Me.Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.Text = "Bluetooth address"
        Me.Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Module_Input_Select_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Module_Input_Select_ComboBoxEdit)
        Me.Tool_Module_Input_Select_ComboBoxEdit.Name = "Tool_Module_Input_Select_ComboBoxEdit"
        Me.Tool_Module_Input_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8"})
        Me.Tool_Module_Input_Select_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Module_Input_Select_ComboBoxEdit
        Me.Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 240)
        Me.Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Name = "Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.Text = "Module input"
        Me.Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Module_Output_Select_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Module_Output_Select_ComboBoxEdit)
        Me.Tool_Module_Output_Select_ComboBoxEdit.Name = "Tool_Module_Output_Select_ComboBoxEdit"
        Me.Tool_Module_Output_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8"})
        Me.Tool_Module_Output_Select_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Module_Output_Select_ComboBoxEdit
        Me.Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 240)
        Me.Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.Name = "Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.Text = "Module output"
        Me.Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_NB_Number_SpinEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_NB_Number_SpinEdit)
        Me.Tool_NB_Number_SpinEdit.Name = "Tool_NB_Number_SpinEdit"
        Me.Tool_NB_Number_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Tool_NB_Number_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'Tool_NB_Number_SpinEdit_LayoutControlItem
        '
        Me.Tool_NB_Number_SpinEdit_LayoutControlItem.Control = Me.Tool_NB_Number_SpinEdit
        Me.Tool_NB_Number_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 270)
        Me.Tool_NB_Number_SpinEdit_LayoutControlItem.Name = "Tool_NB_Number_SpinEdit_LayoutControlItem"
        Me.Tool_NB_Number_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_NB_Number_SpinEdit_LayoutControlItem.Text = "NB number"
        Me.Tool_NB_Number_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        Me.Tool_NB_Number_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Retry_Count_SpinEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Retry_Count_SpinEdit)
        Me.Retry_Count_SpinEdit.Name = "Retry_Count_SpinEdit"
        Me.Retry_Count_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Retry_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'Retry_Count_SpinEdit_LayoutControlItem
        '
        Me.Retry_Count_SpinEdit_LayoutControlItem.Control = Me.Retry_Count_SpinEdit
        Me.Retry_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 270)
        Me.Retry_Count_SpinEdit_LayoutControlItem.Name = "Retry_Count_SpinEdit_LayoutControlItem"
        Me.Retry_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Retry_Count_SpinEdit_LayoutControlItem.Text = "Retry count"
        Me.Retry_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        Me.Retry_Count_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'ND_Send_TextEdit_LayoutControlItem
        '
        Me.ND_Send_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 300)
        Me.ND_Send_TextEdit_LayoutControlItem.Name = "ND_Send_TextEdit_LayoutControlItem"
        Me.ND_Send_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.ND_Send_TextEdit_LayoutControlItem.Text = "ND send"
        Me.ND_Send_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        Me.ND_Send_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'ND_Receive_TextEdit_LayoutControlItem
        '
        Me.ND_Receive_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 300)
        Me.ND_Receive_TextEdit_LayoutControlItem.Name = "ND_Receive_TextEdit_LayoutControlItem"
        Me.ND_Receive_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.ND_Receive_TextEdit_LayoutControlItem.Text = "ND receive"
        Me.ND_Receive_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        Me.ND_Receive_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Tool_Last_Tightening_ID_TextEdit_LayoutControlItem
        '
        Me.Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 330)
        Me.Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.Name = "Tool_Last_Tightening_ID_TextEdit_LayoutControlItem"
        Me.Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.Text = "Last tightening ID"
        Me.Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        Me.Tool_Last_Tightening_ID_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'IP_Address_ComboBoxEdit
        '
        Me.Tool_LayoutControl.Controls.Add(Me.IP_Address_ComboBoxEdit)
        Me.IP_Address_ComboBoxEdit.Name = "IP_Address_ComboBoxEdit"
        Me.IP_Address_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'IP_Address_LayoutControlItem
        '
        Me.IP_Address_LayoutControlItem.Control = Me.IP_Address_ComboBoxEdit
        Me.IP_Address_LayoutControlItem.Location = New System.Drawing.Point(255, 330)
        Me.IP_Address_LayoutControlItem.Name = "IP_Address_LayoutControlItem"
        Me.IP_Address_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.IP_Address_LayoutControlItem.Text = "IP address"
        Me.IP_Address_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        Me.IP_Address_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Tool_Starting_Conditions_DropDownButton
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Starting_Conditions_DropDownButton)
        Me.Tool_Starting_Conditions_DropDownButton.Name = "Tool_Starting_Conditions_DropDownButton"
        Me.Tool_Starting_Conditions_DropDownButton.Text = "Starting conditions"
        Me.Tool_Starting_Conditions_DropDownButton.DropDownControl = Me.Tool_Starting_Conditions_PopupControlContainer
        '
        'Tool_Starting_Conditions_DropDownButton_LayoutControlItem
        '
        Me.Tool_Starting_Conditions_DropDownButton_LayoutControlItem.Control = Me.Tool_Starting_Conditions_DropDownButton
        Me.Tool_Starting_Conditions_DropDownButton_LayoutControlItem.Location = New System.Drawing.Point(0, 360)
        Me.Tool_Starting_Conditions_DropDownButton_LayoutControlItem.Name = "Tool_Starting_Conditions_DropDownButton_LayoutControlItem"
        Me.Tool_Starting_Conditions_DropDownButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Starting_Conditions_DropDownButton_LayoutControlItem.Text = "Starting conditions"
        Me.Tool_Starting_Conditions_DropDownButton_LayoutControlItem.TextVisible = False
        '
        'Tool_Inpos_Settings_DropDownButton
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Inpos_Settings_DropDownButton)
        Me.Tool_Inpos_Settings_DropDownButton.Name = "Tool_Inpos_Settings_DropDownButton"
        Me.Tool_Inpos_Settings_DropDownButton.Text = "In position"
        Me.Tool_Inpos_Settings_DropDownButton.DropDownControl = Me.Tool_Inpos_PopupControlContainer
        '
        'Tool_Inpos_Settings_DropDownButton_LayoutControlItem
        '
        Me.Tool_Inpos_Settings_DropDownButton_LayoutControlItem.Control = Me.Tool_Inpos_Settings_DropDownButton
        Me.Tool_Inpos_Settings_DropDownButton_LayoutControlItem.Location = New System.Drawing.Point(255, 360)
        Me.Tool_Inpos_Settings_DropDownButton_LayoutControlItem.Name = "Tool_Inpos_Settings_DropDownButton_LayoutControlItem"
        Me.Tool_Inpos_Settings_DropDownButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Inpos_Settings_DropDownButton_LayoutControlItem.Text = "In position"
        Me.Tool_Inpos_Settings_DropDownButton_LayoutControlItem.TextVisible = False
        '
        'Tool_Calibration_Settings_SimpleButton
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Calibration_Settings_SimpleButton)
        Me.Tool_Calibration_Settings_SimpleButton.Name = "Tool_Calibration_Settings_SimpleButton"
        Me.Tool_Calibration_Settings_SimpleButton.Text = "Calibration"
        '
        'Tool_Calibration_Settings_SimpleButton_LayoutControlItem
        '
        Me.Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Control = Me.Tool_Calibration_Settings_SimpleButton
        Me.Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 390)
        Me.Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Name = "Tool_Calibration_Settings_SimpleButton_LayoutControlItem"
        Me.Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Calibration_Settings_SimpleButton_LayoutControlItem.Text = "Calibration"
        Me.Tool_Calibration_Settings_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Tool_Socket_Settings_SimpleButton
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Socket_Settings_SimpleButton)
        Me.Tool_Socket_Settings_SimpleButton.Name = "Tool_Socket_Settings_SimpleButton"
        Me.Tool_Socket_Settings_SimpleButton.Text = "Sockets"
        '
        'Tool_Socket_Settings_SimpleButton_LayoutControlItem
        '
        Me.Tool_Socket_Settings_SimpleButton_LayoutControlItem.Control = Me.Tool_Socket_Settings_SimpleButton
        Me.Tool_Socket_Settings_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(255, 390)
        Me.Tool_Socket_Settings_SimpleButton_LayoutControlItem.Name = "Tool_Socket_Settings_SimpleButton_LayoutControlItem"
        Me.Tool_Socket_Settings_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Socket_Settings_SimpleButton_LayoutControlItem.Text = "Sockets"
        Me.Tool_Socket_Settings_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Tool_Test_Connect_SimpleButton
        '
        Me.Tool_LayoutControl.Controls.Add(Me.Tool_Test_Connect_SimpleButton)
        Me.Tool_Test_Connect_SimpleButton.Name = "Tool_Test_Connect_SimpleButton"
        Me.Tool_Test_Connect_SimpleButton.Text = "Test connection"
        '
        'Tool_Test_Connect_SimpleButton_LayoutControlItem
        '
        Me.Tool_Test_Connect_SimpleButton_LayoutControlItem.Control = Me.Tool_Test_Connect_SimpleButton
        Me.Tool_Test_Connect_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 420)
        Me.Tool_Test_Connect_SimpleButton_LayoutControlItem.Name = "Tool_Test_Connect_SimpleButton_LayoutControlItem"
        Me.Tool_Test_Connect_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tool_Test_Connect_SimpleButton_LayoutControlItem.Text = "Test connection"
        Me.Tool_Test_Connect_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Tool_EmptySpaceItem
        '
        Me.Tool_EmptySpaceItem.Location = New System.Drawing.Point(255, 420)
        Me.Tool_EmptySpaceItem.Name = "Tool_EmptySpaceItem"
        Me.Tool_EmptySpaceItem.Size = New System.Drawing.Size(250, 30)
        '
        'Tool_Root
        '
        Me.Tool_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Tool_Root.GroupBordersVisible = False
        Me.Tool_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Tool_Type_ComboBoxEdit_LayoutControlItem, Me.Tool_Serial_No_TextEdit_LayoutControlItem, Me.Tool_ID_SpinEdit_LayoutControlItem, Me.Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem, Me.Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem, Me.Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem, Me.Tool_PortName_ComboBoxEdit_LayoutControlItem, Me.Tool_BaudRate_ComboBoxEdit_LayoutControlItem, Me.Tool_Parity_ComboBoxEdit_LayoutControlItem, Me.Tool_DataBits_ComboBoxEdit_LayoutControlItem, Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem, Me.Tool_StopBits_ComboBoxEdit_LayoutControlItem, Me.Tool_IP_TextEdit_LayoutControlItem, Me.Tool_Port_SpinEdit_LayoutControlItem, Me.TCP_IP_ComboBoxEdit_LayoutControlItem, Me.Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem, Me.Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem, Me.Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem, Me.Tool_NB_Number_SpinEdit_LayoutControlItem, Me.Retry_Count_SpinEdit_LayoutControlItem, Me.ND_Send_TextEdit_LayoutControlItem, Me.ND_Receive_TextEdit_LayoutControlItem, Me.Tool_Last_Tightening_ID_TextEdit_LayoutControlItem, Me.IP_Address_LayoutControlItem, Me.Tool_Starting_Conditions_DropDownButton_LayoutControlItem, Me.Tool_Inpos_Settings_DropDownButton_LayoutControlItem, Me.Tool_Calibration_Settings_SimpleButton_LayoutControlItem, Me.Tool_Socket_Settings_SimpleButton_LayoutControlItem, Me.Tool_Test_Connect_SimpleButton_LayoutControlItem, Me.Tool_EmptySpaceItem})
        Me.Tool_Root.Name = "Tool_Root"
        Me.Tool_Root.TextVisible = False
        '
        'Barcode_Scanner_LayoutControl
        '
        Me.Barcode_Scanner_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Barcode_Scanner_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Barcode_Scanner_LayoutControl.Name = "Barcode_Scanner_LayoutControl"
        Me.Barcode_Scanner_LayoutControl.Root = Me.Barcode_Scanner_Root
        '
        'Barcode_Scanner_Mode_ComboBoxEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_Mode_ComboBoxEdit)
        Me.Barcode_Scanner_Mode_ComboBoxEdit.Name = "Barcode_Scanner_Mode_ComboBoxEdit"
        Me.Barcode_Scanner_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"USB_Wedge", "USB", "Serial", "Ethernet", "Tcp", "HF", "Tcp_Server", "Http_Server"})
        Me.Barcode_Scanner_Mode_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo) With {.Tag = 1}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Tag = 2}})
        '
        'Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_Scanner_Mode_ComboBoxEdit
        Me.Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem.Name = "Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem.Text = "Mode"
        Me.Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Serial_LayoutControlItem
        '
        Me.Serial_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.Serial_LayoutControlItem.Name = "Serial_LayoutControlItem"
        Me.Serial_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Serial_LayoutControlItem.Text = "Serial"
        Me.Serial_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_PortName_ComboBoxEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_PortName_ComboBoxEdit)
        Me.Barcode_Scanner_PortName_ComboBoxEdit.Name = "Barcode_Scanner_PortName_ComboBoxEdit"
        Me.Barcode_Scanner_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.Barcode_Scanner_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_Scanner_PortName_ComboBoxEdit
        Me.Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem.Name = "Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem.Text = "Port name"
        Me.Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_BaudRate_ComboBoxEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_BaudRate_ComboBoxEdit)
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit.Name = "Barcode_Scanner_BaudRate_ComboBoxEdit"
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit.Properties.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_Scanner_BaudRate_ComboBoxEdit
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 30)
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem.Name = "Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem.Text = "Baud rate"
        Me.Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_Parity_ComboBoxEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_Parity_ComboBoxEdit)
        Me.Barcode_Scanner_Parity_ComboBoxEdit.Name = "Barcode_Scanner_Parity_ComboBoxEdit"
        Me.Barcode_Scanner_Parity_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.Barcode_Scanner_Parity_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_Scanner_Parity_ComboBoxEdit
        Me.Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem.Name = "Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem.Text = "Parity"
        Me.Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_DataBits_ComboBoxEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_DataBits_ComboBoxEdit)
        Me.Barcode_Scanner_DataBits_ComboBoxEdit.Name = "Barcode_Scanner_DataBits_ComboBoxEdit"
        Me.Barcode_Scanner_DataBits_ComboBoxEdit.Properties.Items.AddRange(New Object() {"7", "8"})
        Me.Barcode_Scanner_DataBits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_Scanner_DataBits_ComboBoxEdit
        Me.Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 60)
        Me.Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem.Name = "Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem.Text = "Data bits"
        Me.Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_StopBits_ComboBoxEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_StopBits_ComboBoxEdit)
        Me.Barcode_Scanner_StopBits_ComboBoxEdit.Name = "Barcode_Scanner_StopBits_ComboBoxEdit"
        Me.Barcode_Scanner_StopBits_ComboBoxEdit.Properties.Items.AddRange(New Object() {"One", "Two"})
        Me.Barcode_Scanner_StopBits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_Scanner_StopBits_ComboBoxEdit
        Me.Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem.Name = "Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem.Text = "Stop bits"
        Me.Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_Read_Start_SpinEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_Read_Start_SpinEdit)
        Me.Barcode_Scanner_Read_Start_SpinEdit.Name = "Barcode_Scanner_Read_Start_SpinEdit"
        Me.Barcode_Scanner_Read_Start_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Barcode_Scanner_Read_Start_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem.Control = Me.Barcode_Scanner_Read_Start_SpinEdit
        Me.Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 90)
        Me.Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem.Name = "Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem"
        Me.Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem.Text = "Read start"
        Me.Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_Read_Length_SpinEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_Read_Length_SpinEdit)
        Me.Barcode_Scanner_Read_Length_SpinEdit.Name = "Barcode_Scanner_Read_Length_SpinEdit"
        Me.Barcode_Scanner_Read_Length_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Barcode_Scanner_Read_Length_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem.Control = Me.Barcode_Scanner_Read_Length_SpinEdit
        Me.Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem.Name = "Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem"
        Me.Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem.Text = "Read length"
        Me.Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Ethernet_LayoutControlItem
        '
        Me.Ethernet_LayoutControlItem.Location = New System.Drawing.Point(255, 120)
        Me.Ethernet_LayoutControlItem.Name = "Ethernet_LayoutControlItem"
        Me.Ethernet_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Ethernet_LayoutControlItem.Text = "Ethernet"
        Me.Ethernet_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_IP_TextEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_IP_TextEdit)
        Me.Barcode_Scanner_IP_TextEdit.Name = "Barcode_Scanner_IP_TextEdit"
        '
        'Barcode_Scanner_IP_TextEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_IP_TextEdit_LayoutControlItem.Control = Me.Barcode_Scanner_IP_TextEdit
        Me.Barcode_Scanner_IP_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Barcode_Scanner_IP_TextEdit_LayoutControlItem.Name = "Barcode_Scanner_IP_TextEdit_LayoutControlItem"
        Me.Barcode_Scanner_IP_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_IP_TextEdit_LayoutControlItem.Text = "IP address"
        Me.Barcode_Scanner_IP_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_Port_SpinEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_Port_SpinEdit)
        Me.Barcode_Scanner_Port_SpinEdit.Name = "Barcode_Scanner_Port_SpinEdit"
        Me.Barcode_Scanner_Port_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Barcode_Scanner_Port_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'Barcode_Scanner_Port_SpinEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_Port_SpinEdit_LayoutControlItem.Control = Me.Barcode_Scanner_Port_SpinEdit
        Me.Barcode_Scanner_Port_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 150)
        Me.Barcode_Scanner_Port_SpinEdit_LayoutControlItem.Name = "Barcode_Scanner_Port_SpinEdit_LayoutControlItem"
        Me.Barcode_Scanner_Port_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_Port_SpinEdit_LayoutControlItem.Text = "Port"
        Me.Barcode_Scanner_Port_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_ReadLine_ComboBoxEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_ReadLine_ComboBoxEdit)
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit.Name = "Barcode_Scanner_ReadLine_ComboBoxEdit"
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_Scanner_ReadLine_ComboBoxEdit
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 180)
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem.Name = "Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem.Text = "Read line"
        Me.Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Barcode_Scanner_Custom_ReadLine_TextEdit
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_Custom_ReadLine_TextEdit)
        Me.Barcode_Scanner_Custom_ReadLine_TextEdit.Name = "Barcode_Scanner_Custom_ReadLine_TextEdit"
        '
        'Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem
        '
        Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Control = Me.Barcode_Scanner_Custom_ReadLine_TextEdit
        Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 180)
        Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Name = "Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem"
        Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Text = "Custom read line"
        Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_Scanner_Test_SimpleButton
        '
        Me.Barcode_Scanner_LayoutControl.Controls.Add(Me.Barcode_Scanner_Test_SimpleButton)
        Me.Barcode_Scanner_Test_SimpleButton.Name = "Barcode_Scanner_Test_SimpleButton"
        Me.Barcode_Scanner_Test_SimpleButton.Text = "Test"
        '
        'Barcode_Scanner_Test_SimpleButton_LayoutControlItem
        '
        Me.Barcode_Scanner_Test_SimpleButton_LayoutControlItem.Control = Me.Barcode_Scanner_Test_SimpleButton
        Me.Barcode_Scanner_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.Barcode_Scanner_Test_SimpleButton_LayoutControlItem.Name = "Barcode_Scanner_Test_SimpleButton_LayoutControlItem"
        Me.Barcode_Scanner_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Barcode_Scanner_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.Barcode_Scanner_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Barcode_Scanner_EmptySpaceItem
        '
        Me.Barcode_Scanner_EmptySpaceItem.Location = New System.Drawing.Point(255, 210)
        Me.Barcode_Scanner_EmptySpaceItem.Name = "Barcode_Scanner_EmptySpaceItem"
        Me.Barcode_Scanner_EmptySpaceItem.Size = New System.Drawing.Size(250, 30)
        '
        'Barcode_Scanner_Root
        '
        Me.Barcode_Scanner_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Barcode_Scanner_Root.GroupBordersVisible = False
        Me.Barcode_Scanner_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem, Me.Serial_LayoutControlItem, Me.Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem, Me.Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem, Me.Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem, Me.Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem, Me.Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem, Me.Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem, Me.Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem, Me.Ethernet_LayoutControlItem, Me.Barcode_Scanner_IP_TextEdit_LayoutControlItem, Me.Barcode_Scanner_Port_SpinEdit_LayoutControlItem, Me.Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem, Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem, Me.Barcode_Scanner_Test_SimpleButton_LayoutControlItem, Me.Barcode_Scanner_EmptySpaceItem})
        Me.Barcode_Scanner_Root.Name = "Barcode_Scanner_Root"
        Me.Barcode_Scanner_Root.TextVisible = False
        '
        'Card_Reader_LayoutControl
        '
        Me.Card_Reader_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Card_Reader_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Card_Reader_LayoutControl.Name = "Card_Reader_LayoutControl"
        Me.Card_Reader_LayoutControl.Root = Me.Card_Reader_Root
        '
        'Card_Reader_Mode_ComboBoxEdit
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_Mode_ComboBoxEdit)
        Me.Card_Reader_Mode_ComboBoxEdit.Name = "Card_Reader_Mode_ComboBoxEdit"
        Me.Card_Reader_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"Custom", "Ethernet", "Serial Port"})
        Me.Card_Reader_Mode_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        '
        'Card_Reader_Mode_ComboBoxEdit_LayoutControlItem
        '
        Me.Card_Reader_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Card_Reader_Mode_ComboBoxEdit
        Me.Card_Reader_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Card_Reader_Mode_ComboBoxEdit_LayoutControlItem.Name = "Card_Reader_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Card_Reader_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_Mode_ComboBoxEdit_LayoutControlItem.Text = "Mode"
        Me.Card_Reader_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Card_Reader_Port_Type_LayoutControlItem
        '
        Me.Card_Reader_Port_Type_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.Card_Reader_Port_Type_LayoutControlItem.Name = "Card_Reader_Port_Type_LayoutControlItem"
        Me.Card_Reader_Port_Type_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_Port_Type_LayoutControlItem.Text = "Serial port"
        Me.Card_Reader_Port_Type_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Card_Reader_PortName_ComboBoxEdit
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_PortName_ComboBoxEdit)
        Me.Card_Reader_PortName_ComboBoxEdit.Name = "Card_Reader_PortName_ComboBoxEdit"
        Me.Card_Reader_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.Card_Reader_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Card_Reader_Port_Name_LayoutControlItem
        '
        Me.Card_Reader_Port_Name_LayoutControlItem.Control = Me.Card_Reader_PortName_ComboBoxEdit
        Me.Card_Reader_Port_Name_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Card_Reader_Port_Name_LayoutControlItem.Name = "Card_Reader_Port_Name_LayoutControlItem"
        Me.Card_Reader_Port_Name_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_Port_Name_LayoutControlItem.Text = "Port name"
        Me.Card_Reader_Port_Name_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Card_Reader_BaudRate_ComboBoxEdit
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_BaudRate_ComboBoxEdit)
        Me.Card_Reader_BaudRate_ComboBoxEdit.Name = "Card_Reader_BaudRate_ComboBoxEdit"
        Me.Card_Reader_BaudRate_ComboBoxEdit.Properties.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        Me.Card_Reader_BaudRate_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Card_Reader_BaudRate_LayoutControlItem
        '
        Me.Card_Reader_BaudRate_LayoutControlItem.Control = Me.Card_Reader_BaudRate_ComboBoxEdit
        Me.Card_Reader_BaudRate_LayoutControlItem.Location = New System.Drawing.Point(255, 30)
        Me.Card_Reader_BaudRate_LayoutControlItem.Name = "Card_Reader_BaudRate_LayoutControlItem"
        Me.Card_Reader_BaudRate_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_BaudRate_LayoutControlItem.Text = "Baud rate"
        Me.Card_Reader_BaudRate_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Card_Reader_Parity_ComboBoxEdit
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_Parity_ComboBoxEdit)
        Me.Card_Reader_Parity_ComboBoxEdit.Name = "Card_Reader_Parity_ComboBoxEdit"
        Me.Card_Reader_Parity_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.Card_Reader_Parity_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Card_Reader_Parity_ComboBoxEdit_LayoutControlItem
        '
        Me.Card_Reader_Parity_ComboBoxEdit_LayoutControlItem.Control = Me.Card_Reader_Parity_ComboBoxEdit
        Me.Card_Reader_Parity_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Card_Reader_Parity_ComboBoxEdit_LayoutControlItem.Name = "Card_Reader_Parity_ComboBoxEdit_LayoutControlItem"
        Me.Card_Reader_Parity_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_Parity_ComboBoxEdit_LayoutControlItem.Text = "Parity"
        Me.Card_Reader_Parity_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Card_Reader_DataBits_ComboBoxEdit
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_DataBits_ComboBoxEdit)
        Me.Card_Reader_DataBits_ComboBoxEdit.Name = "Card_Reader_DataBits_ComboBoxEdit"
        Me.Card_Reader_DataBits_ComboBoxEdit.Properties.Items.AddRange(New Object() {"7", "8"})
        Me.Card_Reader_DataBits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem
        '
        Me.Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem.Control = Me.Card_Reader_DataBits_ComboBoxEdit
        Me.Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 60)
        Me.Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem.Name = "Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem"
        Me.Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem.Text = "Data bits"
        Me.Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Card_Reader_StopBits_ComboBoxEdit
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_StopBits_ComboBoxEdit)
        Me.Card_Reader_StopBits_ComboBoxEdit.Name = "Card_Reader_StopBits_ComboBoxEdit"
        Me.Card_Reader_StopBits_ComboBoxEdit.Properties.Items.AddRange(New Object() {"One", "Two"})
        Me.Card_Reader_StopBits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem
        '
        Me.Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem.Control = Me.Card_Reader_StopBits_ComboBoxEdit
        Me.Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem.Name = "Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem"
        Me.Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem.Text = "Stop bits"
        Me.Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Card_Reader_IP_TextEdit
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_IP_TextEdit)
        Me.Card_Reader_IP_TextEdit.Name = "Card_Reader_IP_TextEdit"
        '
        'Card_Reader_IP_TextEdit_LayoutControlItem
        '
        Me.Card_Reader_IP_TextEdit_LayoutControlItem.Control = Me.Card_Reader_IP_TextEdit
        Me.Card_Reader_IP_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 90)
        Me.Card_Reader_IP_TextEdit_LayoutControlItem.Name = "Card_Reader_IP_TextEdit_LayoutControlItem"
        Me.Card_Reader_IP_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_IP_TextEdit_LayoutControlItem.Text = "IP address"
        Me.Card_Reader_IP_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Card_Reader_Port_SpinEdit
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_Port_SpinEdit)
        Me.Card_Reader_Port_SpinEdit.Name = "Card_Reader_Port_SpinEdit"
        Me.Card_Reader_Port_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Card_Reader_Port_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'Card_Reader_Port_SpinEdit_LayoutControlItem
        '
        Me.Card_Reader_Port_SpinEdit_LayoutControlItem.Control = Me.Card_Reader_Port_SpinEdit
        Me.Card_Reader_Port_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Card_Reader_Port_SpinEdit_LayoutControlItem.Name = "Card_Reader_Port_SpinEdit_LayoutControlItem"
        Me.Card_Reader_Port_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_Port_SpinEdit_LayoutControlItem.Text = "Port"
        Me.Card_Reader_Port_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Card_Reader_ReadLine_ComboBoxEdit
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_ReadLine_ComboBoxEdit)
        Me.Card_Reader_ReadLine_ComboBoxEdit.Name = "Card_Reader_ReadLine_ComboBoxEdit"
        Me.Card_Reader_ReadLine_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.Card_Reader_ReadLine_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem
        '
        Me.Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem.Control = Me.Card_Reader_ReadLine_ComboBoxEdit
        Me.Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 120)
        Me.Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem.Name = "Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem"
        Me.Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem.Text = "Read line"
        Me.Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Card_Reader_Custom_ReadLine_TextEdit
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_Custom_ReadLine_TextEdit)
        Me.Card_Reader_Custom_ReadLine_TextEdit.Name = "Card_Reader_Custom_ReadLine_TextEdit"
        '
        'Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem
        '
        Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.Control = Me.Card_Reader_Custom_ReadLine_TextEdit
        Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.Name = "Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem"
        Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.Text = "Custom read line"
        Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Card_Reader_Test_SimpleButton
        '
        Me.Card_Reader_LayoutControl.Controls.Add(Me.Card_Reader_Test_SimpleButton)
        Me.Card_Reader_Test_SimpleButton.Name = "Card_Reader_Test_SimpleButton"
        Me.Card_Reader_Test_SimpleButton.Text = "Test"
        '
        'Card_Reader_Test_SimpleButton_LayoutControlItem
        '
        Me.Card_Reader_Test_SimpleButton_LayoutControlItem.Control = Me.Card_Reader_Test_SimpleButton
        Me.Card_Reader_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(255, 150)
        Me.Card_Reader_Test_SimpleButton_LayoutControlItem.Name = "Card_Reader_Test_SimpleButton_LayoutControlItem"
        Me.Card_Reader_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Card_Reader_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.Card_Reader_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Card_Reader_EmptySpaceItem
        '
        Me.Card_Reader_EmptySpaceItem.Location = New System.Drawing.Point(0, 180)
        Me.Card_Reader_EmptySpaceItem.Name = "Card_Reader_EmptySpaceItem"
        Me.Card_Reader_EmptySpaceItem.Size = New System.Drawing.Size(250, 30)
        '
        'Card_Reader_Root
        '
        Me.Card_Reader_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Card_Reader_Root.GroupBordersVisible = False
        Me.Card_Reader_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Card_Reader_Mode_ComboBoxEdit_LayoutControlItem, Me.Card_Reader_Port_Type_LayoutControlItem, Me.Card_Reader_Port_Name_LayoutControlItem, Me.Card_Reader_BaudRate_LayoutControlItem, Me.Card_Reader_Parity_ComboBoxEdit_LayoutControlItem, Me.Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem, Me.Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem, Me.Card_Reader_IP_TextEdit_LayoutControlItem, Me.Card_Reader_Port_SpinEdit_LayoutControlItem, Me.Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem, Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem, Me.Card_Reader_Test_SimpleButton_LayoutControlItem, Me.Card_Reader_EmptySpaceItem})
        Me.Card_Reader_Root.Name = "Card_Reader_Root"
        Me.Card_Reader_Root.TextVisible = False
        '
        'DIO_LayoutControl
        '
        Me.DIO_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DIO_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.DIO_LayoutControl.Name = "DIO_LayoutControl"
        Me.DIO_LayoutControl.Root = Me.DIO_Root
        '
        'DIO_Type_ComboBoxEdit
        '
        Me.DIO_LayoutControl.Controls.Add(Me.DIO_Type_ComboBoxEdit)
        Me.DIO_Type_ComboBoxEdit.Name = "DIO_Type_ComboBoxEdit"
        Me.DIO_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.DIO_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        '
        'DIO_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.DIO_Type_ComboBoxEdit_LayoutControlItem.Control = Me.DIO_Type_ComboBoxEdit
        Me.DIO_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.DIO_Type_ComboBoxEdit_LayoutControlItem.Name = "DIO_Type_ComboBoxEdit_LayoutControlItem"
        Me.DIO_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.DIO_Type_ComboBoxEdit_LayoutControlItem.Text = "Module type"
        Me.DIO_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'DIO_IP_TextEdit
        '
        Me.DIO_LayoutControl.Controls.Add(Me.DIO_IP_TextEdit)
        Me.DIO_IP_TextEdit.Name = "DIO_IP_TextEdit"
        '
        'DIO_IP_TextEdit_LayoutControlItem
        '
        Me.DIO_IP_TextEdit_LayoutControlItem.Control = Me.DIO_IP_TextEdit
        Me.DIO_IP_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.DIO_IP_TextEdit_LayoutControlItem.Name = "DIO_IP_TextEdit_LayoutControlItem"
        Me.DIO_IP_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.DIO_IP_TextEdit_LayoutControlItem.Text = "IP address"
        Me.DIO_IP_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'DIO_Port_SpinEdit
        '
        Me.DIO_LayoutControl.Controls.Add(Me.DIO_Port_SpinEdit)
        Me.DIO_Port_SpinEdit.Name = "DIO_Port_SpinEdit"
        Me.DIO_Port_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.DIO_Port_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'DIO_Port_SpinEdit_LayoutControlItem
        '
        Me.DIO_Port_SpinEdit_LayoutControlItem.Control = Me.DIO_Port_SpinEdit
        Me.DIO_Port_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.DIO_Port_SpinEdit_LayoutControlItem.Name = "DIO_Port_SpinEdit_LayoutControlItem"
        Me.DIO_Port_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.DIO_Port_SpinEdit_LayoutControlItem.Text = "Port"
        Me.DIO_Port_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'DIO_PortName_ComboBoxEdit
        '
        Me.DIO_LayoutControl.Controls.Add(Me.DIO_PortName_ComboBoxEdit)
        Me.DIO_PortName_ComboBoxEdit.Name = "DIO_PortName_ComboBoxEdit"
        Me.DIO_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.DIO_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'DIO_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.DIO_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.DIO_PortName_ComboBoxEdit
        Me.DIO_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 30)
        Me.DIO_PortName_ComboBoxEdit_LayoutControlItem.Name = "DIO_PortName_ComboBoxEdit_LayoutControlItem"
        Me.DIO_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.DIO_PortName_ComboBoxEdit_LayoutControlItem.Text = "Port name"
        Me.DIO_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'DIO_Input_Delay_SpinEdit
        '
        Me.DIO_LayoutControl.Controls.Add(Me.DIO_Input_Delay_SpinEdit)
        Me.DIO_Input_Delay_SpinEdit.Name = "DIO_Input_Delay_SpinEdit"
        Me.DIO_Input_Delay_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.DIO_Input_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        '
        'DIO_Input_Delay_SpinEdit_LayoutControlItem
        '
        Me.DIO_Input_Delay_SpinEdit_LayoutControlItem.Control = Me.DIO_Input_Delay_SpinEdit
        Me.DIO_Input_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.DIO_Input_Delay_SpinEdit_LayoutControlItem.Name = "DIO_Input_Delay_SpinEdit_LayoutControlItem"
        Me.DIO_Input_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.DIO_Input_Delay_SpinEdit_LayoutControlItem.Text = "Input delay"
        Me.DIO_Input_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'DIO_Input_Type_ComboBoxEdit
        '
        Me.DIO_LayoutControl.Controls.Add(Me.DIO_Input_Type_ComboBoxEdit)
        Me.DIO_Input_Type_ComboBoxEdit.Name = "DIO_Input_Type_ComboBoxEdit"
        Me.DIO_Input_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.DIO_Input_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'DIO_Input_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.DIO_Input_Type_ComboBoxEdit_LayoutControlItem.Control = Me.DIO_Input_Type_ComboBoxEdit
        Me.DIO_Input_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 60)
        Me.DIO_Input_Type_ComboBoxEdit_LayoutControlItem.Name = "DIO_Input_Type_ComboBoxEdit_LayoutControlItem"
        Me.DIO_Input_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.DIO_Input_Type_ComboBoxEdit_LayoutControlItem.Text = "Input type"
        Me.DIO_Input_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'DIO_Test_SimpleButton
        '
        Me.DIO_LayoutControl.Controls.Add(Me.DIO_Test_SimpleButton)
        Me.DIO_Test_SimpleButton.Name = "DIO_Test_SimpleButton"
        Me.DIO_Test_SimpleButton.Text = "Test"
        '
        'DIO_Test_SimpleButton_LayoutControlItem
        '
        Me.DIO_Test_SimpleButton_LayoutControlItem.Control = Me.DIO_Test_SimpleButton
        Me.DIO_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.DIO_Test_SimpleButton_LayoutControlItem.Name = "DIO_Test_SimpleButton_LayoutControlItem"
        Me.DIO_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.DIO_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.DIO_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'DIO_Root
        '
        Me.DIO_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.DIO_Root.GroupBordersVisible = False
        Me.DIO_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.DIO_Type_ComboBoxEdit_LayoutControlItem, Me.DIO_IP_TextEdit_LayoutControlItem, Me.DIO_Port_SpinEdit_LayoutControlItem, Me.DIO_PortName_ComboBoxEdit_LayoutControlItem, Me.DIO_Input_Delay_SpinEdit_LayoutControlItem, Me.DIO_Input_Type_ComboBoxEdit_LayoutControlItem, Me.DIO_Test_SimpleButton_LayoutControlItem})
        Me.DIO_Root.Name = "DIO_Root"
        Me.DIO_Root.TextVisible = False
        '
        'Protocol_Module_LayoutControl
        '
        Me.Protocol_Module_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Protocol_Module_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Protocol_Module_LayoutControl.Name = "Protocol_Module_LayoutControl"
        Me.Protocol_Module_LayoutControl.Root = Me.Protocol_Module_Root
        '
        'Protocol_Module_Type_ComboBoxEdit
        '
        Me.Protocol_Module_LayoutControl.Controls.Add(Me.Protocol_Module_Type_ComboBoxEdit)
        Me.Protocol_Module_Type_ComboBoxEdit.Name = "Protocol_Module_Type_ComboBoxEdit"
        Me.Protocol_Module_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"OpenProtocol", "OpenProtocol_Net"})
        Me.Protocol_Module_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Protocol_Module_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Protocol_Module_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Protocol_Module_Type_ComboBoxEdit
        Me.Protocol_Module_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Protocol_Module_Type_ComboBoxEdit_LayoutControlItem.Name = "Protocol_Module_Type_ComboBoxEdit_LayoutControlItem"
        Me.Protocol_Module_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Protocol_Module_Type_ComboBoxEdit_LayoutControlItem.Text = "Type"
        Me.Protocol_Module_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Protocol_Module_IP_TextEdit
        '
        Me.Protocol_Module_LayoutControl.Controls.Add(Me.Protocol_Module_IP_TextEdit)
        Me.Protocol_Module_IP_TextEdit.Name = "Protocol_Module_IP_TextEdit"
        '
        'Protocol_Module_IP_TextEdit_LayoutControlItem
        '
        Me.Protocol_Module_IP_TextEdit_LayoutControlItem.Control = Me.Protocol_Module_IP_TextEdit
        Me.Protocol_Module_IP_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.Protocol_Module_IP_TextEdit_LayoutControlItem.Name = "Protocol_Module_IP_TextEdit_LayoutControlItem"
        Me.Protocol_Module_IP_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Protocol_Module_IP_TextEdit_LayoutControlItem.Text = "IP address"
        Me.Protocol_Module_IP_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Protocol_Module_Port_SpinEdit
        '
        Me.Protocol_Module_LayoutControl.Controls.Add(Me.Protocol_Module_Port_SpinEdit)
        Me.Protocol_Module_Port_SpinEdit.Name = "Protocol_Module_Port_SpinEdit"
        Me.Protocol_Module_Port_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Protocol_Module_Port_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'Protocol_Module_Port_SpinEdit_LayoutControlItem
        '
        Me.Protocol_Module_Port_SpinEdit_LayoutControlItem.Control = Me.Protocol_Module_Port_SpinEdit
        Me.Protocol_Module_Port_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Protocol_Module_Port_SpinEdit_LayoutControlItem.Name = "Protocol_Module_Port_SpinEdit_LayoutControlItem"
        Me.Protocol_Module_Port_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Protocol_Module_Port_SpinEdit_LayoutControlItem.Text = "Port"
        Me.Protocol_Module_Port_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Protocol_Module_PortName_ComboBoxEdit
        '
        Me.Protocol_Module_LayoutControl.Controls.Add(Me.Protocol_Module_PortName_ComboBoxEdit)
        Me.Protocol_Module_PortName_ComboBoxEdit.Name = "Protocol_Module_PortName_ComboBoxEdit"
        Me.Protocol_Module_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.Protocol_Module_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.Protocol_Module_PortName_ComboBoxEdit
        Me.Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 30)
        Me.Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem.Name = "Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem"
        Me.Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem.Text = "Port name"
        Me.Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Protocol_Module_BaudRate_ComboBoxEdit
        '
        Me.Protocol_Module_LayoutControl.Controls.Add(Me.Protocol_Module_BaudRate_ComboBoxEdit)
        Me.Protocol_Module_BaudRate_ComboBoxEdit.Name = "Protocol_Module_BaudRate_ComboBoxEdit"
        Me.Protocol_Module_BaudRate_ComboBoxEdit.Properties.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        Me.Protocol_Module_BaudRate_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem
        '
        Me.Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Control = Me.Protocol_Module_BaudRate_ComboBoxEdit
        Me.Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Name = "Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem"
        Me.Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Text = "Baud rate"
        Me.Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Protocol_Module_Parity_ComboBoxEdit
        '
        Me.Protocol_Module_LayoutControl.Controls.Add(Me.Protocol_Module_Parity_ComboBoxEdit)
        Me.Protocol_Module_Parity_ComboBoxEdit.Name = "Protocol_Module_Parity_ComboBoxEdit"
        Me.Protocol_Module_Parity_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.Protocol_Module_Parity_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem
        '
        Me.Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem.Control = Me.Protocol_Module_Parity_ComboBoxEdit
        Me.Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 60)
        Me.Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem.Name = "Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem"
        Me.Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem.Text = "Parity"
        Me.Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Protocol_Module_DataBits_ComboBoxEdit
        '
        Me.Protocol_Module_LayoutControl.Controls.Add(Me.Protocol_Module_DataBits_ComboBoxEdit)
        Me.Protocol_Module_DataBits_ComboBoxEdit.Name = "Protocol_Module_DataBits_ComboBoxEdit"
        Me.Protocol_Module_DataBits_ComboBoxEdit.Properties.Items.AddRange(New Object() {"7", "8"})
        Me.Protocol_Module_DataBits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem
        '
        Me.Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem.Control = Me.Protocol_Module_DataBits_ComboBoxEdit
        Me.Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem.Name = "Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem"
        Me.Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem.Text = "Data bits"
        Me.Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Protocol_Module_StopBits_ComboBoxEdit
        '
        Me.Protocol_Module_LayoutControl.Controls.Add(Me.Protocol_Module_StopBits_ComboBoxEdit)
        Me.Protocol_Module_StopBits_ComboBoxEdit.Name = "Protocol_Module_StopBits_ComboBoxEdit"
        Me.Protocol_Module_StopBits_ComboBoxEdit.Properties.Items.AddRange(New Object() {"One", "Two"})
        Me.Protocol_Module_StopBits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem
        '
        Me.Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem.Control = Me.Protocol_Module_StopBits_ComboBoxEdit
        Me.Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 90)
        Me.Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem.Name = "Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem"
        Me.Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem.Text = "Stop bits"
        Me.Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Protocol_Module_Test_SimpleButton
        '
        Me.Protocol_Module_LayoutControl.Controls.Add(Me.Protocol_Module_Test_SimpleButton)
        Me.Protocol_Module_Test_SimpleButton.Name = "Protocol_Module_Test_SimpleButton"
        Me.Protocol_Module_Test_SimpleButton.Text = "Test"
        '
        'Protocol_Module_Test_SimpleButton_LayoutControlItem
        '
        Me.Protocol_Module_Test_SimpleButton_LayoutControlItem.Control = Me.Protocol_Module_Test_SimpleButton
        Me.Protocol_Module_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Protocol_Module_Test_SimpleButton_LayoutControlItem.Name = "Protocol_Module_Test_SimpleButton_LayoutControlItem"
        Me.Protocol_Module_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Protocol_Module_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.Protocol_Module_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Protocol_Module_EmptySpaceItem
        '
        Me.Protocol_Module_EmptySpaceItem.Location = New System.Drawing.Point(255, 120)
        Me.Protocol_Module_EmptySpaceItem.Name = "Protocol_Module_EmptySpaceItem"
        Me.Protocol_Module_EmptySpaceItem.Size = New System.Drawing.Size(250, 30)
        '
        'Protocol_Module_Root
        '
        Me.Protocol_Module_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Protocol_Module_Root.GroupBordersVisible = False
        Me.Protocol_Module_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Protocol_Module_Type_ComboBoxEdit_LayoutControlItem, Me.Protocol_Module_IP_TextEdit_LayoutControlItem, Me.Protocol_Module_Port_SpinEdit_LayoutControlItem, Me.Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem, Me.Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem, Me.Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem, Me.Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem, Me.Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem, Me.Protocol_Module_Test_SimpleButton_LayoutControlItem, Me.Protocol_Module_EmptySpaceItem})
        Me.Protocol_Module_Root.Name = "Protocol_Module_Root"
        Me.Protocol_Module_Root.TextVisible = False
        '
        'Position_Module_LayoutControl
        '
        Me.Position_Module_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Position_Module_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Position_Module_LayoutControl.Name = "Position_Module_LayoutControl"
        Me.Position_Module_LayoutControl.Root = Me.Position_Module_Root
        '
        'Position_Module_Type_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_Type_ComboBoxEdit)
        Me.Position_Module_Type_ComboBoxEdit.Name = "Position_Module_Type_ComboBoxEdit"
        Me.Position_Module_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.Position_Module_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo) With {.Tag = 1}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Tag = 2}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Tag = 3}})
        '
        'Position_Module_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_Type_ComboBoxEdit
        Me.Position_Module_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Position_Module_Type_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_Type_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_Type_ComboBoxEdit_LayoutControlItem.Text = "Type"
        Me.Position_Module_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_PortName_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_PortName_ComboBoxEdit)
        Me.Position_Module_PortName_ComboBoxEdit.Name = "Position_Module_PortName_ComboBoxEdit"
        Me.Position_Module_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.Position_Module_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Position_Module_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_PortName_ComboBoxEdit
        Me.Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_PortName_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Text = "Port name"
        Me.Position_Module_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_BaudRate_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_BaudRate_ComboBoxEdit)
        Me.Position_Module_BaudRate_ComboBoxEdit.Name = "Position_Module_BaudRate_ComboBoxEdit"
        Me.Position_Module_BaudRate_ComboBoxEdit.Properties.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        Me.Position_Module_BaudRate_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_BaudRate_ComboBoxEdit
        Me.Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Text = "Baud rate"
        Me.Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_Com_Type_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_Com_Type_ComboBoxEdit)
        Me.Position_Module_Com_Type_ComboBoxEdit.Name = "Position_Module_Com_Type_ComboBoxEdit"
        Me.Position_Module_Com_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Position_Module_Com_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_Com_Type_ComboBoxEdit
        Me.Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 30)
        Me.Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem.Text = "Com type"
        Me.Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_Parity_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_Parity_ComboBoxEdit)
        Me.Position_Module_Parity_ComboBoxEdit.Name = "Position_Module_Parity_ComboBoxEdit"
        Me.Position_Module_Parity_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.Position_Module_Parity_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Position_Module_Parity_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_Parity_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_Parity_ComboBoxEdit
        Me.Position_Module_Parity_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Position_Module_Parity_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_Parity_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_Parity_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_Parity_ComboBoxEdit_LayoutControlItem.Text = "Parity"
        Me.Position_Module_Parity_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_DataBits_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_DataBits_ComboBoxEdit)
        Me.Position_Module_DataBits_ComboBoxEdit.Name = "Position_Module_DataBits_ComboBoxEdit"
        Me.Position_Module_DataBits_ComboBoxEdit.Properties.Items.AddRange(New Object() {"7", "8"})
        Me.Position_Module_DataBits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Position_Module_DataBits_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_DataBits_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_DataBits_ComboBoxEdit
        Me.Position_Module_DataBits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 60)
        Me.Position_Module_DataBits_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_DataBits_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_DataBits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_DataBits_ComboBoxEdit_LayoutControlItem.Text = "Data bits"
        Me.Position_Module_DataBits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_StopBits_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_StopBits_ComboBoxEdit)
        Me.Position_Module_StopBits_ComboBoxEdit.Name = "Position_Module_StopBits_ComboBoxEdit"
        Me.Position_Module_StopBits_ComboBoxEdit.Properties.Items.AddRange(New Object() {"One", "Two"})
        Me.Position_Module_StopBits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Position_Module_StopBits_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_StopBits_ComboBoxEdit
        Me.Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_StopBits_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Text = "Stop bits"
        Me.Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_IP_TextEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_IP_TextEdit)
        Me.Position_Module_IP_TextEdit.Name = "Position_Module_IP_TextEdit"
        '
        'Position_Module_IP_TextEdit_LayoutControlItem
        '
        Me.Position_Module_IP_TextEdit_LayoutControlItem.Control = Me.Position_Module_IP_TextEdit
        Me.Position_Module_IP_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 90)
        Me.Position_Module_IP_TextEdit_LayoutControlItem.Name = "Position_Module_IP_TextEdit_LayoutControlItem"
        Me.Position_Module_IP_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_IP_TextEdit_LayoutControlItem.Text = "IP address"
        Me.Position_Module_IP_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_Port_SpinEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_Port_SpinEdit)
        Me.Position_Module_Port_SpinEdit.Name = "Position_Module_Port_SpinEdit"
        Me.Position_Module_Port_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Position_Module_Port_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'Position_Module_Port_SpinEdit_LayoutControlItem
        '
        Me.Position_Module_Port_SpinEdit_LayoutControlItem.Control = Me.Position_Module_Port_SpinEdit
        Me.Position_Module_Port_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Position_Module_Port_SpinEdit_LayoutControlItem.Name = "Position_Module_Port_SpinEdit_LayoutControlItem"
        Me.Position_Module_Port_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_Port_SpinEdit_LayoutControlItem.Text = "Port"
        Me.Position_Module_Port_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_Sensor_Count_SpinEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_Sensor_Count_SpinEdit)
        Me.Position_Module_Sensor_Count_SpinEdit.Name = "Position_Module_Sensor_Count_SpinEdit"
        Me.Position_Module_Sensor_Count_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Position_Module_Sensor_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'Position_Module_Sensor_Count_SpinEdit_LayoutControlItem
        '
        Me.Position_Module_Sensor_Count_SpinEdit_LayoutControlItem.Control = Me.Position_Module_Sensor_Count_SpinEdit
        Me.Position_Module_Sensor_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 120)
        Me.Position_Module_Sensor_Count_SpinEdit_LayoutControlItem.Name = "Position_Module_Sensor_Count_SpinEdit_LayoutControlItem"
        Me.Position_Module_Sensor_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_Sensor_Count_SpinEdit_LayoutControlItem.Text = "Sensor count"
        Me.Position_Module_Sensor_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_Display_Mode_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_Display_Mode_ComboBoxEdit)
        Me.Position_Module_Display_Mode_ComboBoxEdit.Name = "Position_Module_Display_Mode_ComboBoxEdit"
        Me.Position_Module_Display_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.Position_Module_Display_Mode_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_Display_Mode_ComboBoxEdit
        Me.Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem.Text = "Display mode"
        Me.Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_Error_Display_Mode_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_Error_Display_Mode_ComboBoxEdit)
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit.Name = "Position_Module_Error_Display_Mode_ComboBoxEdit"
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_Error_Display_Mode_ComboBoxEdit
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 150)
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem.Text = "Error display"
        Me.Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_ControlPanel_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_ControlPanel_ComboBoxEdit)
        Me.Position_Module_ControlPanel_ComboBoxEdit.Name = "Position_Module_ControlPanel_ComboBoxEdit"
        Me.Position_Module_ControlPanel_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Position_Module_ControlPanel_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_ControlPanel_ComboBoxEdit
        Me.Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 180)
        Me.Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem.Text = "Control panel"
        Me.Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_Work_Mode_ComboBoxEdit
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_Work_Mode_ComboBoxEdit)
        Me.Position_Module_Work_Mode_ComboBoxEdit.Name = "Position_Module_Work_Mode_ComboBoxEdit"
        Me.Position_Module_Work_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Position_Module_Work_Mode_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_Work_Mode_ComboBoxEdit
        Me.Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 180)
        Me.Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem.Text = "Work mode"
        Me.Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Position_Module_Test_SimpleButton
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_Test_SimpleButton)
        Me.Position_Module_Test_SimpleButton.Name = "Position_Module_Test_SimpleButton"
        Me.Position_Module_Test_SimpleButton.Text = "Test"
        '
        'Position_Module_Test_SimpleButton_LayoutControlItem
        '
        Me.Position_Module_Test_SimpleButton_LayoutControlItem.Control = Me.Position_Module_Test_SimpleButton
        Me.Position_Module_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.Position_Module_Test_SimpleButton_LayoutControlItem.Name = "Position_Module_Test_SimpleButton_LayoutControlItem"
        Me.Position_Module_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.Position_Module_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Position_Module_Confirm_Zero_SimpleButton
        '
        Me.Position_Module_LayoutControl.Controls.Add(Me.Position_Module_Confirm_Zero_SimpleButton)
        Me.Position_Module_Confirm_Zero_SimpleButton.Name = "Position_Module_Confirm_Zero_SimpleButton"
        Me.Position_Module_Confirm_Zero_SimpleButton.Text = "Zero"
        '
        'Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem
        '
        Me.Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem.Control = Me.Position_Module_Confirm_Zero_SimpleButton
        Me.Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(255, 210)
        Me.Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem.Name = "Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem"
        Me.Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem.Text = "Zero"
        Me.Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Position_Module_EmptySpaceItem
        '
        Me.Position_Module_EmptySpaceItem.Location = New System.Drawing.Point(0, 240)
        Me.Position_Module_EmptySpaceItem.Name = "Position_Module_EmptySpaceItem"
        Me.Position_Module_EmptySpaceItem.Size = New System.Drawing.Size(250, 30)
        '
        'Position_Module_Root
        '
        Me.Position_Module_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Position_Module_Root.GroupBordersVisible = False
        Me.Position_Module_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Position_Module_Type_ComboBoxEdit_LayoutControlItem, Me.Position_Module_PortName_ComboBoxEdit_LayoutControlItem, Me.Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem, Me.Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem, Me.Position_Module_Parity_ComboBoxEdit_LayoutControlItem, Me.Position_Module_DataBits_ComboBoxEdit_LayoutControlItem, Me.Position_Module_StopBits_ComboBoxEdit_LayoutControlItem, Me.Position_Module_IP_TextEdit_LayoutControlItem, Me.Position_Module_Port_SpinEdit_LayoutControlItem, Me.Position_Module_Sensor_Count_SpinEdit_LayoutControlItem, Me.Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem, Me.Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem, Me.Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem, Me.Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem, Me.Position_Module_Test_SimpleButton_LayoutControlItem, Me.Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem, Me.Position_Module_EmptySpaceItem})
        Me.Position_Module_Root.Name = "Position_Module_Root"
        Me.Position_Module_Root.TextVisible = False
        '
        'Tower_Light_LayoutControl
        '
        Me.Tower_Light_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tower_Light_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Tower_Light_LayoutControl.Name = "Tower_Light_LayoutControl"
        Me.Tower_Light_LayoutControl.Root = Me.Tower_Light_Root
        '
        'Tower_Light_Type_ComboBoxEdit
        '
        Me.Tower_Light_LayoutControl.Controls.Add(Me.Tower_Light_Type_ComboBoxEdit)
        Me.Tower_Light_Type_ComboBoxEdit.Name = "Tower_Light_Type_ComboBoxEdit"
        Me.Tower_Light_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Tower_Light_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo) With {.Tag = 1}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis) With {.Tag = 2}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Tag = 3}})
        '
        'Tower_Light_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Tower_Light_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Tower_Light_Type_ComboBoxEdit
        Me.Tower_Light_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Tower_Light_Type_ComboBoxEdit_LayoutControlItem.Name = "Tower_Light_Type_ComboBoxEdit_LayoutControlItem"
        Me.Tower_Light_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tower_Light_Type_ComboBoxEdit_LayoutControlItem.Text = "Type"
        Me.Tower_Light_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tower_Light_PortName_ComboBoxEdit
        '
        Me.Tower_Light_LayoutControl.Controls.Add(Me.Tower_Light_PortName_ComboBoxEdit)
        Me.Tower_Light_PortName_ComboBoxEdit.Name = "Tower_Light_PortName_ComboBoxEdit"
        Me.Tower_Light_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.Tower_Light_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tower_Light_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.Tower_Light_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.Tower_Light_PortName_ComboBoxEdit
        Me.Tower_Light_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.Tower_Light_PortName_ComboBoxEdit_LayoutControlItem.Name = "Tower_Light_PortName_ComboBoxEdit_LayoutControlItem"
        Me.Tower_Light_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tower_Light_PortName_ComboBoxEdit_LayoutControlItem.Text = "Port name"
        Me.Tower_Light_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tower_Light_Buzzer_Used_ComboBoxEdit
        '
        Me.Tower_Light_LayoutControl.Controls.Add(Me.Tower_Light_Buzzer_Used_ComboBoxEdit)
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit.Name = "Tower_Light_Buzzer_Used_ComboBoxEdit"
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem
        '
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem.Control = Me.Tower_Light_Buzzer_Used_ComboBoxEdit
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem.Name = "Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem"
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem.Text = "Buzzer"
        Me.Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tower_Light_Test_SimpleButton
        '
        Me.Tower_Light_LayoutControl.Controls.Add(Me.Tower_Light_Test_SimpleButton)
        Me.Tower_Light_Test_SimpleButton.Name = "Tower_Light_Test_SimpleButton"
        Me.Tower_Light_Test_SimpleButton.Text = "Test"
        '
        'Tower_Light_Test_SimpleButton_LayoutControlItem
        '
        Me.Tower_Light_Test_SimpleButton_LayoutControlItem.Control = Me.Tower_Light_Test_SimpleButton
        Me.Tower_Light_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(255, 30)
        Me.Tower_Light_Test_SimpleButton_LayoutControlItem.Name = "Tower_Light_Test_SimpleButton_LayoutControlItem"
        Me.Tower_Light_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Tower_Light_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.Tower_Light_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Tower_Light_Root
        '
        Me.Tower_Light_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Tower_Light_Root.GroupBordersVisible = False
        Me.Tower_Light_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Tower_Light_Type_ComboBoxEdit_LayoutControlItem, Me.Tower_Light_PortName_ComboBoxEdit_LayoutControlItem, Me.Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem, Me.Tower_Light_Test_SimpleButton_LayoutControlItem})
        Me.Tower_Light_Root.Name = "Tower_Light_Root"
        Me.Tower_Light_Root.TextVisible = False
        '
        'Measure_Module_LayoutControl
        '
        Me.Measure_Module_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Measure_Module_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Measure_Module_LayoutControl.Name = "Measure_Module_LayoutControl"
        Me.Measure_Module_LayoutControl.Root = Me.Measure_Module_Root
        '
        'Measure_Module_Type_ComboBoxEdit
        '
        Me.Measure_Module_LayoutControl.Controls.Add(Me.Measure_Module_Type_ComboBoxEdit)
        Me.Measure_Module_Type_ComboBoxEdit.Name = "Measure_Module_Type_ComboBoxEdit"
        Me.Measure_Module_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Measure_Module_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        '
        'Measure_Module_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Measure_Module_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Measure_Module_Type_ComboBoxEdit
        Me.Measure_Module_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Measure_Module_Type_ComboBoxEdit_LayoutControlItem.Name = "Measure_Module_Type_ComboBoxEdit_LayoutControlItem"
        Me.Measure_Module_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Measure_Module_Type_ComboBoxEdit_LayoutControlItem.Text = "Type"
        Me.Measure_Module_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Measure_Module_PortName_ComboBoxEdit
        '
        Me.Measure_Module_LayoutControl.Controls.Add(Me.Measure_Module_PortName_ComboBoxEdit)
        Me.Measure_Module_PortName_ComboBoxEdit.Name = "Measure_Module_PortName_ComboBoxEdit"
        Me.Measure_Module_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.Measure_Module_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Measure_Module_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.Measure_Module_PortName_ComboBoxEdit
        Me.Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Name = "Measure_Module_PortName_ComboBoxEdit_LayoutControlItem"
        Me.Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.Text = "Port name"
        Me.Measure_Module_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Measure_Module_Test_SimpleButton
        '
        Me.Measure_Module_LayoutControl.Controls.Add(Me.Measure_Module_Test_SimpleButton)
        Me.Measure_Module_Test_SimpleButton.Name = "Measure_Module_Test_SimpleButton"
        Me.Measure_Module_Test_SimpleButton.Text = "Test"
        '
        'Measure_Module_Test_SimpleButton_LayoutControlItem
        '
        Me.Measure_Module_Test_SimpleButton_LayoutControlItem.Control = Me.Measure_Module_Test_SimpleButton
        Me.Measure_Module_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Measure_Module_Test_SimpleButton_LayoutControlItem.Name = "Measure_Module_Test_SimpleButton_LayoutControlItem"
        Me.Measure_Module_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Measure_Module_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.Measure_Module_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Measure_Module_Root
        '
        Me.Measure_Module_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Measure_Module_Root.GroupBordersVisible = False
        Me.Measure_Module_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Measure_Module_Type_ComboBoxEdit_LayoutControlItem, Me.Measure_Module_PortName_ComboBoxEdit_LayoutControlItem, Me.Measure_Module_Test_SimpleButton_LayoutControlItem})
        Me.Measure_Module_Root.Name = "Measure_Module_Root"
        Me.Measure_Module_Root.TextVisible = False
        '
        'Socket_Tray_LayoutControl
        '
        Me.Socket_Tray_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Socket_Tray_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Socket_Tray_LayoutControl.Name = "Socket_Tray_LayoutControl"
        Me.Socket_Tray_LayoutControl.Root = Me.Socket_Tray_Root
        '
        'Socket_Tray_Type_ComboBoxEdit
        '
        Me.Socket_Tray_LayoutControl.Controls.Add(Me.Socket_Tray_Type_ComboBoxEdit)
        Me.Socket_Tray_Type_ComboBoxEdit.Name = "Socket_Tray_Type_ComboBoxEdit"
        Me.Socket_Tray_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Socket_Tray_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo) With {.Tag = 1}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis) With {.Tag = 2}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Tag = 3}})
        '
        'Socket_Tray_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Socket_Tray_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Socket_Tray_Type_ComboBoxEdit
        Me.Socket_Tray_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Socket_Tray_Type_ComboBoxEdit_LayoutControlItem.Name = "Socket_Tray_Type_ComboBoxEdit_LayoutControlItem"
        Me.Socket_Tray_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Socket_Tray_Type_ComboBoxEdit_LayoutControlItem.Text = "Type"
        Me.Socket_Tray_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Socket_Tray_PortName_ComboBoxEdit
        '
        Me.Socket_Tray_LayoutControl.Controls.Add(Me.Socket_Tray_PortName_ComboBoxEdit)
        Me.Socket_Tray_PortName_ComboBoxEdit.Name = "Socket_Tray_PortName_ComboBoxEdit"
        Me.Socket_Tray_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.Socket_Tray_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.Socket_Tray_PortName_ComboBoxEdit
        Me.Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Name = "Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem"
        Me.Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.Text = "Port name"
        Me.Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Socket_Tray_Test_SimpleButton
        '
        Me.Socket_Tray_LayoutControl.Controls.Add(Me.Socket_Tray_Test_SimpleButton)
        Me.Socket_Tray_Test_SimpleButton.Name = "Socket_Tray_Test_SimpleButton"
        Me.Socket_Tray_Test_SimpleButton.Text = "Test"
        '
        'Socket_Tray_Test_SimpleButton_LayoutControlItem
        '
        Me.Socket_Tray_Test_SimpleButton_LayoutControlItem.Control = Me.Socket_Tray_Test_SimpleButton
        Me.Socket_Tray_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Socket_Tray_Test_SimpleButton_LayoutControlItem.Name = "Socket_Tray_Test_SimpleButton_LayoutControlItem"
        Me.Socket_Tray_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Socket_Tray_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.Socket_Tray_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Socket_Tray_Root
        '
        Me.Socket_Tray_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Socket_Tray_Root.GroupBordersVisible = False
        Me.Socket_Tray_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Socket_Tray_Type_ComboBoxEdit_LayoutControlItem, Me.Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem, Me.Socket_Tray_Test_SimpleButton_LayoutControlItem})
        Me.Socket_Tray_Root.Name = "Socket_Tray_Root"
        Me.Socket_Tray_Root.TextVisible = False
        '
        'ASD_LayoutControl
        '
        Me.ASD_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ASD_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.ASD_LayoutControl.Name = "ASD_LayoutControl"
        Me.ASD_LayoutControl.Root = Me.ASD_Root
        '
        'ASD_Type_ComboBoxEdit
        '
        Me.ASD_LayoutControl.Controls.Add(Me.ASD_Type_ComboBoxEdit)
        Me.ASD_Type_ComboBoxEdit.Name = "ASD_Type_ComboBoxEdit"
        Me.ASD_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.ASD_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo) With {.Tag = 1}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Tag = 2}})
        '
        'ASD_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.ASD_Type_ComboBoxEdit_LayoutControlItem.Control = Me.ASD_Type_ComboBoxEdit
        Me.ASD_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ASD_Type_ComboBoxEdit_LayoutControlItem.Name = "ASD_Type_ComboBoxEdit_LayoutControlItem"
        Me.ASD_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.ASD_Type_ComboBoxEdit_LayoutControlItem.Text = "Type"
        Me.ASD_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'ASD_PortName_ComboBoxEdit
        '
        Me.ASD_LayoutControl.Controls.Add(Me.ASD_PortName_ComboBoxEdit)
        Me.ASD_PortName_ComboBoxEdit.Name = "ASD_PortName_ComboBoxEdit"
        Me.ASD_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.ASD_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'ASD_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.ASD_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.ASD_PortName_ComboBoxEdit
        Me.ASD_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.ASD_PortName_ComboBoxEdit_LayoutControlItem.Name = "ASD_PortName_ComboBoxEdit_LayoutControlItem"
        Me.ASD_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.ASD_PortName_ComboBoxEdit_LayoutControlItem.Text = "Port name"
        Me.ASD_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'ASD_IP_TextEdit
        '
        Me.ASD_LayoutControl.Controls.Add(Me.ASD_IP_TextEdit)
        Me.ASD_IP_TextEdit.Name = "ASD_IP_TextEdit"
        '
        'ASD_IP_TextEdit_LayoutControlItem
        '
        Me.ASD_IP_TextEdit_LayoutControlItem.Control = Me.ASD_IP_TextEdit
        Me.ASD_IP_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.ASD_IP_TextEdit_LayoutControlItem.Name = "ASD_IP_TextEdit_LayoutControlItem"
        Me.ASD_IP_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.ASD_IP_TextEdit_LayoutControlItem.Text = "IP address"
        Me.ASD_IP_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'ASD_Test_SimpleButton
        '
        Me.ASD_LayoutControl.Controls.Add(Me.ASD_Test_SimpleButton)
        Me.ASD_Test_SimpleButton.Name = "ASD_Test_SimpleButton"
        Me.ASD_Test_SimpleButton.Text = "Test"
        '
        'ASD_Test_SimpleButton_LayoutControlItem
        '
        Me.ASD_Test_SimpleButton_LayoutControlItem.Control = Me.ASD_Test_SimpleButton
        Me.ASD_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(255, 30)
        Me.ASD_Test_SimpleButton_LayoutControlItem.Name = "ASD_Test_SimpleButton_LayoutControlItem"
        Me.ASD_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.ASD_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.ASD_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'ASD_Root
        '
        Me.ASD_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.ASD_Root.GroupBordersVisible = False
        Me.ASD_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ASD_Type_ComboBoxEdit_LayoutControlItem, Me.ASD_PortName_ComboBoxEdit_LayoutControlItem, Me.ASD_IP_TextEdit_LayoutControlItem, Me.ASD_Test_SimpleButton_LayoutControlItem})
        Me.ASD_Root.Name = "ASD_Root"
        Me.ASD_Root.TextVisible = False
        '
        'Vision_LayoutControl
        '
        Me.Vision_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Vision_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Vision_LayoutControl.Name = "Vision_LayoutControl"
        Me.Vision_LayoutControl.Root = Me.Vision_Root
        '
        'Vision_Type_ComboBoxEdit
        '
        Me.Vision_LayoutControl.Controls.Add(Me.Vision_Type_ComboBoxEdit)
        Me.Vision_Type_ComboBoxEdit.Name = "Vision_Type_ComboBoxEdit"
        Me.Vision_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0"})
        Me.Vision_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo) With {.Tag = 1}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Tag = 2}})
        '
        'Vision_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Vision_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Vision_Type_ComboBoxEdit
        Me.Vision_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Vision_Type_ComboBoxEdit_LayoutControlItem.Name = "Vision_Type_ComboBoxEdit_LayoutControlItem"
        Me.Vision_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Vision_Type_ComboBoxEdit_LayoutControlItem.Text = "Type"
        Me.Vision_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Vision_IP_TextEdit
        '
        Me.Vision_LayoutControl.Controls.Add(Me.Vision_IP_TextEdit)
        Me.Vision_IP_TextEdit.Name = "Vision_IP_TextEdit"
        '
        'Vision_IP_TextEdit_LayoutControlItem
        '
        Me.Vision_IP_TextEdit_LayoutControlItem.Control = Me.Vision_IP_TextEdit
        Me.Vision_IP_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.Vision_IP_TextEdit_LayoutControlItem.Name = "Vision_IP_TextEdit_LayoutControlItem"
        Me.Vision_IP_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Vision_IP_TextEdit_LayoutControlItem.Text = "IP address"
        Me.Vision_IP_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Vision_Test_SimpleButton
        '
        Me.Vision_LayoutControl.Controls.Add(Me.Vision_Test_SimpleButton)
        Me.Vision_Test_SimpleButton.Name = "Vision_Test_SimpleButton"
        Me.Vision_Test_SimpleButton.Text = "Test"
        '
        'Vision_Test_SimpleButton_LayoutControlItem
        '
        Me.Vision_Test_SimpleButton_LayoutControlItem.Control = Me.Vision_Test_SimpleButton
        Me.Vision_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Vision_Test_SimpleButton_LayoutControlItem.Name = "Vision_Test_SimpleButton_LayoutControlItem"
        Me.Vision_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Vision_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.Vision_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Vision_Root
        '
        Me.Vision_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Vision_Root.GroupBordersVisible = False
        Me.Vision_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Vision_Type_ComboBoxEdit_LayoutControlItem, Me.Vision_IP_TextEdit_LayoutControlItem, Me.Vision_Test_SimpleButton_LayoutControlItem})
        Me.Vision_Root.Name = "Vision_Root"
        Me.Vision_Root.TextVisible = False
        '
        'Audio_LayoutControl
        '
        Me.Audio_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Audio_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Audio_LayoutControl.Name = "Audio_LayoutControl"
        Me.Audio_LayoutControl.Root = Me.Audio_Root
        '
        'Audio_Type_ComboBoxEdit
        '
        Me.Audio_LayoutControl.Controls.Add(Me.Audio_Type_ComboBoxEdit)
        Me.Audio_Type_ComboBoxEdit.Name = "Audio_Type_ComboBoxEdit"
        Me.Audio_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Audio_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo) With {.Tag = 0}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Tag = 2}})
        '
        'Audio_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Audio_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Audio_Type_ComboBoxEdit
        Me.Audio_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Audio_Type_ComboBoxEdit_LayoutControlItem.Name = "Audio_Type_ComboBoxEdit_LayoutControlItem"
        Me.Audio_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Audio_Type_ComboBoxEdit_LayoutControlItem.Text = "Type"
        Me.Audio_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Audio_PortName_ComboBoxEdit
        '
        Me.Audio_LayoutControl.Controls.Add(Me.Audio_PortName_ComboBoxEdit)
        Me.Audio_PortName_ComboBoxEdit.Name = "Audio_PortName_ComboBoxEdit"
        Me.Audio_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.Audio_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Audio_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.Audio_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.Audio_PortName_ComboBoxEdit
        Me.Audio_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(255, 0)
        Me.Audio_PortName_ComboBoxEdit_LayoutControlItem.Name = "Audio_PortName_ComboBoxEdit_LayoutControlItem"
        Me.Audio_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Audio_PortName_ComboBoxEdit_LayoutControlItem.Text = "Port name"
        Me.Audio_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Audio_Test_SimpleButton
        '
        Me.Audio_LayoutControl.Controls.Add(Me.Audio_Test_SimpleButton)
        Me.Audio_Test_SimpleButton.Name = "Audio_Test_SimpleButton"
        Me.Audio_Test_SimpleButton.Text = "Test"
        '
        'Audio_Test_SimpleButton_LayoutControlItem
        '
        Me.Audio_Test_SimpleButton_LayoutControlItem.Control = Me.Audio_Test_SimpleButton
        Me.Audio_Test_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Audio_Test_SimpleButton_LayoutControlItem.Name = "Audio_Test_SimpleButton_LayoutControlItem"
        Me.Audio_Test_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(250, 30)
        Me.Audio_Test_SimpleButton_LayoutControlItem.Text = "Test"
        Me.Audio_Test_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Audio_Root
        '
        Me.Audio_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Audio_Root.GroupBordersVisible = False
        Me.Audio_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Audio_Type_ComboBoxEdit_LayoutControlItem, Me.Audio_PortName_ComboBoxEdit_LayoutControlItem, Me.Audio_Test_SimpleButton_LayoutControlItem})
        Me.Audio_Root.Name = "Audio_Root"
        Me.Audio_Root.TextVisible = False
        '
        'Tool_Starting_Conditions_PopupControlContainer_LayoutControl
        '
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl.Name = "Tool_Starting_Conditions_PopupControlContainer_LayoutControl"
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl.Root = Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup
        '
        'Tool_Starting_Conditions_Data_GridControl
        '
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl.Controls.Add(Me.Tool_Starting_Conditions_Data_GridControl)
        Me.Tool_Starting_Conditions_Data_GridControl.Name = "Tool_Starting_Conditions_Data_GridControl"
        '
        'Tool_Starting_Conditions_GridControl_LayoutControlItem
        '
        Me.Tool_Starting_Conditions_GridControl_LayoutControlItem.Control = Me.Tool_Starting_Conditions_Data_GridControl
        Me.Tool_Starting_Conditions_GridControl_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Tool_Starting_Conditions_GridControl_LayoutControlItem.Name = "Tool_Starting_Conditions_GridControl_LayoutControlItem"
        Me.Tool_Starting_Conditions_GridControl_LayoutControlItem.Size = New System.Drawing.Size(300, 150)
        Me.Tool_Starting_Conditions_GridControl_LayoutControlItem.Text = ""
        Me.Tool_Starting_Conditions_GridControl_LayoutControlItem.TextVisible = False
        '
        'Tool_Starting_Conditions_Add_SimpleButton
        '
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl.Controls.Add(Me.Tool_Starting_Conditions_Add_SimpleButton)
        Me.Tool_Starting_Conditions_Add_SimpleButton.Name = "Tool_Starting_Conditions_Add_SimpleButton"
        Me.Tool_Starting_Conditions_Add_SimpleButton.Text = "Add"
        '
        'Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem
        '
        Me.Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem.Control = Me.Tool_Starting_Conditions_Add_SimpleButton
        Me.Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem.Name = "Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem"
        Me.Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(150, 30)
        Me.Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem.Text = "Add"
        Me.Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Tool_Starting_Conditions_Delete_SimpleButton
        '
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl.Controls.Add(Me.Tool_Starting_Conditions_Delete_SimpleButton)
        Me.Tool_Starting_Conditions_Delete_SimpleButton.Name = "Tool_Starting_Conditions_Delete_SimpleButton"
        Me.Tool_Starting_Conditions_Delete_SimpleButton.Text = "Delete"
        '
        'Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem
        '
        Me.Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem.Control = Me.Tool_Starting_Conditions_Delete_SimpleButton
        Me.Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(150, 150)
        Me.Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem.Name = "Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem"
        Me.Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(150, 30)
        Me.Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem.Text = "Delete"
        Me.Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup
        '
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup.GroupBordersVisible = False
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Tool_Starting_Conditions_GridControl_LayoutControlItem, Me.Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem, Me.Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem})
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup.Name = "Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup"
        Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup.TextVisible = False
        '
        'Tool_Inpos_LayoutControl
        '
        Me.Tool_Inpos_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tool_Inpos_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Tool_Inpos_LayoutControl.Name = "Tool_Inpos_LayoutControl"
        Me.Tool_Inpos_LayoutControl.Root = Me.Tool_Inpos_Root
        '
        'Tool_Inpos_IO_Box_ComboBoxEdit
        '
        Me.Tool_Inpos_LayoutControl.Controls.Add(Me.Tool_Inpos_IO_Box_ComboBoxEdit)
        Me.Tool_Inpos_IO_Box_ComboBoxEdit.Name = "Tool_Inpos_IO_Box_ComboBoxEdit"
        Me.Tool_Inpos_IO_Box_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Inpos_IO_Box_ComboBoxEdit
        Me.Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem.Name = "Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(310, 30)
        Me.Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem.Text = "IO box"
        Me.Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Inpos_Module_ComboBoxEdit
        '
        Me.Tool_Inpos_LayoutControl.Controls.Add(Me.Tool_Inpos_Module_ComboBoxEdit)
        Me.Tool_Inpos_Module_ComboBoxEdit.Name = "Tool_Inpos_Module_ComboBoxEdit"
        Me.Tool_Inpos_Module_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Inpos_Module_ComboBoxEdit
        Me.Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem.Name = "Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(310, 30)
        Me.Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem.Text = "Module"
        Me.Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Inpos_Input_ComboBoxEdit
        '
        Me.Tool_Inpos_LayoutControl.Controls.Add(Me.Tool_Inpos_Input_ComboBoxEdit)
        Me.Tool_Inpos_Input_ComboBoxEdit.Name = "Tool_Inpos_Input_ComboBoxEdit"
        Me.Tool_Inpos_Input_ComboBoxEdit.Properties.Items.AddRange(New Object() {"", "Input 1", "Input 2", "Input 3", "Input 4", "Input 5", "Input 6", "Input 7", "Input 8"})
        Me.Tool_Inpos_Input_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Inpos_Input_ComboBoxEdit
        Me.Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem.Name = "Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(310, 30)
        Me.Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem.Text = "Input"
        Me.Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Inpos_Output_ComboBoxEdit
        '
        Me.Tool_Inpos_LayoutControl.Controls.Add(Me.Tool_Inpos_Output_ComboBoxEdit)
        Me.Tool_Inpos_Output_ComboBoxEdit.Name = "Tool_Inpos_Output_ComboBoxEdit"
        Me.Tool_Inpos_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"", "Output 1", "Output 2", "Output 3", "Output 4", "Output 5", "Output 6", "Output 7", "Output 8"})
        Me.Tool_Inpos_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Inpos_Output_ComboBoxEdit
        Me.Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem.Name = "Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(310, 30)
        Me.Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem.Text = "Output"
        Me.Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Inpos_Error_Output_ComboBoxEdit
        '
        Me.Tool_Inpos_LayoutControl.Controls.Add(Me.Tool_Inpos_Error_Output_ComboBoxEdit)
        Me.Tool_Inpos_Error_Output_ComboBoxEdit.Name = "Tool_Inpos_Error_Output_ComboBoxEdit"
        Me.Tool_Inpos_Error_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"", "Output 1", "Output 2", "Output 3", "Output 4", "Output 5", "Output 6", "Output 7", "Output 8"})
        Me.Tool_Inpos_Error_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Inpos_Error_Output_ComboBoxEdit
        Me.Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem.Name = "Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(310, 30)
        Me.Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem.Text = "Error output"
        Me.Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Inpos_Option_1_ComboBoxEdit
        '
        Me.Tool_Inpos_LayoutControl.Controls.Add(Me.Tool_Inpos_Option_1_ComboBoxEdit)
        Me.Tool_Inpos_Option_1_ComboBoxEdit.Name = "Tool_Inpos_Option_1_ComboBoxEdit"
        Me.Tool_Inpos_Option_1_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Tool_Inpos_Option_1_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Inpos_Option_1_ComboBoxEdit
        Me.Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem.Name = "Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(310, 30)
        Me.Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem.Text = "Option 1"
        Me.Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Inpos_Option_2_ComboBoxEdit
        '
        Me.Tool_Inpos_LayoutControl.Controls.Add(Me.Tool_Inpos_Option_2_ComboBoxEdit)
        Me.Tool_Inpos_Option_2_ComboBoxEdit.Name = "Tool_Inpos_Option_2_ComboBoxEdit"
        Me.Tool_Inpos_Option_2_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Tool_Inpos_Option_2_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Inpos_Option_2_ComboBoxEdit
        Me.Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 180)
        Me.Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem.Name = "Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(310, 30)
        Me.Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem.Text = "Option 2"
        Me.Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Length_SpinEdit
        '
        Me.Tool_Inpos_LayoutControl.Controls.Add(Me.Tool_Length_SpinEdit)
        Me.Tool_Length_SpinEdit.Name = "Tool_Length_SpinEdit"
        Me.Tool_Length_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Tool_Length_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        '
        'Tool_Length_SpinEdit_LayoutControlItem
        '
        Me.Tool_Length_SpinEdit_LayoutControlItem.Control = Me.Tool_Length_SpinEdit
        Me.Tool_Length_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.Tool_Length_SpinEdit_LayoutControlItem.Name = "Tool_Length_SpinEdit_LayoutControlItem"
        Me.Tool_Length_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(310, 30)
        Me.Tool_Length_SpinEdit_LayoutControlItem.Text = "Length"
        Me.Tool_Length_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Width_SpinEdit
        '
        Me.Tool_Inpos_LayoutControl.Controls.Add(Me.Tool_Width_SpinEdit)
        Me.Tool_Width_SpinEdit.Name = "Tool_Width_SpinEdit"
        Me.Tool_Width_SpinEdit.Properties.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Tool_Width_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        '
        'Tool_Width_SpinEdit_LayoutControlItem
        '
        Me.Tool_Width_SpinEdit_LayoutControlItem.Control = Me.Tool_Width_SpinEdit
        Me.Tool_Width_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 240)
        Me.Tool_Width_SpinEdit_LayoutControlItem.Name = "Tool_Width_SpinEdit_LayoutControlItem"
        Me.Tool_Width_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(310, 30)
        Me.Tool_Width_SpinEdit_LayoutControlItem.Text = "Width"
        Me.Tool_Width_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Inpos_Message_MemoEdit
        '
        Me.Tool_Inpos_LayoutControl.Controls.Add(Me.Tool_Inpos_Message_MemoEdit)
        Me.Tool_Inpos_Message_MemoEdit.Name = "Tool_Inpos_Message_MemoEdit"
        '
        'Tool_Inpos_Message_MemoEdit_LayoutControlItem
        '
        Me.Tool_Inpos_Message_MemoEdit_LayoutControlItem.Control = Me.Tool_Inpos_Message_MemoEdit
        Me.Tool_Inpos_Message_MemoEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 270)
        Me.Tool_Inpos_Message_MemoEdit_LayoutControlItem.Name = "Tool_Inpos_Message_MemoEdit_LayoutControlItem"
        Me.Tool_Inpos_Message_MemoEdit_LayoutControlItem.Size = New System.Drawing.Size(310, 60)
        Me.Tool_Inpos_Message_MemoEdit_LayoutControlItem.Text = "Message"
        Me.Tool_Inpos_Message_MemoEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Tool_Inpos_Root
        '
        Me.Tool_Inpos_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Tool_Inpos_Root.GroupBordersVisible = False
        Me.Tool_Inpos_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem, Me.Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem, Me.Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem, Me.Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem, Me.Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem, Me.Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem, Me.Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem, Me.Tool_Length_SpinEdit_LayoutControlItem, Me.Tool_Width_SpinEdit_LayoutControlItem, Me.Tool_Inpos_Message_MemoEdit_LayoutControlItem})
        Me.Tool_Inpos_Root.Name = "Tool_Inpos_Root"
        Me.Tool_Inpos_Root.TextVisible = False
        '
        'Tool_NavigationPage
        '
        Me.Tool_NavigationPage.Caption = "Tool"
        Me.Tool_NavigationPage.Controls.Add(Me.Tool_LayoutControl)
        Me.Tool_NavigationPage.Name = "Tool_NavigationPage"
        '
        'Barcode_Scanner_NavigationPage
        '
        Me.Barcode_Scanner_NavigationPage.Caption = "Barcode Scanner"
        Me.Barcode_Scanner_NavigationPage.Controls.Add(Me.Barcode_Scanner_LayoutControl)
        Me.Barcode_Scanner_NavigationPage.Name = "Barcode_Scanner_NavigationPage"
        '
        'Card_Reader_NavigationPage
        '
        Me.Card_Reader_NavigationPage.Caption = "Card Reader"
        Me.Card_Reader_NavigationPage.Controls.Add(Me.Card_Reader_LayoutControl)
        Me.Card_Reader_NavigationPage.Name = "Card_Reader_NavigationPage"
        '
        'DIO_NavigationPage
        '
        Me.DIO_NavigationPage.Caption = "DIO"
        Me.DIO_NavigationPage.Controls.Add(Me.DIO_LayoutControl)
        Me.DIO_NavigationPage.Name = "DIO_NavigationPage"
        '
        'Protocol_Module_NavigationPage
        '
        Me.Protocol_Module_NavigationPage.Caption = "Protocol Module"
        Me.Protocol_Module_NavigationPage.Controls.Add(Me.Protocol_Module_LayoutControl)
        Me.Protocol_Module_NavigationPage.Name = "Protocol_Module_NavigationPage"
        '
        'Position_Module_NavigationPage
        '
        Me.Position_Module_NavigationPage.Caption = "Position Module"
        Me.Position_Module_NavigationPage.Controls.Add(Me.Position_Module_LayoutControl)
        Me.Position_Module_NavigationPage.Name = "Position_Module_NavigationPage"
        '
        'Tower_Light_NavigationPage
        '
        Me.Tower_Light_NavigationPage.Caption = "Tower Light"
        Me.Tower_Light_NavigationPage.Controls.Add(Me.Tower_Light_LayoutControl)
        Me.Tower_Light_NavigationPage.Name = "Tower_Light_NavigationPage"
        '
        'Measure_Module_NavigationPage
        '
        Me.Measure_Module_NavigationPage.Caption = "Measure Module"
        Me.Measure_Module_NavigationPage.Controls.Add(Me.Measure_Module_LayoutControl)
        Me.Measure_Module_NavigationPage.Name = "Measure_Module_NavigationPage"
        '
        'Socket_Tray_NavigationPage
        '
        Me.Socket_Tray_NavigationPage.Caption = "Socket Tray"
        Me.Socket_Tray_NavigationPage.Controls.Add(Me.Socket_Tray_LayoutControl)
        Me.Socket_Tray_NavigationPage.Name = "Socket_Tray_NavigationPage"
        '
        'ASD_NavigationPage
        '
        Me.ASD_NavigationPage.Caption = "ASD"
        Me.ASD_NavigationPage.Controls.Add(Me.ASD_LayoutControl)
        Me.ASD_NavigationPage.Name = "ASD_NavigationPage"
        '
        'Vision_NavigationPage
        '
        Me.Vision_NavigationPage.Caption = "Vision"
        Me.Vision_NavigationPage.Controls.Add(Me.Vision_LayoutControl)
        Me.Vision_NavigationPage.Name = "Vision_NavigationPage"
        '
        'Audio_NavigationPage
        '
        Me.Audio_NavigationPage.Caption = "Audio"
        Me.Audio_NavigationPage.Controls.Add(Me.Audio_LayoutControl)
        Me.Audio_NavigationPage.Name = "Audio_NavigationPage"
        '
        'Tool_Starting_Conditions_PopupControlContainer
        '
        Me.Tool_Starting_Conditions_PopupControlContainer.Controls.Add(Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl)
        Me.Tool_Starting_Conditions_PopupControlContainer.Name = "Tool_Starting_Conditions_PopupControlContainer"
        Me.Tool_Starting_Conditions_PopupControlContainer.Size = New System.Drawing.Size(330, 230)
        '
        'Tool_Inpos_PopupControlContainer
        '
        Me.Tool_Inpos_PopupControlContainer.Controls.Add(Me.Tool_Inpos_LayoutControl)
        Me.Tool_Inpos_PopupControlContainer.Name = "Tool_Inpos_PopupControlContainer"
        Me.Tool_Inpos_PopupControlContainer.Size = New System.Drawing.Size(340, 400)
        '
        'Tool_Starting_Conditions_Data_GridControl
        '
        Me.Tool_Starting_Conditions_Data_GridControl.MainView = Me.Tool_Starting_Conditions_GridView
        Me.Tool_Starting_Conditions_Data_GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Tool_Starting_Conditions_RepositoryItemComboBox})
        Me.Tool_Starting_Conditions_Data_GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Tool_Starting_Conditions_GridView})
        Me.Tool_Starting_Conditions_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Tool_Starting_Conditions_ID_GridColumn, Me.Tool_Starting_Conditions_Detail_GridColumn})
        Me.Tool_Starting_Conditions_GridView.GridControl = Me.Tool_Starting_Conditions_Data_GridControl
        Me.Tool_Starting_Conditions_GridView.Name = "Tool_Starting_Conditions_GridView"
        Me.Tool_Starting_Conditions_ID_GridColumn.Caption = "ID"
        Me.Tool_Starting_Conditions_ID_GridColumn.FieldName = "ID"
        Me.Tool_Starting_Conditions_ID_GridColumn.Name = "Tool_Starting_Conditions_ID_GridColumn"
        Me.Tool_Starting_Conditions_ID_GridColumn.Visible = True
        Me.Tool_Starting_Conditions_ID_GridColumn.VisibleIndex = 0
        Me.Tool_Starting_Conditions_Detail_GridColumn.Caption = "Criteria"
        Me.Tool_Starting_Conditions_Detail_GridColumn.ColumnEdit = Me.Tool_Starting_Conditions_RepositoryItemComboBox
        Me.Tool_Starting_Conditions_Detail_GridColumn.FieldName = "Criteria"
        Me.Tool_Starting_Conditions_Detail_GridColumn.Name = "Tool_Starting_Conditions_Detail_GridColumn"
        Me.Tool_Starting_Conditions_Detail_GridColumn.Visible = True
        Me.Tool_Starting_Conditions_Detail_GridColumn.VisibleIndex = 1
        Me.Tool_Starting_Conditions_RepositoryItemComboBox.Name = "Tool_Starting_Conditions_RepositoryItemComboBox"
        '
        'Device_Qty_SpinEdit: the count of tools the tool check allows (1 to 8)
        '
        Me.Device_Qty_SpinEdit.Name = "Device_Qty_SpinEdit"
        Me.Device_Qty_SpinEdit.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cbb_Main_Device_Setup_Product_Code.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.Tool_Connect_BackgroundWorker.WorkerSupportsCancellation = True
        '
        'Device_Settings_LayoutControl
        '
        Me.Device_Settings_LayoutControl.Controls.Add(Me.Device_Settings_NavigationFrame)
        Me.Device_Settings_LayoutControl.Controls.Add(Me.Confirm_SimpleButton)
        Me.Device_Settings_LayoutControl.Controls.Add(Me.Cancel_SimpleButton)
        Me.Device_Settings_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Device_Settings_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Device_Settings_LayoutControl.Name = "Device_Settings_LayoutControl"
        Me.Device_Settings_LayoutControl.Root = Me.Device_Settings_Root
        Me.Device_Settings_LayoutControl.Size = New System.Drawing.Size(560, 600)
        '
        'Device_Settings_NavigationFrame
        '
        Me.Device_Settings_NavigationFrame.Controls.AddRange(New System.Windows.Forms.Control() {Me.Tool_NavigationPage, Me.Barcode_Scanner_NavigationPage, Me.Card_Reader_NavigationPage, Me.DIO_NavigationPage, Me.Protocol_Module_NavigationPage, Me.Position_Module_NavigationPage, Me.Tower_Light_NavigationPage, Me.Measure_Module_NavigationPage, Me.Socket_Tray_NavigationPage, Me.ASD_NavigationPage, Me.Vision_NavigationPage, Me.Audio_NavigationPage})
        Me.Device_Settings_NavigationFrame.Name = "Device_Settings_NavigationFrame"
        Me.Device_Settings_NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.Tool_NavigationPage, Me.Barcode_Scanner_NavigationPage, Me.Card_Reader_NavigationPage, Me.DIO_NavigationPage, Me.Protocol_Module_NavigationPage, Me.Position_Module_NavigationPage, Me.Tower_Light_NavigationPage, Me.Measure_Module_NavigationPage, Me.Socket_Tray_NavigationPage, Me.ASD_NavigationPage, Me.Vision_NavigationPage, Me.Audio_NavigationPage})
        Me.Device_Settings_NavigationFrame.SelectedPage = Me.Tool_NavigationPage
        '
        'Confirm_SimpleButton
        '
        Me.Confirm_SimpleButton.Name = "Confirm_SimpleButton"
        Me.Confirm_SimpleButton.Text = "OK"
        '
        'Cancel_SimpleButton
        '
        Me.Cancel_SimpleButton.Name = "Cancel_SimpleButton"
        Me.Cancel_SimpleButton.Text = "Cancel"
        '
        'Device_Settings_NavigationFrame_LayoutControlItem
        '
        Me.Device_Settings_NavigationFrame_LayoutControlItem.Control = Me.Device_Settings_NavigationFrame
        Me.Device_Settings_NavigationFrame_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Device_Settings_NavigationFrame_LayoutControlItem.Name = "Device_Settings_NavigationFrame_LayoutControlItem"
        Me.Device_Settings_NavigationFrame_LayoutControlItem.Size = New System.Drawing.Size(530, 500)
        Me.Device_Settings_NavigationFrame_LayoutControlItem.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.Confirm_SimpleButton
        Me.LayoutControlItem1.Location = New System.Drawing.Point(270, 510)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(125, 40)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.Cancel_SimpleButton
        Me.LayoutControlItem2.Location = New System.Drawing.Point(405, 510)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(125, 40)
        Me.LayoutControlItem2.TextVisible = False
        '
        'Device_Settings_Root
        '
        Me.Device_Settings_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Device_Settings_Root.GroupBordersVisible = False
        Me.Device_Settings_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Device_Settings_NavigationFrame_LayoutControlItem, Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.Device_Settings_Root.Name = "Device_Settings_Root"
        Me.Device_Settings_Root.TextVisible = False
        '
        'Main_Device_Settings
        '
        Me.ClientSize = New System.Drawing.Size(560, 580)
        Me.Controls.Add(Me.Device_Settings_LayoutControl)
        Me.Controls.Add(Me.Tool_Starting_Conditions_PopupControlContainer)
        Me.Controls.Add(Me.Tool_Inpos_PopupControlContainer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main_Device_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.Tool_Starting_Conditions_RepositoryItemComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Starting_Conditions_GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Starting_Conditions_Data_GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Message_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Message_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Width_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Width_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Length_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Length_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Option_2_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Option_1_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Error_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Input_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Module_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_IO_Box_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Starting_Conditions_GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Starting_Conditions_PopupControlContainer_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vision_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vision_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vision_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vision_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vision_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vision_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vision_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Measure_Module_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Measure_Module_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Measure_Module_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Measure_Module_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Measure_Module_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Measure_Module_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Measure_Module_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Buzzer_Used_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Work_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_ControlPanel_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Error_Display_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Display_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Sensor_Count_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Sensor_Count_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_StopBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_StopBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_DataBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_DataBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Parity_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Parity_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Com_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_BaudRate_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_StopBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_DataBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_Parity_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_BaudRate_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_Input_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_Input_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_Input_Delay_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_Input_Delay_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIO_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Custom_ReadLine_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_ReadLine_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_StopBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_DataBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Parity_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Parity_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_BaudRate_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_BaudRate_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Port_Name_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Port_Type_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Reader_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Test_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Custom_ReadLine_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_ReadLine_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ethernet_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Read_Length_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Read_Start_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_StopBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_DataBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Parity_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_BaudRate_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Serial_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Scanner_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Test_Connect_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Socket_Settings_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Calibration_Settings_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Inpos_Settings_DropDownButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Starting_Conditions_DropDownButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IP_Address_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IP_Address_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Last_Tightening_ID_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ND_Receive_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ND_Send_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Retry_Count_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Retry_Count_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_NB_Number_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_NB_Number_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Module_Output_Select_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Module_Input_Select_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Bluetooth_Address_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TCP_IP_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TCP_IP_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Port_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Port_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_IP_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_IP_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_StopBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_StopBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_DataBit_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_DataBit_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_DataBits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_DataBits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Parity_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Parity_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_BaudRate_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_BaudRate_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Torque_Curve_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Tightening_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Enable_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_ID_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_ID_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Serial_No_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Serial_No_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Device_Settings_NavigationFrame_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Device_Settings_NavigationFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Device_Settings_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Device_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Device_Settings_LayoutControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tool_DataBit_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_DataBit_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TCP_IP_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TCP_IP_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_NB_Number_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_NB_Number_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Retry_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Retry_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ND_Send_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ND_Receive_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Last_Tightening_ID_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IP_Address_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IP_Address_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Serial_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Ethernet_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_Port_Type_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_Port_Name_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_BaudRate_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Com_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Com_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Starting_Conditions_Data_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents Tool_Inpos_IO_Box_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_IO_Box_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Inpos_Option_1_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_Option_1_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Inpos_Option_2_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_Option_2_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Length_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Length_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Tool_Width_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Width_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Card_Reader_DataBits_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Protocol_Module_PortName_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Position_Module_Work_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Device_Qty_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents dgv_Main_Device_Setup_Device_List As System.Windows.Forms.DataGridView
    Friend WithEvents cbb_Main_Device_Setup_Product_Code As DevExpress.XtraEditors.ComboBoxEdit

End Class
