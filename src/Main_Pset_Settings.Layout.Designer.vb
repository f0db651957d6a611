' Layout of Main_Pset_Settings: the controls that the code uses, one page per Pset type (01 to 07).
Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ASD_Selection_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Angle_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Apply_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Create_Pset_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Disable_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Enable_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Expansion_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Angle_Arm_Value_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Angle_Direction_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Angle_Unit_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Data13_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Data14_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Data16_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Hotspot_Data2_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Enable_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Hotspot_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Property10_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Property1_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Property2_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Property3_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Property4_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Property5_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Property6_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Property9_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Rotation_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Socket_Selection_PopupMenu As PopupMenu
    Friend WithEvents Hotspot_Tool_Pset_No_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Torque_Arm_Value_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Torque_Settings_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Torque_Settings_Unit_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Torque_Tolerance_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Type_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Last_Torque_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Nut_Hole_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Pset_Device_Name_Button As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Pset_DisplayMessage_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Hotspot_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Pset_Tool_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type01_ASD_Calibration_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type01_ASD_Selection_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type01_Background_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type01_Bolt_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Pset_Type01_Device_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type01_Device_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type01_Help_Document_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type01_Help_Video_Main_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type01_Help_Video_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type01_Hotspot_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Pset_Type01_IO_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Type01_Property0_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Pset_Type01_Property2_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type01_Property3_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type01_Property4_Button As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Pset_Type01_Property4_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type01_Property6_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type01_Pset_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Pset_Type01_Settings_TabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents Pset_Type01_Socket_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type01_Tool_Program_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type01_Trigger_Selection_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type02_Device_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type02_Socket_Name_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Pset_Type04_Device_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type04_Help_Video_OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Pset_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_from_DB_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Socket_Selection_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Soft_Guidance_Armed_Delay_Time_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SplitContainerControl1 As SplitContainerControl
    Friend WithEvents Thickness_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Selection_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Transient_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents UcEqpDatagridview1 As UcEqpDatagridview

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Store_Database_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Button_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Pset_Settings_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Pset_Type01_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type02_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type03_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type04_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type05_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type06_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type07_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.SplitContainerControl1 = New SplitContainerControl()
        Me.Pset_Type01_Overview_TreeList = New DevExpress.XtraTreeList.TreeList()
        Me.Pset_Type01_Overview_TreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.Pset_Type01_Settings_TabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Pset_Type01_Pset_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Pset_Type01_Hotspot_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Pset_Type01_Detail_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type01_Detail_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type02_Detail_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type02_Detail_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type03_Detail_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type03_Detail_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type04_Detail_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type04_Detail_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type05_Detail_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type05_Detail_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type06_Detail_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type06_Detail_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type07_Detail_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type07_Detail_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Hotspot_Detail_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Hotspot_Detail_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tool_Select_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Tool_Select_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ASD_Selection_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.ASD_Selection_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Socket_Selection_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Socket_Selection_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tool_Select_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.ASD_Selection_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Socket_Selection_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.ASD_Module_Selection_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ASD_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ASD_Channel_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ASD_Selection_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Apply_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Create_Pset_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Disable_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Enable_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_from_DB_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Angle_Rate_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Socket_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Hotspot_Socket_Selection_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Hotspot_Pset_ID_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Index_No_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Threshold_Torque_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Target_Torque_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Max_Torque_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Min_Torque_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Target_Angle_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Max_Angle_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Min_Angle_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Torque_Control_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Angle_Control_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Torque_Rate_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Starting_Condition_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Hotspot_Pset_Check_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Torque_Value_Unit_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Tool_Name_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Hotspot_Angle_Arm_Value_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Angle_Direction_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Angle_Unit_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Data13_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Data14_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Data16_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Hotspot_Data2_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Enable_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Hotspot_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Property10_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Property1_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Property2_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Property3_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Property4_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Property5_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Property6_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Property9_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Rotation_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Tool_Pset_No_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Torque_Arm_Value_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Torque_Settings_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Torque_Settings_Unit_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Torque_Tolerance_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Type_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Socket_Selection_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Soft_Guidance_Armed_Delay_Time_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Pset_Type01_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type01_Hotspot_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Pset_Type01_Hotspot_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type01_NG_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Pset_Type01_NG_Action_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type01_Position_Control_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type01_Device_Type_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type01_ASD_Selection_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Pset_Type01_Help_Video_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type01_Help_Document_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type01_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Type01_Multi_Tool_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Angle_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Expansion_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Device_Name_Button = New DevExpress.XtraEditors.DropDownButton()
        Me.Pset_DisplayMessage_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Hotspot_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Pset_Tool_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type01_ASD_Calibration_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type01_ASD_Selection_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type01_Background_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type01_Bolt_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Pset_Type01_Device_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type01_Device_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type01_Help_Document_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type01_Help_Video_Main_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type01_Help_Video_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type01_IO_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Type01_Property0_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Pset_Type01_Property2_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type01_Property3_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type01_Property4_Button = New DevExpress.XtraEditors.DropDownButton()
        Me.Pset_Type01_Property4_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type01_Property6_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type01_Socket_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type01_Tool_Program_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type01_Trigger_Selection_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Thickness_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Selection_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type02_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type02_Background_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type02_Confirm_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type02_Delay_TimeSpanEdit = New DevExpress.XtraEditors.TimeSpanEdit()
        Me.Pset_Type02_Help_Video_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type02_Help_Document_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type02_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Type02_Device_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type02_Socket_Name_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Pset_Type03_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type03_Background_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type03_Screen_Enter_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type03_Data_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type03_Barcode_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type03_Barcode_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type03_Device_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type03_Data_Check_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type03_Help_Document_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type03_Help_Video_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type03_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Type03_Data_Name_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type04_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type04_Background_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type04_Output_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type04_Device_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type04_Help_Document_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type04_Help_Video_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type04_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Type04_Device_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type05_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type05_Background_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type05_Device_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type05_Help_Document_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type05_Help_Video_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type05_IO_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type05_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Type05_IO_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type06_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type06_Background_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type06_Device_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type06_Help_Document_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type06_Help_Video_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type06_Pick_Light_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type06_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type07_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Type07_Device_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type07_Help_Document_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type07_Help_Video_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type07_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Type07_Vision_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type07_Vision_Save_Path_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type07_Vision_Start_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type07_Vision_Finish_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Pset_Type07_Vision_Start_Delay_TimeSpanEdit = New DevExpress.XtraEditors.TimeSpanEdit()
        Me.Pset_Type07_Vision_Finish_Delay_TimeSpanEdit = New DevExpress.XtraEditors.TimeSpanEdit()
        Me.Pset_Type07_Vision_Remote_Save_Path_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Pset_Type07_Vision_Delete_Interval_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Socket_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Socket_Reminder_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Selection_5_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Selection_6_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Selection_7_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Selection_8_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Selection_1_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Selection_2_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Selection_3_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Selection_4_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Display_Delay_Timer = New System.Timers.Timer()
        Me.Hotspot_Socket_Selection_PopupMenu = New PopupMenu()
        Me.Last_Torque_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Nut_Hole_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Pset_Help_Document_OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Pset_Help_Video_OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Pset_Node_Change_Delay_Timer = New System.Timers.Timer()
        Me.Pset_Type04_Help_Video_OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Transient_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.UcEqpDatagridview1 = New UcEqpDatagridview()
        Me.ASD_Module_Selection_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ASD_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Angle_Rate_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Socket_Selection_DropDownButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Pset_ID_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Index_No_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Threshold_Torque_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Target_Torque_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Max_Torque_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Min_Torque_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Target_Angle_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Max_Angle_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Min_Angle_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Torque_Control_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Angle_Control_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Torque_Rate_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Starting_Condition_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Pset_Check_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Torque_Value_Unit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Tool_Name_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Hotspot_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Hotspot_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_NG_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_NG_Action_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Position_Control_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Device_Type_DropDownButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_ASD_Selection_DropDownButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Help_Video_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Help_Document_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Display_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Multi_Tool_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type02_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type02_Background_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type02_Confirm_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type02_Delay_TimeSpanEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type02_Help_Video_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type02_Help_Document_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type02_Display_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Background_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Screen_Enter_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Data_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Barcode_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Barcode_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Device_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Data_Check_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Help_Document_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Help_Video_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Display_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Data_Name_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type04_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type04_Background_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type04_Output_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type04_Device_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type04_Help_Document_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type04_Help_Video_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type04_Display_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type05_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type05_Background_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type05_Device_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type05_Help_Document_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type05_Help_Video_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type05_IO_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type05_Display_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type05_IO_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type06_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type06_Background_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type06_Device_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type06_Help_Document_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type06_Help_Video_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type06_Pick_Light_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type06_Display_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Device_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Help_Document_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Help_Video_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Display_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Vision_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Vision_Save_Path_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Vision_Start_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Vision_Finish_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Vision_Start_Delay_TimeSpanEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Vision_Finish_Delay_TimeSpanEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Vision_Remote_Save_Path_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type07_Vision_Delete_Interval_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Reminder_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Selection_5_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Selection_6_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Selection_7_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Selection_8_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Selection_1_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Selection_2_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Selection_3_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Selection_4_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SuspendLayout()
        '
        'Button_PanelControl
        '
        Me.Button_PanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button_PanelControl.Size = New System.Drawing.Size(750, 44)
        Me.Create_Pset_ComboBoxEdit.Name = "Create_Pset_ComboBoxEdit"
        Me.Create_Pset_ComboBoxEdit.Visible = False
        Me.Create_Pset_ComboBoxEdit.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Create_Pset_ComboBoxEdit.Location = New System.Drawing.Point(8, 8)
        Me.Create_Pset_ComboBoxEdit.Size = New System.Drawing.Size(100, 28)
        Me.Button_PanelControl.Controls.Add(Me.Create_Pset_ComboBoxEdit)
        Me.Pset_from_DB_ComboBoxEdit.Name = "Pset_from_DB_ComboBoxEdit"
        Me.Pset_from_DB_ComboBoxEdit.Visible = False
        Me.Pset_from_DB_ComboBoxEdit.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Pset_from_DB_ComboBoxEdit.Location = New System.Drawing.Point(8, 8)
        Me.Pset_from_DB_ComboBoxEdit.Size = New System.Drawing.Size(100, 28)
        Me.Button_PanelControl.Controls.Add(Me.Pset_from_DB_ComboBoxEdit)
        Me.Apply_SimpleButton.Name = "Apply_SimpleButton"
        Me.Apply_SimpleButton.Visible = False
        Me.Apply_SimpleButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Apply_SimpleButton.Location = New System.Drawing.Point(8, 8)
        Me.Apply_SimpleButton.Size = New System.Drawing.Size(100, 28)
        Me.Button_PanelControl.Controls.Add(Me.Apply_SimpleButton)
        Me.Enable_SimpleButton.Name = "Enable_SimpleButton"
        Me.Enable_SimpleButton.Visible = False
        Me.Enable_SimpleButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Enable_SimpleButton.Location = New System.Drawing.Point(8, 8)
        Me.Enable_SimpleButton.Size = New System.Drawing.Size(100, 28)
        Me.Button_PanelControl.Controls.Add(Me.Enable_SimpleButton)
        Me.Disable_SimpleButton.Name = "Disable_SimpleButton"
        Me.Disable_SimpleButton.Visible = False
        Me.Disable_SimpleButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Disable_SimpleButton.Location = New System.Drawing.Point(8, 8)
        Me.Disable_SimpleButton.Size = New System.Drawing.Size(100, 28)
        Me.Button_PanelControl.Controls.Add(Me.Disable_SimpleButton)
        Me.Confirm_SimpleButton.Name = "Confirm_SimpleButton"
        Me.Confirm_SimpleButton.Text = "Confirm"
        Me.Confirm_SimpleButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Confirm_SimpleButton.Location = New System.Drawing.Point(520, 8)
        Me.Confirm_SimpleButton.Size = New System.Drawing.Size(100, 28)
        Me.Button_PanelControl.Controls.Add(Me.Confirm_SimpleButton)
        Me.Cancel_SimpleButton.Name = "Cancel_SimpleButton"
        Me.Cancel_SimpleButton.Text = "Cancel"
        Me.Cancel_SimpleButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Cancel_SimpleButton.Location = New System.Drawing.Point(630, 8)
        Me.Cancel_SimpleButton.Size = New System.Drawing.Size(100, 28)
        Me.Button_PanelControl.Controls.Add(Me.Cancel_SimpleButton)
        '
        'Pset_Settings_NavigationFrame: the page index is the Pset type (0 = type 01 ... 6 = type 07)
        '
        Me.Pset_Settings_NavigationFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Settings_NavigationFrame.Name = "Pset_Settings_NavigationFrame"
        Me.Pset_Settings_NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.Pset_Type01_Settings_NavigationPage, Me.Pset_Type02_Settings_NavigationPage, Me.Pset_Type03_Settings_NavigationPage, Me.Pset_Type04_Settings_NavigationPage, Me.Pset_Type05_Settings_NavigationPage, Me.Pset_Type06_Settings_NavigationPage, Me.Pset_Type07_Settings_NavigationPage})
        Me.Pset_Type01_Settings_NavigationPage.Name = "Pset_Type01_Settings_NavigationPage"
        Me.Pset_Type01_Settings_NavigationPage.Caption = "Pset Type01"
        Me.Pset_Type02_Settings_NavigationPage.Name = "Pset_Type02_Settings_NavigationPage"
        Me.Pset_Type02_Settings_NavigationPage.Caption = "Pset Type02"
        Me.Pset_Type03_Settings_NavigationPage.Name = "Pset_Type03_Settings_NavigationPage"
        Me.Pset_Type03_Settings_NavigationPage.Caption = "Pset Type03"
        Me.Pset_Type04_Settings_NavigationPage.Name = "Pset_Type04_Settings_NavigationPage"
        Me.Pset_Type04_Settings_NavigationPage.Caption = "Pset Type04"
        Me.Pset_Type05_Settings_NavigationPage.Name = "Pset_Type05_Settings_NavigationPage"
        Me.Pset_Type05_Settings_NavigationPage.Caption = "Pset Type05"
        Me.Pset_Type06_Settings_NavigationPage.Name = "Pset_Type06_Settings_NavigationPage"
        Me.Pset_Type06_Settings_NavigationPage.Caption = "Pset Type06"
        Me.Pset_Type07_Settings_NavigationPage.Name = "Pset_Type07_Settings_NavigationPage"
        Me.Pset_Type07_Settings_NavigationPage.Caption = "Pset Type07"
        '
        'Type 01: hotspot overview tree on the left, Pset and hotspot data tabs on the right
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.Pset_Type01_Settings_NavigationPage.Controls.Add(Me.SplitContainerControl1)
        Me.Pset_Type01_Overview_TreeListColumn.Name = "Pset_Type01_Overview_TreeListColumn"
        Me.Pset_Type01_Overview_TreeListColumn.Caption = "Pset"
        Me.Pset_Type01_Overview_TreeListColumn.VisibleIndex = 0
        Me.Pset_Type01_Overview_TreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.Pset_Type01_Overview_TreeListColumn})
        Me.Pset_Type01_Overview_TreeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type01_Overview_TreeList.Name = "Pset_Type01_Overview_TreeList"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Pset_Type01_Overview_TreeList)
        Me.Pset_Type01_Settings_TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type01_Settings_TabControl.Name = "Pset_Type01_Settings_TabControl"
        Me.Pset_Type01_Pset_XtraTabPage.Text = "Pset"
        Me.Pset_Type01_Hotspot_XtraTabPage.Text = "Hotspot"
        Me.Pset_Type01_Settings_TabControl.TabPages.Add(Me.Pset_Type01_Pset_XtraTabPage)
        Me.Pset_Type01_Settings_TabControl.TabPages.Add(Me.Pset_Type01_Hotspot_XtraTabPage)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Pset_Type01_Settings_TabControl)
        '
        'Pset_Type01_Detail_Data_LayoutControl
        '
        Me.Pset_Type01_Detail_Data_LayoutControl.BeginUpdate()
        Me.Pset_Type01_Detail_Data_LayoutControl.Name = "Pset_Type01_Detail_Data_LayoutControl"
        Me.Pset_Type01_Detail_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type01_Detail_Data_LayoutControl.AutoScroll = True
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.TextVisible = False
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Name = "Pset_Type01_Detail_Data_LayoutControlGroup"
        Me.Pset_Type01_Detail_Data_LayoutControl.Root = Me.Pset_Type01_Detail_Data_LayoutControlGroup
        Me.Pset_Type01_Name_TextEdit.Name = "Pset_Type01_Name_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Name_TextEdit)
        Me.Pset_Type01_Name_TextEdit_LayoutControlItem.Control = Me.Pset_Type01_Name_TextEdit
        Me.Pset_Type01_Name_TextEdit_LayoutControlItem.Name = "Pset_Type01_Name_TextEdit_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_Name_TextEdit_LayoutControlItem)
        With Me.Pset_Type01_Name_TextEdit_LayoutControlItem
            .Text = "Name"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Hotspot_Count_SpinEdit.Name = "Pset_Type01_Hotspot_Count_SpinEdit"
        Me.Pset_Type01_Hotspot_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Pset_Type01_Hotspot_Count_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Hotspot_Count_SpinEdit)
        Me.Pset_Type01_Hotspot_Count_SpinEdit_LayoutControlItem.Control = Me.Pset_Type01_Hotspot_Count_SpinEdit
        Me.Pset_Type01_Hotspot_Count_SpinEdit_LayoutControlItem.Name = "Pset_Type01_Hotspot_Count_SpinEdit_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_Hotspot_Count_SpinEdit_LayoutControlItem)
        With Me.Pset_Type01_Hotspot_Count_SpinEdit_LayoutControlItem
            .Text = "Count"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Hotspot_Settings_SimpleButton.Name = "Pset_Type01_Hotspot_Settings_SimpleButton"
        Me.Pset_Type01_Hotspot_Settings_SimpleButton.Text = "Settings"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Hotspot_Settings_SimpleButton)
        Me.Pset_Type01_Hotspot_Settings_SimpleButton_LayoutControlItem.Control = Me.Pset_Type01_Hotspot_Settings_SimpleButton
        Me.Pset_Type01_Hotspot_Settings_SimpleButton_LayoutControlItem.Name = "Pset_Type01_Hotspot_Settings_SimpleButton_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_Hotspot_Settings_SimpleButton_LayoutControlItem)
        With Me.Pset_Type01_Hotspot_Settings_SimpleButton_LayoutControlItem
            .Text = "Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 64)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_NG_Count_SpinEdit.Name = "Pset_Type01_NG_Count_SpinEdit"
        Me.Pset_Type01_NG_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Pset_Type01_NG_Count_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_NG_Count_SpinEdit)
        Me.Pset_Type01_NG_Count_SpinEdit_LayoutControlItem.Control = Me.Pset_Type01_NG_Count_SpinEdit
        Me.Pset_Type01_NG_Count_SpinEdit_LayoutControlItem.Name = "Pset_Type01_NG_Count_SpinEdit_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_NG_Count_SpinEdit_LayoutControlItem)
        With Me.Pset_Type01_NG_Count_SpinEdit_LayoutControlItem
            .Text = "NG Count"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 96)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_NG_Action_ComboBoxEdit.Name = "Pset_Type01_NG_Action_ComboBoxEdit"
        Me.Pset_Type01_NG_Action_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_NG_Action_ComboBoxEdit)
        Me.Pset_Type01_NG_Action_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type01_NG_Action_ComboBoxEdit
        Me.Pset_Type01_NG_Action_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type01_NG_Action_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_NG_Action_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type01_NG_Action_ComboBoxEdit_LayoutControlItem
            .Text = "NG Action"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 128)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Position_Control_ComboBoxEdit.Name = "Pset_Type01_Position_Control_ComboBoxEdit"
        Me.Pset_Type01_Position_Control_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Position_Control_ComboBoxEdit)
        Me.Pset_Type01_Position_Control_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type01_Position_Control_ComboBoxEdit
        Me.Pset_Type01_Position_Control_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type01_Position_Control_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_Position_Control_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type01_Position_Control_ComboBoxEdit_LayoutControlItem
            .Text = "Position Control"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 160)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Device_Type_DropDownButton.Name = "Pset_Type01_Device_Type_DropDownButton"
        Me.Pset_Type01_Device_Type_DropDownButton.Text = "Device Type"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Device_Type_DropDownButton)
        Me.Pset_Type01_Device_Type_DropDownButton_LayoutControlItem.Control = Me.Pset_Type01_Device_Type_DropDownButton
        Me.Pset_Type01_Device_Type_DropDownButton_LayoutControlItem.Name = "Pset_Type01_Device_Type_DropDownButton_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_Device_Type_DropDownButton_LayoutControlItem)
        With Me.Pset_Type01_Device_Type_DropDownButton_LayoutControlItem
            .Text = "Device Type"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 192)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit.Name = "Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit"
        Me.Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit)
        Me.Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit
        Me.Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit_LayoutControlItem
            .Text = "Bolt Operation Mode"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 224)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_ASD_Selection_DropDownButton.Name = "Pset_Type01_ASD_Selection_DropDownButton"
        Me.Pset_Type01_ASD_Selection_DropDownButton.Text = "ASD Selection"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_ASD_Selection_DropDownButton)
        Me.Pset_Type01_ASD_Selection_DropDownButton_LayoutControlItem.Control = Me.Pset_Type01_ASD_Selection_DropDownButton
        Me.Pset_Type01_ASD_Selection_DropDownButton_LayoutControlItem.Name = "Pset_Type01_ASD_Selection_DropDownButton_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_ASD_Selection_DropDownButton_LayoutControlItem)
        With Me.Pset_Type01_ASD_Selection_DropDownButton_LayoutControlItem
            .Text = "ASD Selection"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 256)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Help_Video_ButtonEdit.Name = "Pset_Type01_Help_Video_ButtonEdit"
        Me.Pset_Type01_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "0"})
        Me.Pset_Type01_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Help_Video_ButtonEdit)
        Me.Pset_Type01_Help_Video_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type01_Help_Video_ButtonEdit
        Me.Pset_Type01_Help_Video_ButtonEdit_LayoutControlItem.Name = "Pset_Type01_Help_Video_ButtonEdit_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_Help_Video_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type01_Help_Video_ButtonEdit_LayoutControlItem
            .Text = "Help Video"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 288)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Help_Document_ButtonEdit.Name = "Pset_Type01_Help_Document_ButtonEdit"
        Me.Pset_Type01_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "0"})
        Me.Pset_Type01_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Help_Document_ButtonEdit)
        Me.Pset_Type01_Help_Document_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type01_Help_Document_ButtonEdit
        Me.Pset_Type01_Help_Document_ButtonEdit_LayoutControlItem.Name = "Pset_Type01_Help_Document_ButtonEdit_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_Help_Document_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type01_Help_Document_ButtonEdit_LayoutControlItem
            .Text = "Help Document"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 320)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Display_Message_MemoEdit.Name = "Pset_Type01_Display_Message_MemoEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Display_Message_MemoEdit)
        Me.Pset_Type01_Display_Message_MemoEdit_LayoutControlItem.Control = Me.Pset_Type01_Display_Message_MemoEdit
        Me.Pset_Type01_Display_Message_MemoEdit_LayoutControlItem.Name = "Pset_Type01_Display_Message_MemoEdit_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_Display_Message_MemoEdit_LayoutControlItem)
        With Me.Pset_Type01_Display_Message_MemoEdit_LayoutControlItem
            .Text = "Display Message"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 352)
            .Size = New System.Drawing.Size(400, 70)
        End With
        Me.Pset_Type01_Multi_Tool_Mode_ComboBoxEdit.Name = "Pset_Type01_Multi_Tool_Mode_ComboBoxEdit"
        Me.Pset_Type01_Multi_Tool_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Multi_Tool_Mode_ComboBoxEdit)
        Me.Pset_Type01_Multi_Tool_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type01_Multi_Tool_Mode_ComboBoxEdit
        Me.Pset_Type01_Multi_Tool_Mode_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type01_Multi_Tool_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type01_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type01_Multi_Tool_Mode_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type01_Multi_Tool_Mode_ComboBoxEdit_LayoutControlItem
            .Text = "Multi Tool Mode"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 422)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Angle_TextEdit.Name = "Angle_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Angle_TextEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Angle", Me.Angle_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 454)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Expansion_TextEdit.Name = "Expansion_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Expansion_TextEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Expansion", Me.Expansion_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 486)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Device_Name_Button.Name = "Pset_Device_Name_Button"
        Me.Pset_Device_Name_Button.Text = "Device Name"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Device_Name_Button)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Device Name", Me.Pset_Device_Name_Button)
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 518)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_DisplayMessage_MemoEdit.Name = "Pset_DisplayMessage_MemoEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_DisplayMessage_MemoEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("DisplayMessage", Me.Pset_DisplayMessage_MemoEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 550)
            .Size = New System.Drawing.Size(400, 70)
        End With
        Me.Pset_Hotspot_Count_SpinEdit.Name = "Pset_Hotspot_Count_SpinEdit"
        Me.Pset_Hotspot_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Pset_Hotspot_Count_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Hotspot_Count_SpinEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Hotspot Count", Me.Pset_Hotspot_Count_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 620)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Tool_ComboBoxEdit.Name = "Pset_Tool_ComboBoxEdit"
        Me.Pset_Tool_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Tool_ComboBoxEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Tool", Me.Pset_Tool_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 652)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_ASD_Calibration_TextEdit.Name = "Pset_Type01_ASD_Calibration_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_ASD_Calibration_TextEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("ASD Calibration", Me.Pset_Type01_ASD_Calibration_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 684)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_ASD_Selection_TextEdit.Name = "Pset_Type01_ASD_Selection_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_ASD_Selection_TextEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("ASD Selection", Me.Pset_Type01_ASD_Selection_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 716)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Background_Settings_SimpleButton.Name = "Pset_Type01_Background_Settings_SimpleButton"
        Me.Pset_Type01_Background_Settings_SimpleButton.Text = "Background Settings"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Background_Settings_SimpleButton)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Background Settings", Me.Pset_Type01_Background_Settings_SimpleButton)
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 748)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Bolt_Count_SpinEdit.Name = "Pset_Type01_Bolt_Count_SpinEdit"
        Me.Pset_Type01_Bolt_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Pset_Type01_Bolt_Count_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Bolt_Count_SpinEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Bolt Count", Me.Pset_Type01_Bolt_Count_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 780)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Device_Select_ComboBoxEdit.Name = "Pset_Type01_Device_Select_ComboBoxEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Device_Select_ComboBoxEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Device Select", Me.Pset_Type01_Device_Select_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 812)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Device_Type_ComboBoxEdit.Name = "Pset_Type01_Device_Type_ComboBoxEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Device_Type_ComboBoxEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Device Type", Me.Pset_Type01_Device_Type_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 844)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Help_Document_TextEdit.Name = "Pset_Type01_Help_Document_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Help_Document_TextEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Help Document", Me.Pset_Type01_Help_Document_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 876)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Help_Video_Main_ButtonEdit.Name = "Pset_Type01_Help_Video_Main_ButtonEdit"
        Me.Pset_Type01_Help_Video_Main_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "0"})
        Me.Pset_Type01_Help_Video_Main_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Help_Video_Main_ButtonEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Help Video Main", Me.Pset_Type01_Help_Video_Main_ButtonEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 908)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Help_Video_TextEdit.Name = "Pset_Type01_Help_Video_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Help_Video_TextEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Help Video", Me.Pset_Type01_Help_Video_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 940)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_IO_Display_Message_MemoEdit.Name = "Pset_Type01_IO_Display_Message_MemoEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_IO_Display_Message_MemoEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("IO Display Message", Me.Pset_Type01_IO_Display_Message_MemoEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 972)
            .Size = New System.Drawing.Size(400, 70)
        End With
        Me.Pset_Type01_Property0_SpinEdit.Name = "Pset_Type01_Property0_SpinEdit"
        Me.Pset_Type01_Property0_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Pset_Type01_Property0_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Property0_SpinEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Property0", Me.Pset_Type01_Property0_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1042)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Property2_TextEdit.Name = "Pset_Type01_Property2_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Property2_TextEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Property2", Me.Pset_Type01_Property2_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1074)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Property3_ComboBoxEdit.Name = "Pset_Type01_Property3_ComboBoxEdit"
        Me.Pset_Type01_Property3_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Property3_ComboBoxEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Property3", Me.Pset_Type01_Property3_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1106)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Property4_Button.Name = "Pset_Type01_Property4_Button"
        Me.Pset_Type01_Property4_Button.Text = "Property4"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Property4_Button)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Property4", Me.Pset_Type01_Property4_Button)
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1138)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Property4_TextEdit.Name = "Pset_Type01_Property4_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Property4_TextEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Property4", Me.Pset_Type01_Property4_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1170)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Property6_ComboBoxEdit.Name = "Pset_Type01_Property6_ComboBoxEdit"
        Me.Pset_Type01_Property6_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Property6_ComboBoxEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Property6", Me.Pset_Type01_Property6_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1202)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Socket_Select_ComboBoxEdit.Name = "Pset_Type01_Socket_Select_ComboBoxEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Socket_Select_ComboBoxEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Socket Select", Me.Pset_Type01_Socket_Select_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1234)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Tool_Program_TextEdit.Name = "Pset_Type01_Tool_Program_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Tool_Program_TextEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Tool Program", Me.Pset_Type01_Tool_Program_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1266)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Trigger_Selection_ComboBoxEdit.Name = "Pset_Type01_Trigger_Selection_ComboBoxEdit"
        Me.Pset_Type01_Trigger_Selection_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type01_Trigger_Selection_ComboBoxEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Trigger Selection", Me.Pset_Type01_Trigger_Selection_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1298)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type_ComboBoxEdit.Name = "Pset_Type_ComboBoxEdit"
        Me.Pset_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type_ComboBoxEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Type", Me.Pset_Type_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1330)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Thickness_ComboBoxEdit.Name = "Thickness_ComboBoxEdit"
        Me.Thickness_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Thickness_ComboBoxEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Thickness", Me.Thickness_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1362)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Tool_Selection_TextEdit.Name = "Tool_Selection_TextEdit"
        Me.Pset_Type01_Detail_Data_LayoutControl.Controls.Add(Me.Tool_Selection_TextEdit)
        With Me.Pset_Type01_Detail_Data_LayoutControlGroup.AddItem("Tool Selection", Me.Tool_Selection_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1394)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Pset_XtraTabPage.Controls.Add(Me.Pset_Type01_Detail_Data_LayoutControl)
        Me.Pset_Type01_Detail_Data_LayoutControl.EndUpdate()
        '
        'Pset_Type02_Detail_Data_LayoutControl
        '
        Me.Pset_Type02_Detail_Data_LayoutControl.BeginUpdate()
        Me.Pset_Type02_Detail_Data_LayoutControl.Name = "Pset_Type02_Detail_Data_LayoutControl"
        Me.Pset_Type02_Detail_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type02_Detail_Data_LayoutControl.AutoScroll = True
        Me.Pset_Type02_Detail_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Pset_Type02_Detail_Data_LayoutControlGroup.TextVisible = False
        Me.Pset_Type02_Detail_Data_LayoutControlGroup.Name = "Pset_Type02_Detail_Data_LayoutControlGroup"
        Me.Pset_Type02_Detail_Data_LayoutControl.Root = Me.Pset_Type02_Detail_Data_LayoutControlGroup
        Me.Pset_Type02_Name_TextEdit.Name = "Pset_Type02_Name_TextEdit"
        Me.Pset_Type02_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type02_Name_TextEdit)
        Me.Pset_Type02_Name_TextEdit_LayoutControlItem.Control = Me.Pset_Type02_Name_TextEdit
        Me.Pset_Type02_Name_TextEdit_LayoutControlItem.Name = "Pset_Type02_Name_TextEdit_LayoutControlItem"
        Me.Pset_Type02_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type02_Name_TextEdit_LayoutControlItem)
        With Me.Pset_Type02_Name_TextEdit_LayoutControlItem
            .Text = "Name"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type02_Background_Settings_SimpleButton.Name = "Pset_Type02_Background_Settings_SimpleButton"
        Me.Pset_Type02_Background_Settings_SimpleButton.Text = "Background Settings"
        Me.Pset_Type02_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type02_Background_Settings_SimpleButton)
        Me.Pset_Type02_Background_Settings_SimpleButton_LayoutControlItem.Control = Me.Pset_Type02_Background_Settings_SimpleButton
        Me.Pset_Type02_Background_Settings_SimpleButton_LayoutControlItem.Name = "Pset_Type02_Background_Settings_SimpleButton_LayoutControlItem"
        Me.Pset_Type02_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type02_Background_Settings_SimpleButton_LayoutControlItem)
        With Me.Pset_Type02_Background_Settings_SimpleButton_LayoutControlItem
            .Text = "Background Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type02_Confirm_Type_ComboBoxEdit.Name = "Pset_Type02_Confirm_Type_ComboBoxEdit"
        ' The confirm types by the index the runtime reads (0 to 3); the socket dialog replaces them with socket names.
        Me.Pset_Type02_Confirm_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type02_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type02_Confirm_Type_ComboBoxEdit)
        Me.Pset_Type02_Confirm_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type02_Confirm_Type_ComboBoxEdit
        Me.Pset_Type02_Confirm_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type02_Confirm_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type02_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type02_Confirm_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type02_Confirm_Type_ComboBoxEdit_LayoutControlItem
            .Text = "Confirm Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type02_Delay_TimeSpanEdit.Name = "Pset_Type02_Delay_TimeSpanEdit"
        Me.Pset_Type02_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type02_Delay_TimeSpanEdit)
        Me.Pset_Type02_Delay_TimeSpanEdit_LayoutControlItem.Control = Me.Pset_Type02_Delay_TimeSpanEdit
        Me.Pset_Type02_Delay_TimeSpanEdit_LayoutControlItem.Name = "Pset_Type02_Delay_TimeSpanEdit_LayoutControlItem"
        Me.Pset_Type02_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type02_Delay_TimeSpanEdit_LayoutControlItem)
        With Me.Pset_Type02_Delay_TimeSpanEdit_LayoutControlItem
            .Text = "Delay"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type02_Help_Video_ButtonEdit.Name = "Pset_Type02_Help_Video_ButtonEdit"
        Me.Pset_Type02_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "0"})
        Me.Pset_Type02_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type02_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type02_Help_Video_ButtonEdit)
        Me.Pset_Type02_Help_Video_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type02_Help_Video_ButtonEdit
        Me.Pset_Type02_Help_Video_ButtonEdit_LayoutControlItem.Name = "Pset_Type02_Help_Video_ButtonEdit_LayoutControlItem"
        Me.Pset_Type02_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type02_Help_Video_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type02_Help_Video_ButtonEdit_LayoutControlItem
            .Text = "Help Video"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 64)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type02_Help_Document_ButtonEdit.Name = "Pset_Type02_Help_Document_ButtonEdit"
        Me.Pset_Type02_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "0"})
        Me.Pset_Type02_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type02_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type02_Help_Document_ButtonEdit)
        Me.Pset_Type02_Help_Document_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type02_Help_Document_ButtonEdit
        Me.Pset_Type02_Help_Document_ButtonEdit_LayoutControlItem.Name = "Pset_Type02_Help_Document_ButtonEdit_LayoutControlItem"
        Me.Pset_Type02_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type02_Help_Document_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type02_Help_Document_ButtonEdit_LayoutControlItem
            .Text = "Help Document"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 64)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type02_Display_Message_MemoEdit.Name = "Pset_Type02_Display_Message_MemoEdit"
        Me.Pset_Type02_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type02_Display_Message_MemoEdit)
        Me.Pset_Type02_Display_Message_MemoEdit_LayoutControlItem.Control = Me.Pset_Type02_Display_Message_MemoEdit
        Me.Pset_Type02_Display_Message_MemoEdit_LayoutControlItem.Name = "Pset_Type02_Display_Message_MemoEdit_LayoutControlItem"
        Me.Pset_Type02_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type02_Display_Message_MemoEdit_LayoutControlItem)
        With Me.Pset_Type02_Display_Message_MemoEdit_LayoutControlItem
            .Text = "Display Message"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 96)
            .Size = New System.Drawing.Size(680, 70)
        End With
        Me.Pset_Type02_Device_Name_TextEdit.Name = "Pset_Type02_Device_Name_TextEdit"
        Me.Pset_Type02_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type02_Device_Name_TextEdit)
        With Me.Pset_Type02_Detail_Data_LayoutControlGroup.AddItem("Device Name", Me.Pset_Type02_Device_Name_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 166)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type02_Socket_Name_LabelControl.Name = "Pset_Type02_Socket_Name_LabelControl"
        Me.Pset_Type02_Socket_Name_LabelControl.Text = "Socket Name"
        Me.Pset_Type02_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type02_Socket_Name_LabelControl)
        With Me.Pset_Type02_Detail_Data_LayoutControlGroup.AddItem("Socket Name", Me.Pset_Type02_Socket_Name_LabelControl)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 166)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type02_Settings_NavigationPage.Controls.Add(Me.Pset_Type02_Detail_Data_LayoutControl)
        Me.Pset_Type02_Detail_Data_LayoutControl.EndUpdate()
        '
        'Pset_Type03_Detail_Data_LayoutControl
        '
        Me.Pset_Type03_Detail_Data_LayoutControl.BeginUpdate()
        Me.Pset_Type03_Detail_Data_LayoutControl.Name = "Pset_Type03_Detail_Data_LayoutControl"
        Me.Pset_Type03_Detail_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type03_Detail_Data_LayoutControl.AutoScroll = True
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.TextVisible = False
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Name = "Pset_Type03_Detail_Data_LayoutControlGroup"
        Me.Pset_Type03_Detail_Data_LayoutControl.Root = Me.Pset_Type03_Detail_Data_LayoutControlGroup
        Me.Pset_Type03_Name_TextEdit.Name = "Pset_Type03_Name_TextEdit"
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Name_TextEdit)
        Me.Pset_Type03_Name_TextEdit_LayoutControlItem.Control = Me.Pset_Type03_Name_TextEdit
        Me.Pset_Type03_Name_TextEdit_LayoutControlItem.Name = "Pset_Type03_Name_TextEdit_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Name_TextEdit_LayoutControlItem)
        With Me.Pset_Type03_Name_TextEdit_LayoutControlItem
            .Text = "Name"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Background_Settings_SimpleButton.Name = "Pset_Type03_Background_Settings_SimpleButton"
        Me.Pset_Type03_Background_Settings_SimpleButton.Text = "Background Settings"
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Background_Settings_SimpleButton)
        Me.Pset_Type03_Background_Settings_SimpleButton_LayoutControlItem.Control = Me.Pset_Type03_Background_Settings_SimpleButton
        Me.Pset_Type03_Background_Settings_SimpleButton_LayoutControlItem.Name = "Pset_Type03_Background_Settings_SimpleButton_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Background_Settings_SimpleButton_LayoutControlItem)
        With Me.Pset_Type03_Background_Settings_SimpleButton_LayoutControlItem
            .Text = "Background Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Screen_Enter_ComboBoxEdit.Name = "Pset_Type03_Screen_Enter_ComboBoxEdit"
        Me.Pset_Type03_Screen_Enter_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Screen_Enter_ComboBoxEdit)
        Me.Pset_Type03_Screen_Enter_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type03_Screen_Enter_ComboBoxEdit
        Me.Pset_Type03_Screen_Enter_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type03_Screen_Enter_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Screen_Enter_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type03_Screen_Enter_ComboBoxEdit_LayoutControlItem
            .Text = "Screen Enter"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Data_Type_ComboBoxEdit.Name = "Pset_Type03_Data_Type_ComboBoxEdit"
        Me.Pset_Type03_Data_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Data_Type_ComboBoxEdit)
        Me.Pset_Type03_Data_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type03_Data_Type_ComboBoxEdit
        Me.Pset_Type03_Data_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type03_Data_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Data_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type03_Data_Type_ComboBoxEdit_LayoutControlItem
            .Text = "Data Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Barcode_Select_ComboBoxEdit.Name = "Pset_Type03_Barcode_Select_ComboBoxEdit"
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Barcode_Select_ComboBoxEdit)
        Me.Pset_Type03_Barcode_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type03_Barcode_Select_ComboBoxEdit
        Me.Pset_Type03_Barcode_Select_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type03_Barcode_Select_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Barcode_Select_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type03_Barcode_Select_ComboBoxEdit_LayoutControlItem
            .Text = "Barcode Select"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 64)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Barcode_Settings_SimpleButton.Name = "Pset_Type03_Barcode_Settings_SimpleButton"
        Me.Pset_Type03_Barcode_Settings_SimpleButton.Text = "Barcode Settings"
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Barcode_Settings_SimpleButton)
        Me.Pset_Type03_Barcode_Settings_SimpleButton_LayoutControlItem.Control = Me.Pset_Type03_Barcode_Settings_SimpleButton
        Me.Pset_Type03_Barcode_Settings_SimpleButton_LayoutControlItem.Name = "Pset_Type03_Barcode_Settings_SimpleButton_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Barcode_Settings_SimpleButton_LayoutControlItem)
        With Me.Pset_Type03_Barcode_Settings_SimpleButton_LayoutControlItem
            .Text = "Barcode Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 64)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Device_Type_ComboBoxEdit.Name = "Pset_Type03_Device_Type_ComboBoxEdit"
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Device_Type_ComboBoxEdit)
        Me.Pset_Type03_Device_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type03_Device_Type_ComboBoxEdit
        Me.Pset_Type03_Device_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type03_Device_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Device_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type03_Device_Type_ComboBoxEdit_LayoutControlItem
            .Text = "Device Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 96)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Data_Check_ComboBoxEdit.Name = "Pset_Type03_Data_Check_ComboBoxEdit"
        Me.Pset_Type03_Data_Check_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Data_Check_ComboBoxEdit)
        Me.Pset_Type03_Data_Check_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type03_Data_Check_ComboBoxEdit
        Me.Pset_Type03_Data_Check_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type03_Data_Check_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Data_Check_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type03_Data_Check_ComboBoxEdit_LayoutControlItem
            .Text = "Data Check"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 96)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Help_Document_ButtonEdit.Name = "Pset_Type03_Help_Document_ButtonEdit"
        Me.Pset_Type03_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "0"})
        Me.Pset_Type03_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Help_Document_ButtonEdit)
        Me.Pset_Type03_Help_Document_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type03_Help_Document_ButtonEdit
        Me.Pset_Type03_Help_Document_ButtonEdit_LayoutControlItem.Name = "Pset_Type03_Help_Document_ButtonEdit_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Help_Document_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type03_Help_Document_ButtonEdit_LayoutControlItem
            .Text = "Help Document"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 128)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Help_Video_ButtonEdit.Name = "Pset_Type03_Help_Video_ButtonEdit"
        Me.Pset_Type03_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "0"})
        Me.Pset_Type03_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Help_Video_ButtonEdit)
        Me.Pset_Type03_Help_Video_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type03_Help_Video_ButtonEdit
        Me.Pset_Type03_Help_Video_ButtonEdit_LayoutControlItem.Name = "Pset_Type03_Help_Video_ButtonEdit_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Help_Video_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type03_Help_Video_ButtonEdit_LayoutControlItem
            .Text = "Help Video"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 128)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Display_Message_MemoEdit.Name = "Pset_Type03_Display_Message_MemoEdit"
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Display_Message_MemoEdit)
        Me.Pset_Type03_Display_Message_MemoEdit_LayoutControlItem.Control = Me.Pset_Type03_Display_Message_MemoEdit
        Me.Pset_Type03_Display_Message_MemoEdit_LayoutControlItem.Name = "Pset_Type03_Display_Message_MemoEdit_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Display_Message_MemoEdit_LayoutControlItem)
        With Me.Pset_Type03_Display_Message_MemoEdit_LayoutControlItem
            .Text = "Display Message"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 160)
            .Size = New System.Drawing.Size(680, 70)
        End With
        Me.Pset_Type03_Data_Name_ButtonEdit.Name = "Pset_Type03_Data_Name_ButtonEdit"
        Me.Pset_Type03_Data_Name_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "0"})
        Me.Pset_Type03_Data_Name_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type03_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type03_Data_Name_ButtonEdit)
        Me.Pset_Type03_Data_Name_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type03_Data_Name_ButtonEdit
        Me.Pset_Type03_Data_Name_ButtonEdit_LayoutControlItem.Name = "Pset_Type03_Data_Name_ButtonEdit_LayoutControlItem"
        Me.Pset_Type03_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type03_Data_Name_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type03_Data_Name_ButtonEdit_LayoutControlItem
            .Text = "Data Name"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 230)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type03_Settings_NavigationPage.Controls.Add(Me.Pset_Type03_Detail_Data_LayoutControl)
        Me.Pset_Type03_Detail_Data_LayoutControl.EndUpdate()
        '
        'Pset_Type04_Detail_Data_LayoutControl
        '
        Me.Pset_Type04_Detail_Data_LayoutControl.BeginUpdate()
        Me.Pset_Type04_Detail_Data_LayoutControl.Name = "Pset_Type04_Detail_Data_LayoutControl"
        Me.Pset_Type04_Detail_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type04_Detail_Data_LayoutControl.AutoScroll = True
        Me.Pset_Type04_Detail_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Pset_Type04_Detail_Data_LayoutControlGroup.TextVisible = False
        Me.Pset_Type04_Detail_Data_LayoutControlGroup.Name = "Pset_Type04_Detail_Data_LayoutControlGroup"
        Me.Pset_Type04_Detail_Data_LayoutControl.Root = Me.Pset_Type04_Detail_Data_LayoutControlGroup
        Me.Pset_Type04_Name_TextEdit.Name = "Pset_Type04_Name_TextEdit"
        Me.Pset_Type04_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type04_Name_TextEdit)
        Me.Pset_Type04_Name_TextEdit_LayoutControlItem.Control = Me.Pset_Type04_Name_TextEdit
        Me.Pset_Type04_Name_TextEdit_LayoutControlItem.Name = "Pset_Type04_Name_TextEdit_LayoutControlItem"
        Me.Pset_Type04_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type04_Name_TextEdit_LayoutControlItem)
        With Me.Pset_Type04_Name_TextEdit_LayoutControlItem
            .Text = "Name"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type04_Background_Settings_SimpleButton.Name = "Pset_Type04_Background_Settings_SimpleButton"
        Me.Pset_Type04_Background_Settings_SimpleButton.Text = "Background Settings"
        Me.Pset_Type04_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type04_Background_Settings_SimpleButton)
        Me.Pset_Type04_Background_Settings_SimpleButton_LayoutControlItem.Control = Me.Pset_Type04_Background_Settings_SimpleButton
        Me.Pset_Type04_Background_Settings_SimpleButton_LayoutControlItem.Name = "Pset_Type04_Background_Settings_SimpleButton_LayoutControlItem"
        Me.Pset_Type04_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type04_Background_Settings_SimpleButton_LayoutControlItem)
        With Me.Pset_Type04_Background_Settings_SimpleButton_LayoutControlItem
            .Text = "Background Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type04_Output_Type_ComboBoxEdit.Name = "Pset_Type04_Output_Type_ComboBoxEdit"
        Me.Pset_Type04_Output_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type04_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type04_Output_Type_ComboBoxEdit)
        Me.Pset_Type04_Output_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type04_Output_Type_ComboBoxEdit
        Me.Pset_Type04_Output_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type04_Output_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type04_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type04_Output_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type04_Output_Type_ComboBoxEdit_LayoutControlItem
            .Text = "Output Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type04_Device_Type_ComboBoxEdit.Name = "Pset_Type04_Device_Type_ComboBoxEdit"
        Me.Pset_Type04_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type04_Device_Type_ComboBoxEdit)
        Me.Pset_Type04_Device_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type04_Device_Type_ComboBoxEdit
        Me.Pset_Type04_Device_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type04_Device_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type04_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type04_Device_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type04_Device_Type_ComboBoxEdit_LayoutControlItem
            .Text = "Device Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type04_Help_Document_ButtonEdit.Name = "Pset_Type04_Help_Document_ButtonEdit"
        Me.Pset_Type04_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "0"})
        Me.Pset_Type04_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type04_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type04_Help_Document_ButtonEdit)
        Me.Pset_Type04_Help_Document_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type04_Help_Document_ButtonEdit
        Me.Pset_Type04_Help_Document_ButtonEdit_LayoutControlItem.Name = "Pset_Type04_Help_Document_ButtonEdit_LayoutControlItem"
        Me.Pset_Type04_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type04_Help_Document_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type04_Help_Document_ButtonEdit_LayoutControlItem
            .Text = "Help Document"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 64)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type04_Help_Video_ButtonEdit.Name = "Pset_Type04_Help_Video_ButtonEdit"
        Me.Pset_Type04_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "Search"})
        Me.Pset_Type04_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "View"})
        Me.Pset_Type04_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type04_Help_Video_ButtonEdit)
        Me.Pset_Type04_Help_Video_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type04_Help_Video_ButtonEdit
        Me.Pset_Type04_Help_Video_ButtonEdit_LayoutControlItem.Name = "Pset_Type04_Help_Video_ButtonEdit_LayoutControlItem"
        Me.Pset_Type04_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type04_Help_Video_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type04_Help_Video_ButtonEdit_LayoutControlItem
            .Text = "Help Video"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 64)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type04_Display_Message_MemoEdit.Name = "Pset_Type04_Display_Message_MemoEdit"
        Me.Pset_Type04_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type04_Display_Message_MemoEdit)
        Me.Pset_Type04_Display_Message_MemoEdit_LayoutControlItem.Control = Me.Pset_Type04_Display_Message_MemoEdit
        Me.Pset_Type04_Display_Message_MemoEdit_LayoutControlItem.Name = "Pset_Type04_Display_Message_MemoEdit_LayoutControlItem"
        Me.Pset_Type04_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type04_Display_Message_MemoEdit_LayoutControlItem)
        With Me.Pset_Type04_Display_Message_MemoEdit_LayoutControlItem
            .Text = "Display Message"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 96)
            .Size = New System.Drawing.Size(680, 70)
        End With
        Me.Pset_Type04_Device_Name_TextEdit.Name = "Pset_Type04_Device_Name_TextEdit"
        Me.Pset_Type04_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type04_Device_Name_TextEdit)
        With Me.Pset_Type04_Detail_Data_LayoutControlGroup.AddItem("Device Name", Me.Pset_Type04_Device_Name_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 166)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type04_Settings_NavigationPage.Controls.Add(Me.Pset_Type04_Detail_Data_LayoutControl)
        Me.Pset_Type04_Detail_Data_LayoutControl.EndUpdate()
        '
        'Pset_Type05_Detail_Data_LayoutControl
        '
        Me.Pset_Type05_Detail_Data_LayoutControl.BeginUpdate()
        Me.Pset_Type05_Detail_Data_LayoutControl.Name = "Pset_Type05_Detail_Data_LayoutControl"
        Me.Pset_Type05_Detail_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type05_Detail_Data_LayoutControl.AutoScroll = True
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.TextVisible = False
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.Name = "Pset_Type05_Detail_Data_LayoutControlGroup"
        Me.Pset_Type05_Detail_Data_LayoutControl.Root = Me.Pset_Type05_Detail_Data_LayoutControlGroup
        Me.Pset_Type05_Name_TextEdit.Name = "Pset_Type05_Name_TextEdit"
        Me.Pset_Type05_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type05_Name_TextEdit)
        Me.Pset_Type05_Name_TextEdit_LayoutControlItem.Control = Me.Pset_Type05_Name_TextEdit
        Me.Pset_Type05_Name_TextEdit_LayoutControlItem.Name = "Pset_Type05_Name_TextEdit_LayoutControlItem"
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type05_Name_TextEdit_LayoutControlItem)
        With Me.Pset_Type05_Name_TextEdit_LayoutControlItem
            .Text = "Name"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type05_Background_Settings_SimpleButton.Name = "Pset_Type05_Background_Settings_SimpleButton"
        Me.Pset_Type05_Background_Settings_SimpleButton.Text = "Background Settings"
        Me.Pset_Type05_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type05_Background_Settings_SimpleButton)
        Me.Pset_Type05_Background_Settings_SimpleButton_LayoutControlItem.Control = Me.Pset_Type05_Background_Settings_SimpleButton
        Me.Pset_Type05_Background_Settings_SimpleButton_LayoutControlItem.Name = "Pset_Type05_Background_Settings_SimpleButton_LayoutControlItem"
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type05_Background_Settings_SimpleButton_LayoutControlItem)
        With Me.Pset_Type05_Background_Settings_SimpleButton_LayoutControlItem
            .Text = "Background Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type05_Device_Type_ComboBoxEdit.Name = "Pset_Type05_Device_Type_ComboBoxEdit"
        Me.Pset_Type05_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type05_Device_Type_ComboBoxEdit)
        Me.Pset_Type05_Device_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type05_Device_Type_ComboBoxEdit
        Me.Pset_Type05_Device_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type05_Device_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type05_Device_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type05_Device_Type_ComboBoxEdit_LayoutControlItem
            .Text = "Device Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type05_Help_Document_ButtonEdit.Name = "Pset_Type05_Help_Document_ButtonEdit"
        Me.Pset_Type05_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "Search"})
        Me.Pset_Type05_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "View"})
        Me.Pset_Type05_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type05_Help_Document_ButtonEdit)
        Me.Pset_Type05_Help_Document_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type05_Help_Document_ButtonEdit
        Me.Pset_Type05_Help_Document_ButtonEdit_LayoutControlItem.Name = "Pset_Type05_Help_Document_ButtonEdit_LayoutControlItem"
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type05_Help_Document_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type05_Help_Document_ButtonEdit_LayoutControlItem
            .Text = "Help Document"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type05_Help_Video_ButtonEdit.Name = "Pset_Type05_Help_Video_ButtonEdit"
        Me.Pset_Type05_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "0"})
        Me.Pset_Type05_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type05_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type05_Help_Video_ButtonEdit)
        Me.Pset_Type05_Help_Video_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type05_Help_Video_ButtonEdit
        Me.Pset_Type05_Help_Video_ButtonEdit_LayoutControlItem.Name = "Pset_Type05_Help_Video_ButtonEdit_LayoutControlItem"
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type05_Help_Video_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type05_Help_Video_ButtonEdit_LayoutControlItem
            .Text = "Help Video"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 64)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type05_IO_Settings_SimpleButton.Name = "Pset_Type05_IO_Settings_SimpleButton"
        Me.Pset_Type05_IO_Settings_SimpleButton.Text = "IO Settings"
        Me.Pset_Type05_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type05_IO_Settings_SimpleButton)
        Me.Pset_Type05_IO_Settings_SimpleButton_LayoutControlItem.Control = Me.Pset_Type05_IO_Settings_SimpleButton
        Me.Pset_Type05_IO_Settings_SimpleButton_LayoutControlItem.Name = "Pset_Type05_IO_Settings_SimpleButton_LayoutControlItem"
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type05_IO_Settings_SimpleButton_LayoutControlItem)
        With Me.Pset_Type05_IO_Settings_SimpleButton_LayoutControlItem
            .Text = "IO Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 64)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type05_Display_Message_MemoEdit.Name = "Pset_Type05_Display_Message_MemoEdit"
        Me.Pset_Type05_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type05_Display_Message_MemoEdit)
        Me.Pset_Type05_Display_Message_MemoEdit_LayoutControlItem.Control = Me.Pset_Type05_Display_Message_MemoEdit
        Me.Pset_Type05_Display_Message_MemoEdit_LayoutControlItem.Name = "Pset_Type05_Display_Message_MemoEdit_LayoutControlItem"
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type05_Display_Message_MemoEdit_LayoutControlItem)
        With Me.Pset_Type05_Display_Message_MemoEdit_LayoutControlItem
            .Text = "Display Message"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 96)
            .Size = New System.Drawing.Size(680, 70)
        End With
        Me.Pset_Type05_IO_Type_ComboBoxEdit.Name = "Pset_Type05_IO_Type_ComboBoxEdit"
        Me.Pset_Type05_IO_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type05_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type05_IO_Type_ComboBoxEdit)
        Me.Pset_Type05_IO_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type05_IO_Type_ComboBoxEdit
        Me.Pset_Type05_IO_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type05_IO_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type05_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type05_IO_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type05_IO_Type_ComboBoxEdit_LayoutControlItem
            .Text = "IO Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 166)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type05_Settings_NavigationPage.Controls.Add(Me.Pset_Type05_Detail_Data_LayoutControl)
        Me.Pset_Type05_Detail_Data_LayoutControl.EndUpdate()
        '
        'Pset_Type06_Detail_Data_LayoutControl
        '
        Me.Pset_Type06_Detail_Data_LayoutControl.BeginUpdate()
        Me.Pset_Type06_Detail_Data_LayoutControl.Name = "Pset_Type06_Detail_Data_LayoutControl"
        Me.Pset_Type06_Detail_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type06_Detail_Data_LayoutControl.AutoScroll = True
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.TextVisible = False
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.Name = "Pset_Type06_Detail_Data_LayoutControlGroup"
        Me.Pset_Type06_Detail_Data_LayoutControl.Root = Me.Pset_Type06_Detail_Data_LayoutControlGroup
        Me.Pset_Type06_Name_TextEdit.Name = "Pset_Type06_Name_TextEdit"
        Me.Pset_Type06_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type06_Name_TextEdit)
        Me.Pset_Type06_Name_TextEdit_LayoutControlItem.Control = Me.Pset_Type06_Name_TextEdit
        Me.Pset_Type06_Name_TextEdit_LayoutControlItem.Name = "Pset_Type06_Name_TextEdit_LayoutControlItem"
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type06_Name_TextEdit_LayoutControlItem)
        With Me.Pset_Type06_Name_TextEdit_LayoutControlItem
            .Text = "Name"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type06_Background_Settings_SimpleButton.Name = "Pset_Type06_Background_Settings_SimpleButton"
        Me.Pset_Type06_Background_Settings_SimpleButton.Text = "Background Settings"
        Me.Pset_Type06_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type06_Background_Settings_SimpleButton)
        Me.Pset_Type06_Background_Settings_SimpleButton_LayoutControlItem.Control = Me.Pset_Type06_Background_Settings_SimpleButton
        Me.Pset_Type06_Background_Settings_SimpleButton_LayoutControlItem.Name = "Pset_Type06_Background_Settings_SimpleButton_LayoutControlItem"
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type06_Background_Settings_SimpleButton_LayoutControlItem)
        With Me.Pset_Type06_Background_Settings_SimpleButton_LayoutControlItem
            .Text = "Background Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type06_Device_Type_ComboBoxEdit.Name = "Pset_Type06_Device_Type_ComboBoxEdit"
        Me.Pset_Type06_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type06_Device_Type_ComboBoxEdit)
        Me.Pset_Type06_Device_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type06_Device_Type_ComboBoxEdit
        Me.Pset_Type06_Device_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type06_Device_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type06_Device_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type06_Device_Type_ComboBoxEdit_LayoutControlItem
            .Text = "Device Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type06_Help_Document_ButtonEdit.Name = "Pset_Type06_Help_Document_ButtonEdit"
        Me.Pset_Type06_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "Button_Edit"})
        Me.Pset_Type06_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "Button_View"})
        Me.Pset_Type06_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type06_Help_Document_ButtonEdit)
        Me.Pset_Type06_Help_Document_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type06_Help_Document_ButtonEdit
        Me.Pset_Type06_Help_Document_ButtonEdit_LayoutControlItem.Name = "Pset_Type06_Help_Document_ButtonEdit_LayoutControlItem"
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type06_Help_Document_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type06_Help_Document_ButtonEdit_LayoutControlItem
            .Text = "Help Document"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type06_Help_Video_ButtonEdit.Name = "Pset_Type06_Help_Video_ButtonEdit"
        Me.Pset_Type06_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "Button_Edit"})
        Me.Pset_Type06_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "Button_View"})
        Me.Pset_Type06_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type06_Help_Video_ButtonEdit)
        Me.Pset_Type06_Help_Video_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type06_Help_Video_ButtonEdit
        Me.Pset_Type06_Help_Video_ButtonEdit_LayoutControlItem.Name = "Pset_Type06_Help_Video_ButtonEdit_LayoutControlItem"
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type06_Help_Video_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type06_Help_Video_ButtonEdit_LayoutControlItem
            .Text = "Help Video"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 64)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type06_Pick_Light_Settings_SimpleButton.Name = "Pset_Type06_Pick_Light_Settings_SimpleButton"
        Me.Pset_Type06_Pick_Light_Settings_SimpleButton.Text = "Pick Light Settings"
        Me.Pset_Type06_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type06_Pick_Light_Settings_SimpleButton)
        Me.Pset_Type06_Pick_Light_Settings_SimpleButton_LayoutControlItem.Control = Me.Pset_Type06_Pick_Light_Settings_SimpleButton
        Me.Pset_Type06_Pick_Light_Settings_SimpleButton_LayoutControlItem.Name = "Pset_Type06_Pick_Light_Settings_SimpleButton_LayoutControlItem"
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type06_Pick_Light_Settings_SimpleButton_LayoutControlItem)
        With Me.Pset_Type06_Pick_Light_Settings_SimpleButton_LayoutControlItem
            .Text = "Pick Light Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 64)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type06_Display_Message_MemoEdit.Name = "Pset_Type06_Display_Message_MemoEdit"
        Me.Pset_Type06_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type06_Display_Message_MemoEdit)
        Me.Pset_Type06_Display_Message_MemoEdit_LayoutControlItem.Control = Me.Pset_Type06_Display_Message_MemoEdit
        Me.Pset_Type06_Display_Message_MemoEdit_LayoutControlItem.Name = "Pset_Type06_Display_Message_MemoEdit_LayoutControlItem"
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type06_Display_Message_MemoEdit_LayoutControlItem)
        With Me.Pset_Type06_Display_Message_MemoEdit_LayoutControlItem
            .Text = "Display Message"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 96)
            .Size = New System.Drawing.Size(680, 70)
        End With
        Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit.Name = "Pset_Type06_Pick_Light_Type_ComboBoxEdit"
        Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type06_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit)
        Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit
        Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type06_Pick_Light_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type06_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit_LayoutControlItem
            .Text = "Pick Light Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 166)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type06_Settings_NavigationPage.Controls.Add(Me.Pset_Type06_Detail_Data_LayoutControl)
        Me.Pset_Type06_Detail_Data_LayoutControl.EndUpdate()
        '
        'Pset_Type07_Detail_Data_LayoutControl
        '
        Me.Pset_Type07_Detail_Data_LayoutControl.BeginUpdate()
        Me.Pset_Type07_Detail_Data_LayoutControl.Name = "Pset_Type07_Detail_Data_LayoutControl"
        Me.Pset_Type07_Detail_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type07_Detail_Data_LayoutControl.AutoScroll = True
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.TextVisible = False
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Name = "Pset_Type07_Detail_Data_LayoutControlGroup"
        Me.Pset_Type07_Detail_Data_LayoutControl.Root = Me.Pset_Type07_Detail_Data_LayoutControlGroup
        Me.Pset_Type07_Name_TextEdit.Name = "Pset_Type07_Name_TextEdit"
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Name_TextEdit)
        Me.Pset_Type07_Name_TextEdit_LayoutControlItem.Control = Me.Pset_Type07_Name_TextEdit
        Me.Pset_Type07_Name_TextEdit_LayoutControlItem.Name = "Pset_Type07_Name_TextEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Name_TextEdit_LayoutControlItem)
        With Me.Pset_Type07_Name_TextEdit_LayoutControlItem
            .Text = "Name"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Device_Type_ComboBoxEdit.Name = "Pset_Type07_Device_Type_ComboBoxEdit"
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Device_Type_ComboBoxEdit)
        Me.Pset_Type07_Device_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type07_Device_Type_ComboBoxEdit
        Me.Pset_Type07_Device_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type07_Device_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Device_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type07_Device_Type_ComboBoxEdit_LayoutControlItem
            .Text = "Device Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 0)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Help_Document_ButtonEdit.Name = "Pset_Type07_Help_Document_ButtonEdit"
        Me.Pset_Type07_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "delete"})
        Me.Pset_Type07_Help_Document_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = ""})
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Help_Document_ButtonEdit)
        Me.Pset_Type07_Help_Document_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type07_Help_Document_ButtonEdit
        Me.Pset_Type07_Help_Document_ButtonEdit_LayoutControlItem.Name = "Pset_Type07_Help_Document_ButtonEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Help_Document_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type07_Help_Document_ButtonEdit_LayoutControlItem
            .Text = "Help Document"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Help_Video_ButtonEdit.Name = "Pset_Type07_Help_Video_ButtonEdit"
        Me.Pset_Type07_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "Open"})
        Me.Pset_Type07_Help_Video_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "Play"})
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Help_Video_ButtonEdit)
        Me.Pset_Type07_Help_Video_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type07_Help_Video_ButtonEdit
        Me.Pset_Type07_Help_Video_ButtonEdit_LayoutControlItem.Name = "Pset_Type07_Help_Video_ButtonEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Help_Video_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type07_Help_Video_ButtonEdit_LayoutControlItem
            .Text = "Help Video"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 32)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Display_Message_MemoEdit.Name = "Pset_Type07_Display_Message_MemoEdit"
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Display_Message_MemoEdit)
        Me.Pset_Type07_Display_Message_MemoEdit_LayoutControlItem.Control = Me.Pset_Type07_Display_Message_MemoEdit
        Me.Pset_Type07_Display_Message_MemoEdit_LayoutControlItem.Name = "Pset_Type07_Display_Message_MemoEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Display_Message_MemoEdit_LayoutControlItem)
        With Me.Pset_Type07_Display_Message_MemoEdit_LayoutControlItem
            .Text = "Display Message"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 64)
            .Size = New System.Drawing.Size(680, 70)
        End With
        Me.Pset_Type07_Vision_Type_ComboBoxEdit.Name = "Pset_Type07_Vision_Type_ComboBoxEdit"
        Me.Pset_Type07_Vision_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Vision_Type_ComboBoxEdit)
        Me.Pset_Type07_Vision_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type07_Vision_Type_ComboBoxEdit
        Me.Pset_Type07_Vision_Type_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type07_Vision_Type_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Vision_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type07_Vision_Type_ComboBoxEdit_LayoutControlItem
            .Text = "Vision Type"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 134)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Vision_Save_Path_ButtonEdit.Name = "Pset_Type07_Vision_Save_Path_ButtonEdit"
        Me.Pset_Type07_Vision_Save_Path_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type07_Vision_Save_Path_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "2"})
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Vision_Save_Path_ButtonEdit)
        Me.Pset_Type07_Vision_Save_Path_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type07_Vision_Save_Path_ButtonEdit
        Me.Pset_Type07_Vision_Save_Path_ButtonEdit_LayoutControlItem.Name = "Pset_Type07_Vision_Save_Path_ButtonEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Vision_Save_Path_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type07_Vision_Save_Path_ButtonEdit_LayoutControlItem
            .Text = "Vision Save Path"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 134)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Vision_Start_Mode_ComboBoxEdit.Name = "Pset_Type07_Vision_Start_Mode_ComboBoxEdit"
        Me.Pset_Type07_Vision_Start_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Vision_Start_Mode_ComboBoxEdit)
        Me.Pset_Type07_Vision_Start_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type07_Vision_Start_Mode_ComboBoxEdit
        Me.Pset_Type07_Vision_Start_Mode_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type07_Vision_Start_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Vision_Start_Mode_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type07_Vision_Start_Mode_ComboBoxEdit_LayoutControlItem
            .Text = "Vision Start Mode"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 166)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Vision_Finish_Mode_ComboBoxEdit.Name = "Pset_Type07_Vision_Finish_Mode_ComboBoxEdit"
        Me.Pset_Type07_Vision_Finish_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Vision_Finish_Mode_ComboBoxEdit)
        Me.Pset_Type07_Vision_Finish_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Pset_Type07_Vision_Finish_Mode_ComboBoxEdit
        Me.Pset_Type07_Vision_Finish_Mode_ComboBoxEdit_LayoutControlItem.Name = "Pset_Type07_Vision_Finish_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Vision_Finish_Mode_ComboBoxEdit_LayoutControlItem)
        With Me.Pset_Type07_Vision_Finish_Mode_ComboBoxEdit_LayoutControlItem
            .Text = "Vision Finish Mode"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 166)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Vision_Start_Delay_TimeSpanEdit.Name = "Pset_Type07_Vision_Start_Delay_TimeSpanEdit"
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Vision_Start_Delay_TimeSpanEdit)
        Me.Pset_Type07_Vision_Start_Delay_TimeSpanEdit_LayoutControlItem.Control = Me.Pset_Type07_Vision_Start_Delay_TimeSpanEdit
        Me.Pset_Type07_Vision_Start_Delay_TimeSpanEdit_LayoutControlItem.Name = "Pset_Type07_Vision_Start_Delay_TimeSpanEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Vision_Start_Delay_TimeSpanEdit_LayoutControlItem)
        With Me.Pset_Type07_Vision_Start_Delay_TimeSpanEdit_LayoutControlItem
            .Text = "Vision Start Delay"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 198)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Vision_Finish_Delay_TimeSpanEdit.Name = "Pset_Type07_Vision_Finish_Delay_TimeSpanEdit"
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Vision_Finish_Delay_TimeSpanEdit)
        Me.Pset_Type07_Vision_Finish_Delay_TimeSpanEdit_LayoutControlItem.Control = Me.Pset_Type07_Vision_Finish_Delay_TimeSpanEdit
        Me.Pset_Type07_Vision_Finish_Delay_TimeSpanEdit_LayoutControlItem.Name = "Pset_Type07_Vision_Finish_Delay_TimeSpanEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Vision_Finish_Delay_TimeSpanEdit_LayoutControlItem)
        With Me.Pset_Type07_Vision_Finish_Delay_TimeSpanEdit_LayoutControlItem
            .Text = "Vision Finish Delay"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 198)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Vision_Remote_Save_Path_ButtonEdit.Name = "Pset_Type07_Vision_Remote_Save_Path_ButtonEdit"
        Me.Pset_Type07_Vision_Remote_Save_Path_ButtonEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton() With {.Tag = "1"})
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Vision_Remote_Save_Path_ButtonEdit)
        Me.Pset_Type07_Vision_Remote_Save_Path_ButtonEdit_LayoutControlItem.Control = Me.Pset_Type07_Vision_Remote_Save_Path_ButtonEdit
        Me.Pset_Type07_Vision_Remote_Save_Path_ButtonEdit_LayoutControlItem.Name = "Pset_Type07_Vision_Remote_Save_Path_ButtonEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Vision_Remote_Save_Path_ButtonEdit_LayoutControlItem)
        With Me.Pset_Type07_Vision_Remote_Save_Path_ButtonEdit_LayoutControlItem
            .Text = "Vision Remote Save Path"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 230)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Vision_Delete_Interval_SpinEdit.Name = "Pset_Type07_Vision_Delete_Interval_SpinEdit"
        Me.Pset_Type07_Vision_Delete_Interval_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Pset_Type07_Vision_Delete_Interval_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Pset_Type07_Detail_Data_LayoutControl.Controls.Add(Me.Pset_Type07_Vision_Delete_Interval_SpinEdit)
        Me.Pset_Type07_Vision_Delete_Interval_SpinEdit_LayoutControlItem.Control = Me.Pset_Type07_Vision_Delete_Interval_SpinEdit
        Me.Pset_Type07_Vision_Delete_Interval_SpinEdit_LayoutControlItem.Name = "Pset_Type07_Vision_Delete_Interval_SpinEdit_LayoutControlItem"
        Me.Pset_Type07_Detail_Data_LayoutControlGroup.Items.Add(Me.Pset_Type07_Vision_Delete_Interval_SpinEdit_LayoutControlItem)
        With Me.Pset_Type07_Vision_Delete_Interval_SpinEdit_LayoutControlItem
            .Text = "Vision Delete Interval"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(340, 230)
            .Size = New System.Drawing.Size(340, 32)
        End With
        Me.Pset_Type07_Settings_NavigationPage.Controls.Add(Me.Pset_Type07_Detail_Data_LayoutControl)
        Me.Pset_Type07_Detail_Data_LayoutControl.EndUpdate()
        '
        'Hotspot_Detail_Data_LayoutControl
        '
        Me.Hotspot_Detail_Data_LayoutControl.BeginUpdate()
        Me.Hotspot_Detail_Data_LayoutControl.Name = "Hotspot_Detail_Data_LayoutControl"
        Me.Hotspot_Detail_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Hotspot_Detail_Data_LayoutControl.AutoScroll = True
        Me.Hotspot_Detail_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Hotspot_Detail_Data_LayoutControlGroup.TextVisible = False
        Me.Hotspot_Detail_Data_LayoutControlGroup.Name = "Hotspot_Detail_Data_LayoutControlGroup"
        Me.Hotspot_Detail_Data_LayoutControl.Root = Me.Hotspot_Detail_Data_LayoutControlGroup
        Me.Hotspot_Angle_Rate_SpinEdit.Name = "Hotspot_Angle_Rate_SpinEdit"
        Me.Hotspot_Angle_Rate_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Angle_Rate_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Angle_Rate_SpinEdit)
        Me.Hotspot_Angle_Rate_LayoutControlItem.Control = Me.Hotspot_Angle_Rate_SpinEdit
        Me.Hotspot_Angle_Rate_LayoutControlItem.Name = "Hotspot_Angle_Rate_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Angle_Rate_LayoutControlItem)
        With Me.Hotspot_Angle_Rate_LayoutControlItem
            .Text = "Angle Rate"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Socket_Settings_SimpleButton.Name = "Socket_Settings_SimpleButton"
        Me.Socket_Settings_SimpleButton.Text = "Socket Settings"
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Socket_Settings_SimpleButton)
        Me.Socket_Settings_SimpleButton_LayoutControlItem.Control = Me.Socket_Settings_SimpleButton
        Me.Socket_Settings_SimpleButton_LayoutControlItem.Name = "Socket_Settings_SimpleButton_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Socket_Settings_SimpleButton_LayoutControlItem)
        With Me.Socket_Settings_SimpleButton_LayoutControlItem
            .Text = "Socket Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Socket_Selection_DropDownButton.Name = "Hotspot_Socket_Selection_DropDownButton"
        Me.Hotspot_Socket_Selection_DropDownButton.Text = "Socket Selection"
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Socket_Selection_DropDownButton)
        Me.Hotspot_Socket_Selection_DropDownButton_LayoutControlItem.Control = Me.Hotspot_Socket_Selection_DropDownButton
        Me.Hotspot_Socket_Selection_DropDownButton_LayoutControlItem.Name = "Hotspot_Socket_Selection_DropDownButton_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Socket_Selection_DropDownButton_LayoutControlItem)
        With Me.Hotspot_Socket_Selection_DropDownButton_LayoutControlItem
            .Text = "Socket Selection"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 64)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Pset_ID_SpinEdit.Name = "Hotspot_Pset_ID_SpinEdit"
        Me.Hotspot_Pset_ID_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Pset_ID_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Pset_ID_SpinEdit)
        Me.Hotspot_Pset_ID_LayoutControlItem.Control = Me.Hotspot_Pset_ID_SpinEdit
        Me.Hotspot_Pset_ID_LayoutControlItem.Name = "Hotspot_Pset_ID_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Pset_ID_LayoutControlItem)
        With Me.Hotspot_Pset_ID_LayoutControlItem
            .Text = "ID"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 96)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Index_No_TextEdit.Name = "Hotspot_Index_No_TextEdit"
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Index_No_TextEdit)
        Me.Hotspot_Index_No_LayoutControlItem.Control = Me.Hotspot_Index_No_TextEdit
        Me.Hotspot_Index_No_LayoutControlItem.Name = "Hotspot_Index_No_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Index_No_LayoutControlItem)
        With Me.Hotspot_Index_No_LayoutControlItem
            .Text = "Index No"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 128)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Threshold_Torque_SpinEdit.Name = "Hotspot_Threshold_Torque_SpinEdit"
        Me.Hotspot_Threshold_Torque_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Threshold_Torque_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Threshold_Torque_SpinEdit)
        Me.Hotspot_Threshold_Torque_LayoutControlItem.Control = Me.Hotspot_Threshold_Torque_SpinEdit
        Me.Hotspot_Threshold_Torque_LayoutControlItem.Name = "Hotspot_Threshold_Torque_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Threshold_Torque_LayoutControlItem)
        With Me.Hotspot_Threshold_Torque_LayoutControlItem
            .Text = "Threshold Torque"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 160)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Target_Torque_SpinEdit.Name = "Hotspot_Target_Torque_SpinEdit"
        Me.Hotspot_Target_Torque_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Target_Torque_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Target_Torque_SpinEdit)
        Me.Hotspot_Target_Torque_LayoutControlItem.Control = Me.Hotspot_Target_Torque_SpinEdit
        Me.Hotspot_Target_Torque_LayoutControlItem.Name = "Hotspot_Target_Torque_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Target_Torque_LayoutControlItem)
        With Me.Hotspot_Target_Torque_LayoutControlItem
            .Text = "Target Torque"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 192)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Max_Torque_SpinEdit.Name = "Hotspot_Max_Torque_SpinEdit"
        Me.Hotspot_Max_Torque_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Max_Torque_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Max_Torque_SpinEdit)
        Me.Hotspot_Max_Torque_LayoutControlItem.Control = Me.Hotspot_Max_Torque_SpinEdit
        Me.Hotspot_Max_Torque_LayoutControlItem.Name = "Hotspot_Max_Torque_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Max_Torque_LayoutControlItem)
        With Me.Hotspot_Max_Torque_LayoutControlItem
            .Text = "Max Torque"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 224)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Min_Torque_SpinEdit.Name = "Hotspot_Min_Torque_SpinEdit"
        Me.Hotspot_Min_Torque_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Min_Torque_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Min_Torque_SpinEdit)
        Me.Hotspot_Min_Torque_LayoutControlItem.Control = Me.Hotspot_Min_Torque_SpinEdit
        Me.Hotspot_Min_Torque_LayoutControlItem.Name = "Hotspot_Min_Torque_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Min_Torque_LayoutControlItem)
        With Me.Hotspot_Min_Torque_LayoutControlItem
            .Text = "Min Torque"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 256)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Target_Angle_SpinEdit.Name = "Hotspot_Target_Angle_SpinEdit"
        Me.Hotspot_Target_Angle_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Target_Angle_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Target_Angle_SpinEdit)
        Me.Hotspot_Target_Angle_LayoutControlItem.Control = Me.Hotspot_Target_Angle_SpinEdit
        Me.Hotspot_Target_Angle_LayoutControlItem.Name = "Hotspot_Target_Angle_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Target_Angle_LayoutControlItem)
        With Me.Hotspot_Target_Angle_LayoutControlItem
            .Text = "Target Angle"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 288)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Max_Angle_SpinEdit.Name = "Hotspot_Max_Angle_SpinEdit"
        Me.Hotspot_Max_Angle_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Max_Angle_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Max_Angle_SpinEdit)
        Me.Hotspot_Max_Angle_LayoutControlItem.Control = Me.Hotspot_Max_Angle_SpinEdit
        Me.Hotspot_Max_Angle_LayoutControlItem.Name = "Hotspot_Max_Angle_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Max_Angle_LayoutControlItem)
        With Me.Hotspot_Max_Angle_LayoutControlItem
            .Text = "Max Angle"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 320)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Min_Angle_SpinEdit.Name = "Hotspot_Min_Angle_SpinEdit"
        Me.Hotspot_Min_Angle_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Min_Angle_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Min_Angle_SpinEdit)
        Me.Hotspot_Min_Angle_LayoutControlItem.Control = Me.Hotspot_Min_Angle_SpinEdit
        Me.Hotspot_Min_Angle_LayoutControlItem.Name = "Hotspot_Min_Angle_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Min_Angle_LayoutControlItem)
        With Me.Hotspot_Min_Angle_LayoutControlItem
            .Text = "Min Angle"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 352)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Torque_Control_ComboBoxEdit.Name = "Hotspot_Torque_Control_ComboBoxEdit"
        Me.Hotspot_Torque_Control_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Torque_Control_ComboBoxEdit)
        Me.Hotspot_Torque_Control_LayoutControlItem.Control = Me.Hotspot_Torque_Control_ComboBoxEdit
        Me.Hotspot_Torque_Control_LayoutControlItem.Name = "Hotspot_Torque_Control_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Torque_Control_LayoutControlItem)
        With Me.Hotspot_Torque_Control_LayoutControlItem
            .Text = "Torque Control"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 384)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Angle_Control_ComboBoxEdit.Name = "Hotspot_Angle_Control_ComboBoxEdit"
        Me.Hotspot_Angle_Control_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Angle_Control_ComboBoxEdit)
        Me.Hotspot_Angle_Control_LayoutControlItem.Control = Me.Hotspot_Angle_Control_ComboBoxEdit
        Me.Hotspot_Angle_Control_LayoutControlItem.Name = "Hotspot_Angle_Control_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Angle_Control_LayoutControlItem)
        With Me.Hotspot_Angle_Control_LayoutControlItem
            .Text = "Angle Control"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 416)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Torque_Rate_SpinEdit.Name = "Hotspot_Torque_Rate_SpinEdit"
        Me.Hotspot_Torque_Rate_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Torque_Rate_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Torque_Rate_SpinEdit)
        Me.Hotspot_Torque_Rate_LayoutControlItem.Control = Me.Hotspot_Torque_Rate_SpinEdit
        Me.Hotspot_Torque_Rate_LayoutControlItem.Name = "Hotspot_Torque_Rate_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Torque_Rate_LayoutControlItem)
        With Me.Hotspot_Torque_Rate_LayoutControlItem
            .Text = "Torque Rate"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 448)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Starting_Condition_Settings_SimpleButton.Name = "Hotspot_Starting_Condition_Settings_SimpleButton"
        Me.Hotspot_Starting_Condition_Settings_SimpleButton.Text = "Starting Condition Settings"
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Starting_Condition_Settings_SimpleButton)
        Me.Hotspot_Starting_Condition_Settings_SimpleButton_LayoutControlItem.Control = Me.Hotspot_Starting_Condition_Settings_SimpleButton
        Me.Hotspot_Starting_Condition_Settings_SimpleButton_LayoutControlItem.Name = "Hotspot_Starting_Condition_Settings_SimpleButton_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Starting_Condition_Settings_SimpleButton_LayoutControlItem)
        With Me.Hotspot_Starting_Condition_Settings_SimpleButton_LayoutControlItem
            .Text = "Starting Condition Settings"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 480)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Pset_Check_ComboBoxEdit.Name = "Hotspot_Pset_Check_ComboBoxEdit"
        Me.Hotspot_Pset_Check_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Pset_Check_ComboBoxEdit)
        Me.Hotspot_Pset_Check_LayoutControlItem.Control = Me.Hotspot_Pset_Check_ComboBoxEdit
        Me.Hotspot_Pset_Check_LayoutControlItem.Name = "Hotspot_Pset_Check_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Pset_Check_LayoutControlItem)
        With Me.Hotspot_Pset_Check_LayoutControlItem
            .Text = "Check"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 512)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Torque_Value_Unit_ComboBoxEdit.Name = "Hotspot_Torque_Value_Unit_ComboBoxEdit"
        Me.Hotspot_Torque_Value_Unit_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Torque_Value_Unit_ComboBoxEdit)
        Me.Hotspot_Torque_Value_Unit_LayoutControlItem.Control = Me.Hotspot_Torque_Value_Unit_ComboBoxEdit
        Me.Hotspot_Torque_Value_Unit_LayoutControlItem.Name = "Hotspot_Torque_Value_Unit_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Torque_Value_Unit_LayoutControlItem)
        With Me.Hotspot_Torque_Value_Unit_LayoutControlItem
            .Text = "Torque Value Unit"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 544)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Tool_Name_ComboBoxEdit.Name = "Hotspot_Tool_Name_ComboBoxEdit"
        Me.Hotspot_Tool_Name_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Tool_Name_ComboBoxEdit)
        Me.Hotspot_Tool_Name_ComboBoxEdit_LayoutControlItem.Control = Me.Hotspot_Tool_Name_ComboBoxEdit
        Me.Hotspot_Tool_Name_ComboBoxEdit_LayoutControlItem.Name = "Hotspot_Tool_Name_ComboBoxEdit_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Tool_Name_ComboBoxEdit_LayoutControlItem)
        With Me.Hotspot_Tool_Name_ComboBoxEdit_LayoutControlItem
            .Text = "Tool Name"
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 576)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit.Name = "Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit"
        Me.Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit.Text = "Starting Condition Settings All Signal"
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit)
        Me.Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit_LayoutControlItem.Control = Me.Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit
        Me.Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit_LayoutControlItem.Name = "Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit_LayoutControlItem"
        Me.Hotspot_Detail_Data_LayoutControlGroup.Items.Add(Me.Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit_LayoutControlItem)
        With Me.Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit_LayoutControlItem
            .Text = "Starting Condition Settings All Signal"
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 608)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Angle_Arm_Value_SpinEdit.Name = "Hotspot_Angle_Arm_Value_SpinEdit"
        Me.Hotspot_Angle_Arm_Value_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Angle_Arm_Value_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Angle_Arm_Value_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Angle Arm Value", Me.Hotspot_Angle_Arm_Value_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 640)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Angle_Direction_ComboBoxEdit.Name = "Hotspot_Angle_Direction_ComboBoxEdit"
        Me.Hotspot_Angle_Direction_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Angle_Direction_ComboBoxEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Angle Direction", Me.Hotspot_Angle_Direction_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 672)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Angle_Unit_ComboBoxEdit.Name = "Hotspot_Angle_Unit_ComboBoxEdit"
        Me.Hotspot_Angle_Unit_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Angle_Unit_ComboBoxEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Angle Unit", Me.Hotspot_Angle_Unit_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 704)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Data13_ComboBoxEdit.Name = "Hotspot_Data13_ComboBoxEdit"
        Me.Hotspot_Data13_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Data13_ComboBoxEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Data13", Me.Hotspot_Data13_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 736)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Data14_ComboBoxEdit.Name = "Hotspot_Data14_ComboBoxEdit"
        Me.Hotspot_Data14_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Data14_ComboBoxEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Data14", Me.Hotspot_Data14_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 768)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Data16_CheckEdit.Name = "Hotspot_Data16_CheckEdit"
        Me.Hotspot_Data16_CheckEdit.Text = "Data16"
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Data16_CheckEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Data16", Me.Hotspot_Data16_CheckEdit)
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 800)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Data2_TextEdit.Name = "Hotspot_Data2_TextEdit"
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Data2_TextEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Data2", Me.Hotspot_Data2_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 832)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Enable_CheckEdit.Name = "Hotspot_Enable_CheckEdit"
        Me.Hotspot_Enable_CheckEdit.Text = "Enable"
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Enable_CheckEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Enable", Me.Hotspot_Enable_CheckEdit)
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 864)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Name_TextEdit.Name = "Hotspot_Name_TextEdit"
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Name_TextEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Name", Me.Hotspot_Name_TextEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 896)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Property10_SpinEdit.Name = "Hotspot_Property10_SpinEdit"
        Me.Hotspot_Property10_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Property10_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Property10_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Property10", Me.Hotspot_Property10_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 928)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Property1_ComboBoxEdit.Name = "Hotspot_Property1_ComboBoxEdit"
        Me.Hotspot_Property1_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Property1_ComboBoxEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Property1", Me.Hotspot_Property1_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 960)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Property2_SpinEdit.Name = "Hotspot_Property2_SpinEdit"
        Me.Hotspot_Property2_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Property2_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Property2_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Property2", Me.Hotspot_Property2_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 992)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Property3_SpinEdit.Name = "Hotspot_Property3_SpinEdit"
        Me.Hotspot_Property3_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Property3_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Property3_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Property3", Me.Hotspot_Property3_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1024)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Property4_SpinEdit.Name = "Hotspot_Property4_SpinEdit"
        Me.Hotspot_Property4_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Property4_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Property4_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Property4", Me.Hotspot_Property4_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1056)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Property5_ComboBoxEdit.Name = "Hotspot_Property5_ComboBoxEdit"
        Me.Hotspot_Property5_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Property5_ComboBoxEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Property5", Me.Hotspot_Property5_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1088)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Property6_SpinEdit.Name = "Hotspot_Property6_SpinEdit"
        Me.Hotspot_Property6_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Property6_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Property6_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Property6", Me.Hotspot_Property6_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1120)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Property9_SpinEdit.Name = "Hotspot_Property9_SpinEdit"
        Me.Hotspot_Property9_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Property9_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Property9_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Property9", Me.Hotspot_Property9_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1152)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Rotation_ComboBoxEdit.Name = "Hotspot_Rotation_ComboBoxEdit"
        Me.Hotspot_Rotation_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Rotation_ComboBoxEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Rotation", Me.Hotspot_Rotation_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1184)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Tool_Pset_No_SpinEdit.Name = "Hotspot_Tool_Pset_No_SpinEdit"
        Me.Hotspot_Tool_Pset_No_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Tool_Pset_No_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Tool_Pset_No_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Tool Pset No", Me.Hotspot_Tool_Pset_No_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1216)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Torque_Arm_Value_SpinEdit.Name = "Hotspot_Torque_Arm_Value_SpinEdit"
        Me.Hotspot_Torque_Arm_Value_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Torque_Arm_Value_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Torque_Arm_Value_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Torque Arm Value", Me.Hotspot_Torque_Arm_Value_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1248)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Torque_Settings_SpinEdit.Name = "Hotspot_Torque_Settings_SpinEdit"
        Me.Hotspot_Torque_Settings_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Torque_Settings_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Torque_Settings_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Torque Settings", Me.Hotspot_Torque_Settings_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1280)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Torque_Settings_Unit_ComboBoxEdit.Name = "Hotspot_Torque_Settings_Unit_ComboBoxEdit"
        Me.Hotspot_Torque_Settings_Unit_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Torque_Settings_Unit_ComboBoxEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Torque Settings Unit", Me.Hotspot_Torque_Settings_Unit_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1312)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Torque_Tolerance_SpinEdit.Name = "Hotspot_Torque_Tolerance_SpinEdit"
        Me.Hotspot_Torque_Tolerance_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Torque_Tolerance_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Torque_Tolerance_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Torque Tolerance", Me.Hotspot_Torque_Tolerance_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1344)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Type_ComboBoxEdit.Name = "Hotspot_Type_ComboBoxEdit"
        Me.Hotspot_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Type_ComboBoxEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Type", Me.Hotspot_Type_ComboBoxEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1376)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Hotspot_Type_SpinEdit.Name = "Hotspot_Type_SpinEdit"
        Me.Hotspot_Type_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Hotspot_Type_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Hotspot_Type_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Type", Me.Hotspot_Type_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1408)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Socket_Selection_DropDownButton.Name = "Socket_Selection_DropDownButton"
        Me.Socket_Selection_DropDownButton.Text = "Socket Selection"
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Socket_Selection_DropDownButton)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Socket Selection", Me.Socket_Selection_DropDownButton)
            .TextVisible = False
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1440)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Soft_Guidance_Armed_Delay_Time_SpinEdit.Name = "Soft_Guidance_Armed_Delay_Time_SpinEdit"
        Me.Soft_Guidance_Armed_Delay_Time_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Soft_Guidance_Armed_Delay_Time_SpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.Hotspot_Detail_Data_LayoutControl.Controls.Add(Me.Soft_Guidance_Armed_Delay_Time_SpinEdit)
        With Me.Hotspot_Detail_Data_LayoutControlGroup.AddItem("Soft Guidance Armed Delay Time", Me.Soft_Guidance_Armed_Delay_Time_SpinEdit)
            .TextSize = New System.Drawing.Size(150, 20)
            .Location = New System.Drawing.Point(0, 1472)
            .Size = New System.Drawing.Size(400, 32)
        End With
        Me.Pset_Type01_Hotspot_XtraTabPage.Controls.Add(Me.Hotspot_Detail_Data_LayoutControl)
        Me.Hotspot_Detail_Data_LayoutControl.EndUpdate()
        '
        'Tool_Select_LayoutControl
        '
        Me.Tool_Select_LayoutControl.BeginUpdate()
        Me.Tool_Select_LayoutControl.Name = "Tool_Select_LayoutControl"
        Me.Tool_Select_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tool_Select_LayoutControl.AutoScroll = True
        Me.Tool_Select_Root.GroupBordersVisible = False
        Me.Tool_Select_Root.TextVisible = False
        Me.Tool_Select_Root.Name = "Tool_Select_Root"
        Me.Tool_Select_LayoutControl.Root = Me.Tool_Select_Root
        Me.Tool_Selection_5_ComboBoxEdit.Name = "Tool_Selection_5_ComboBoxEdit"
        Me.Tool_Select_LayoutControl.Controls.Add(Me.Tool_Selection_5_ComboBoxEdit)
        Me.Tool_Selection_5_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Selection_5_ComboBoxEdit
        Me.Tool_Selection_5_ComboBoxEdit_LayoutControlItem.Name = "Tool_Selection_5_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Select_Root.Items.Add(Me.Tool_Selection_5_ComboBoxEdit_LayoutControlItem)
        With Me.Tool_Selection_5_ComboBoxEdit_LayoutControlItem
            .Text = "Tool Selection 5"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.Tool_Selection_6_ComboBoxEdit.Name = "Tool_Selection_6_ComboBoxEdit"
        Me.Tool_Select_LayoutControl.Controls.Add(Me.Tool_Selection_6_ComboBoxEdit)
        Me.Tool_Selection_6_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Selection_6_ComboBoxEdit
        Me.Tool_Selection_6_ComboBoxEdit_LayoutControlItem.Name = "Tool_Selection_6_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Select_Root.Items.Add(Me.Tool_Selection_6_ComboBoxEdit_LayoutControlItem)
        With Me.Tool_Selection_6_ComboBoxEdit_LayoutControlItem
            .Text = "Tool Selection 6"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.Tool_Selection_7_ComboBoxEdit.Name = "Tool_Selection_7_ComboBoxEdit"
        Me.Tool_Select_LayoutControl.Controls.Add(Me.Tool_Selection_7_ComboBoxEdit)
        Me.Tool_Selection_7_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Selection_7_ComboBoxEdit
        Me.Tool_Selection_7_ComboBoxEdit_LayoutControlItem.Name = "Tool_Selection_7_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Select_Root.Items.Add(Me.Tool_Selection_7_ComboBoxEdit_LayoutControlItem)
        With Me.Tool_Selection_7_ComboBoxEdit_LayoutControlItem
            .Text = "Tool Selection 7"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 64)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.Tool_Selection_8_ComboBoxEdit.Name = "Tool_Selection_8_ComboBoxEdit"
        Me.Tool_Select_LayoutControl.Controls.Add(Me.Tool_Selection_8_ComboBoxEdit)
        Me.Tool_Selection_8_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Selection_8_ComboBoxEdit
        Me.Tool_Selection_8_ComboBoxEdit_LayoutControlItem.Name = "Tool_Selection_8_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Select_Root.Items.Add(Me.Tool_Selection_8_ComboBoxEdit_LayoutControlItem)
        With Me.Tool_Selection_8_ComboBoxEdit_LayoutControlItem
            .Text = "Tool Selection 8"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 96)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.Tool_Selection_1_ComboBoxEdit.Name = "Tool_Selection_1_ComboBoxEdit"
        Me.Tool_Select_LayoutControl.Controls.Add(Me.Tool_Selection_1_ComboBoxEdit)
        Me.Tool_Selection_1_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Selection_1_ComboBoxEdit
        Me.Tool_Selection_1_ComboBoxEdit_LayoutControlItem.Name = "Tool_Selection_1_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Select_Root.Items.Add(Me.Tool_Selection_1_ComboBoxEdit_LayoutControlItem)
        With Me.Tool_Selection_1_ComboBoxEdit_LayoutControlItem
            .Text = "Tool Selection 1"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 128)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.Tool_Selection_2_ComboBoxEdit.Name = "Tool_Selection_2_ComboBoxEdit"
        Me.Tool_Select_LayoutControl.Controls.Add(Me.Tool_Selection_2_ComboBoxEdit)
        Me.Tool_Selection_2_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Selection_2_ComboBoxEdit
        Me.Tool_Selection_2_ComboBoxEdit_LayoutControlItem.Name = "Tool_Selection_2_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Select_Root.Items.Add(Me.Tool_Selection_2_ComboBoxEdit_LayoutControlItem)
        With Me.Tool_Selection_2_ComboBoxEdit_LayoutControlItem
            .Text = "Tool Selection 2"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 160)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.Tool_Selection_3_ComboBoxEdit.Name = "Tool_Selection_3_ComboBoxEdit"
        Me.Tool_Select_LayoutControl.Controls.Add(Me.Tool_Selection_3_ComboBoxEdit)
        Me.Tool_Selection_3_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Selection_3_ComboBoxEdit
        Me.Tool_Selection_3_ComboBoxEdit_LayoutControlItem.Name = "Tool_Selection_3_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Select_Root.Items.Add(Me.Tool_Selection_3_ComboBoxEdit_LayoutControlItem)
        With Me.Tool_Selection_3_ComboBoxEdit_LayoutControlItem
            .Text = "Tool Selection 3"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 192)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.Tool_Selection_4_ComboBoxEdit.Name = "Tool_Selection_4_ComboBoxEdit"
        Me.Tool_Select_LayoutControl.Controls.Add(Me.Tool_Selection_4_ComboBoxEdit)
        Me.Tool_Selection_4_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Selection_4_ComboBoxEdit
        Me.Tool_Selection_4_ComboBoxEdit_LayoutControlItem.Name = "Tool_Selection_4_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Select_Root.Items.Add(Me.Tool_Selection_4_ComboBoxEdit_LayoutControlItem)
        With Me.Tool_Selection_4_ComboBoxEdit_LayoutControlItem
            .Text = "Tool Selection 4"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 224)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.Tool_Select_PopupControlContainer.Size = New System.Drawing.Size(300, 295)
        Me.Tool_Select_PopupControlContainer.Name = "Tool_Select_PopupControlContainer"
        Me.Tool_Select_PopupControlContainer.Controls.Add(Me.Tool_Select_LayoutControl)
        Me.Tool_Select_LayoutControl.EndUpdate()
        '
        'ASD_Selection_LayoutControl
        '
        Me.ASD_Selection_LayoutControl.BeginUpdate()
        Me.ASD_Selection_LayoutControl.Name = "ASD_Selection_LayoutControl"
        Me.ASD_Selection_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ASD_Selection_LayoutControl.AutoScroll = True
        Me.ASD_Selection_Root.GroupBordersVisible = False
        Me.ASD_Selection_Root.TextVisible = False
        Me.ASD_Selection_Root.Name = "ASD_Selection_Root"
        Me.ASD_Selection_LayoutControl.Root = Me.ASD_Selection_Root
        Me.ASD_Module_Selection_ComboBoxEdit.Name = "ASD_Module_Selection_ComboBoxEdit"
        Me.ASD_Selection_LayoutControl.Controls.Add(Me.ASD_Module_Selection_ComboBoxEdit)
        Me.ASD_Module_Selection_ComboBoxEdit_LayoutControlItem.Control = Me.ASD_Module_Selection_ComboBoxEdit
        Me.ASD_Module_Selection_ComboBoxEdit_LayoutControlItem.Name = "ASD_Module_Selection_ComboBoxEdit_LayoutControlItem"
        Me.ASD_Selection_Root.Items.Add(Me.ASD_Module_Selection_ComboBoxEdit_LayoutControlItem)
        With Me.ASD_Module_Selection_ComboBoxEdit_LayoutControlItem
            .Text = "ASD Module Selection"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.ASD_Mode_ComboBoxEdit.Name = "ASD_Mode_ComboBoxEdit"
        Me.ASD_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.ASD_Selection_LayoutControl.Controls.Add(Me.ASD_Mode_ComboBoxEdit)
        Me.ASD_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.ASD_Mode_ComboBoxEdit
        Me.ASD_Mode_ComboBoxEdit_LayoutControlItem.Name = "ASD_Mode_ComboBoxEdit_LayoutControlItem"
        Me.ASD_Selection_Root.Items.Add(Me.ASD_Mode_ComboBoxEdit_LayoutControlItem)
        With Me.ASD_Mode_ComboBoxEdit_LayoutControlItem
            .Text = "ASD Mode"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.ASD_Channel_ComboBoxEdit.Name = "ASD_Channel_ComboBoxEdit"
        Me.ASD_Channel_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.ASD_Selection_LayoutControl.Controls.Add(Me.ASD_Channel_ComboBoxEdit)
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.Control = Me.ASD_Channel_ComboBoxEdit
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.Name = "ASD_Channel_ComboBoxEdit_LayoutControlItem"
        Me.ASD_Selection_Root.Items.Add(Me.ASD_Channel_ComboBoxEdit_LayoutControlItem)
        With Me.ASD_Channel_ComboBoxEdit_LayoutControlItem
            .Text = "ASD Channel"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 64)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.ASD_Selection_TextEdit.Name = "ASD_Selection_TextEdit"
        Me.ASD_Selection_LayoutControl.Controls.Add(Me.ASD_Selection_TextEdit)
        With Me.ASD_Selection_Root.AddItem("ASD Selection", Me.ASD_Selection_TextEdit)
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 96)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.ASD_Selection_PopupControlContainer.Size = New System.Drawing.Size(300, 110)
        Me.ASD_Selection_PopupControlContainer.Name = "ASD_Selection_PopupControlContainer"
        Me.ASD_Selection_PopupControlContainer.Controls.Add(Me.ASD_Selection_LayoutControl)
        Me.ASD_Selection_LayoutControl.EndUpdate()
        '
        'Socket_Selection_LayoutControl
        '
        Me.Socket_Selection_LayoutControl.BeginUpdate()
        Me.Socket_Selection_LayoutControl.Name = "Socket_Selection_LayoutControl"
        Me.Socket_Selection_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Socket_Selection_LayoutControl.AutoScroll = True
        Me.Socket_Selection_Root.GroupBordersVisible = False
        Me.Socket_Selection_Root.TextVisible = False
        Me.Socket_Selection_Root.Name = "Socket_Selection_Root"
        Me.Socket_Selection_LayoutControl.Root = Me.Socket_Selection_Root
        Me.Socket_Select_ComboBoxEdit.Name = "Socket_Select_ComboBoxEdit"
        Me.Socket_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Socket_Selection_LayoutControl.Controls.Add(Me.Socket_Select_ComboBoxEdit)
        Me.Socket_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Socket_Select_ComboBoxEdit
        Me.Socket_Select_ComboBoxEdit_LayoutControlItem.Name = "Socket_Select_ComboBoxEdit_LayoutControlItem"
        Me.Socket_Selection_Root.Items.Add(Me.Socket_Select_ComboBoxEdit_LayoutControlItem)
        With Me.Socket_Select_ComboBoxEdit_LayoutControlItem
            .Text = "Socket Select"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.Socket_Reminder_ComboBoxEdit.Name = "Socket_Reminder_ComboBoxEdit"
        Me.Socket_Reminder_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Socket_Selection_LayoutControl.Controls.Add(Me.Socket_Reminder_ComboBoxEdit)
        Me.Socket_Reminder_ComboBoxEdit_LayoutControlItem.Control = Me.Socket_Reminder_ComboBoxEdit
        Me.Socket_Reminder_ComboBoxEdit_LayoutControlItem.Name = "Socket_Reminder_ComboBoxEdit_LayoutControlItem"
        Me.Socket_Selection_Root.Items.Add(Me.Socket_Reminder_ComboBoxEdit_LayoutControlItem)
        With Me.Socket_Reminder_ComboBoxEdit_LayoutControlItem
            .Text = "Socket Reminder"
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(0, 32)
            .Size = New System.Drawing.Size(280, 32)
        End With
        Me.Socket_Selection_PopupControlContainer.Size = New System.Drawing.Size(300, 80)
        Me.Socket_Selection_PopupControlContainer.Name = "Socket_Selection_PopupControlContainer"
        Me.Socket_Selection_PopupControlContainer.Controls.Add(Me.Socket_Selection_LayoutControl)
        Me.Socket_Selection_LayoutControl.EndUpdate()
        '
        'Drop-down popups
        '
        Me.Pset_Type01_Device_Type_DropDownButton.DropDownControl = Me.Tool_Select_PopupControlContainer
        Me.Pset_Type01_ASD_Selection_DropDownButton.DropDownControl = Me.ASD_Selection_PopupControlContainer
        Me.Hotspot_Socket_Selection_DropDownButton.DropDownControl = Me.Socket_Selection_PopupControlContainer
        Me.Socket_Selection_DropDownButton.DropDownControl = Me.Socket_Selection_PopupControlContainer
        '
        'Timers and worker
        '
        Me.Display_Delay_Timer.Interval = 100
        Me.Display_Delay_Timer.SynchronizingObject = Me
        Me.Display_Delay_Timer.Enabled = False
        Me.Pset_Node_Change_Delay_Timer.Interval = 100
        Me.Pset_Node_Change_Delay_Timer.SynchronizingObject = Me
        Me.Pset_Node_Change_Delay_Timer.Enabled = False
        Me.Store_Database_BackgroundWorker.WorkerReportsProgress = True
        '
        'Main_Pset_Settings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(750, 690)
        Me.Controls.Add(Me.Pset_Settings_NavigationFrame)
        Me.Controls.Add(Me.Button_PanelControl)
        Me.Controls.Add(Me.Tool_Select_PopupControlContainer)
        Me.Controls.Add(Me.ASD_Selection_PopupControlContainer)
        Me.Controls.Add(Me.Socket_Selection_PopupControlContainer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main_Pset_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub
End Class
