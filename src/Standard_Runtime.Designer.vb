' Designer part of Standard_Runtime: the controls, timers and workers that the code uses, plainly laid out.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents First_Start_Job_Timer As Timers.Timer
    Friend WithEvents Screen_Protect_Timer As Timers.Timer
    Friend WithEvents Update_Time_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Tool_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Action_Confirm_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Data_Input_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Data_Output_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Work_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Work_Out_Work_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Pick_Light_Work_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Vision_Camera_Work_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Barcode_Scanner_Start_BackgroundWorker As System.ComponentModel.BackgroundWorker

    Friend WithEvents Abort_Job_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Angle_Chart_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents BarcodeLabel As System.Windows.Forms.Label
    Friend WithEvents Barcode_Input_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Bolt_Counter_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CPK_Chart_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Comment_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Confirm_Timer As System.Timers.Timer
    Friend WithEvents Count_Down_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Current_Angle_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Current_Condition As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Job_Code_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Job_Code_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Current_Job_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents Current_Job_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Current_Job_Info_Label As System.Windows.Forms.Label
    Friend WithEvents Current_Job_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Current_Pick_Light_Count_Display_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Position As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Position_Display_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Current_Position_Display_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Pset_Display_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Current_Pset_Name_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Speed As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Step_Display_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Current_Step_Display_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Step_Status_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Torque_Display_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Data_In_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Data_Input_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Database_Type01_Button_Panel_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents DetailTabNavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Device_Status_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Display_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Emulate_Tag_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Exit_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Finish_Count_Down_Timer As System.Timers.Timer
    Friend WithEvents Finish_Job_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Finished_Tileitem As DevExpress.XtraEditors.TileItem
    Friend WithEvents FlyoutPanel1 As DevExpress.Utils.FlyoutPanel
    Friend WithEvents FlyoutPanel3_Label_Control As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Flyout_Panel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents GC_IO_Status As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridColumn43 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Hardware_Initialize_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Help_Type_Check_Edit_Group As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Data_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Hotspot_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents IO_Box_SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Job_Backleft_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Job_Code_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Configuration_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Job_Counter_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Detail_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents Job_Detail_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Job_Detail_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Job_Finish_Check_Timer As System.Timers.Timer
    Friend WithEvents Job_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Job_History_DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents Job_Info_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Job_Info_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Job_Info_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Job_Inpos_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Job_Inpos_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Job_NG_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Job_Operation_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Job_Reset_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Job_Select_BarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Job_Select_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Job_Select_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Job_Select_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Job_Select_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Job_Start_BarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Job_Start_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Job_Status_Label As System.Windows.Forms.Label
    Friend WithEvents Job_Step_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Job_Step_Finish_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Job_Step_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents Job_Step_Info_Label As System.Windows.Forms.Label
    Friend WithEvents Job_Step_Info_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Job_Steps_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Keyboard_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LBL_JOB_IN_POS_OUT_POS As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Last_Bolt_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Loading_ProgressPanel As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents Log_Sequence_TileControl As DevExpress.XtraEditors.TileControl
    Friend WithEvents Login_User_Form_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Main_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Measure_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents MemoEdit_Step_Data As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Menu_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents Message_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents Message_Label As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NG_Picture_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents NavigationFrame_Runtime As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Next_Bolt_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents OK_Picture_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Operation_Hint_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PGB_Command_Progress As Position_ProgressBar
    Friend WithEvents Param_Prompt As DevExpress.Utils.FlyoutPanel
    Friend WithEvents Picture_Display_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Position_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Control_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Press_Counter_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Previous_Bolt_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Previous_Step_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Print_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Product_And_Station_Setup_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset03_Data_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Finish_Count_Down_Label As System.Windows.Forms.Label
    Friend WithEvents Pset_Image_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Pset_Name_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Pset_Next_BarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Pset_Redo_Button As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Select_BarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Pset_Start_BarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Pset_Timer As System.Timers.Timer
    Friend WithEvents Pset_Type01_Confirm_Timer As System.Timers.Timer
    Friend WithEvents Pset_Type01_Timer As System.Timers.Timer
    Friend WithEvents Pset_Type03_Clear_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type03_Confirm_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type03_Finish_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type03_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type03_Input_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Type03_Keyboard_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Pset_Type03_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Pset_Type03_ProgressBarControl As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents Pset_Type03_TileControl As DevExpress.XtraEditors.TileControl
    Friend WithEvents Pset_Type04_Confirm_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type04_Print_Label_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type04_Save_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type05_Finish_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type07_Clear_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type07_Confirm_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type07_Cycle_Scanner As System.Timers.Timer
    Friend WithEvents Pset_Type07_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Pset_Type07_Reset_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type07_Result_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Pset_Type07_Show_Export_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Pset_Type07_VisionControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Pset_Type_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Pset_info_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Remote_Web_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Repeat_Step_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Reset_Job_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Runtime_ListBox As System.Windows.Forms.ListBox
    Friend WithEvents Runtime_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Runtime_Navigation_Frame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Runtime_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Scan_Barcode_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Scanner_Counter_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Screen_Message_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Screw_Count_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Send_To_Barcode_Machine_Status_FlyPanel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents Sensor_Counter_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Setting_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Skip_Step_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Small_Footer_Text_Info_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Socket_Reminder_MoveText As HslControls.HslMoveText
    Friend WithEvents Socket_Reminder_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Standard_Runtime_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Standard_Runtime_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Start_Count_Down_Timer As System.Timers.Timer
    Friend WithEvents Start_Pause_Button_TileItem As DevExpress.XtraEditors.TileItem
    Friend WithEvents Station_Main As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Status_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Status_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Step_Button_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Step_Data_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Step_Display_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Step_Display_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Step_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Step_Operation_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TF_User_Message As DevExpress.Utils.FlyoutPanel
    Friend WithEvents TabPageControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TableLayoutPanel0 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TileBar4 As DevExpress.XtraEditors.TileControl
    Friend WithEvents Time_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Time_Timer As System.Timers.Timer
    Friend WithEvents Timer_Running_VF As System.Timers.Timer
    Friend WithEvents Tool_3_Error_TextBox As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Tool_7_Data_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Tool_Counter_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Tool_Data_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Tool_Disconnect_Timer As System.Timers.Timer
    Friend WithEvents Tool_Status_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Torque_Chart_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents User_Info_Button As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents User_Info_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents User_Module_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Vision_Counter_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Vision_Page_VisionCamera1Display As System.Windows.Forms.PictureBox
    Friend WithEvents Vision_Result_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Work_Picture_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Work_Piece_ID_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Work_Time_Display_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Work_Time_Display_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabbed_Panel As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents fatal_error_info_alert As DevExpress.XtraEditors.LabelControl

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ASD_Auto_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.ASD_ControlPanel_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.ASD_ControlPanel_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ASD_ControlPanel_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.ASD_Data_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ASD_Data_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ASD_Manual_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.ASD_Manual_Start_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ASD_Manual_Start_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ASD_NG_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.ASD_Total_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Abort_Job_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Abort_Job_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.About_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.About_SimpleButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.About_SimpleButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Action_Confirm_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Additional_App_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.After_Vision_Camera_Work_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Angle_Chart_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Application_ID_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Application_ID_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.Barcode_Input_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Barcode_Scanner_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Barcode_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Barcode_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Bolt_Counter_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Bolt_Operation_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Bolt_Operation_XtraTabPage_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Bolt_Operation_XtraTabPage_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Bottom_Button_TileControl = New DevExpress.XtraEditors.TileControl()
        Me.Bottom_Button_TileControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Bottom_Button_TileGroup = New DevExpress.XtraEditors.TileGroup()
        Me.Bottom_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Bottom_XtraTabControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Buzzer_Timer = New System.Timers.Timer()
        Me.CPK_Chart_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.CPK_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.CPK_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Calc_CPK_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Calc_Sigama_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Comment_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Confirm_Timer = New System.Timers.Timer()
        Me.Count_Down_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Current_Angle_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Current_Angle_Display_GroupControl_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Current_Angle_Display_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Current_Angle_Display_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Current_Angle_Display_SimpleLabelItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Current_Angle_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Current_Batch_Count_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Current_Batch_Count_Display_GroupControl_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Current_Batch_Count_Display_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Current_Batch_Count_Display_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Current_Batch_Count_Display_SimpleLabelItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Current_Condition = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Error_Count_Display_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Current_Job_Code_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Job_Code_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Current_Job_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Current_Job_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Current_Job_Info_Label = New System.Windows.Forms.Label()
        Me.Current_Job_Status_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Current_Job_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Current_Max_Angle_Display_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Current_Max_Torque_Display_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Current_Min_Angle_Display_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Current_Min_Torque_Display_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Current_Pick_Light_Count_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Current_Pick_Light_Count_Display_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Current_Pick_Light_Count_Display_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Pick_Light_Count_Display_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Current_Pick_Light_Count_Display_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Current_Pick_Light_Count_Display_SimpleLabelItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Current_Position = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Position_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Current_Position_Display_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Pset_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Current_Pset_Name_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Result_View_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Current_Speed = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Step_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Current_Step_Display_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Step_Status_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Torque_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Current_Torque_Display_GroupControl_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Current_Torque_Display_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Current_Torque_Display_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Torque_Display_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Current_Torque_Display_SimpleLabelItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Current_Work_Time_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Current_Work_Time_Display_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Current_Work_Time_Display_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Current_Work_Time_Display_SimpleLabelItem_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Current_Work_Time_Display_SimpleLabelItem_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Cycle_Start_Timer = New System.Timers.Timer()
        Me.Data_Analysis_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Data_Analysis_SimpleButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Data_Analysis_SimpleButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Data_In_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Data_Input_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Data_Input_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Data_Output_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Datetime_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Datetime_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Datetime_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Delay_Abort_Timer = New System.Timers.Timer()
        Me.DetailTabNavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Detail_Display_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Detail_Display_NavigationFrame_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Status_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Device_Status_GridControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Status_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Device_Status_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Device_Status_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.E1_Real_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.E1_Target_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.E2_Real_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.E2_Target_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.E3_Real_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.E3_Target_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.E4_Real_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.E4_Target_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem24 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Emulate_Tag_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Exit_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Exit_System_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Exit_System_SimpleButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Exit_System_SimpleButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Exit_Timer = New System.Timers.Timer()
        Me.Export_Result_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Export_Result_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Finish_Count_Down_Timer = New System.Timers.Timer()
        Me.Finish_Job_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Finished_Tileitem = New DevExpress.XtraEditors.TileItem()
        Me.First_Run_Timer = New System.Timers.Timer()
        Me.First_Start_Job_Timer = New System.Timers.Timer()
        Me.Flash_Timer_1 = New System.Timers.Timer()
        Me.Flash_Timer_2 = New System.Timers.Timer()
        Me.Flash_Timer_3 = New System.Timers.Timer()
        Me.Flash_Timer_4 = New System.Timers.Timer()
        Me.Flash_Timer_5 = New System.Timers.Timer()
        Me.Flash_Timer_6 = New System.Timers.Timer()
        Me.Flash_Timer_7 = New System.Timers.Timer()
        Me.Flash_Timer_8 = New System.Timers.Timer()
        Me.FlyoutPanel1 = New DevExpress.Utils.FlyoutPanel()
        Me.FlyoutPanel3_Label_Control = New DevExpress.XtraEditors.LabelControl()
        Me.Flyout_Panel = New DevExpress.Utils.FlyoutPanel()
        Me.GC_IO_Status = New DevExpress.XtraGrid.GridControl()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.Hardware_Initialize_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Help_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Help_Type_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Help_Type_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Help_Type_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Help_Type_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Help_Type_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Help_Type_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Help_Type_Select_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Help_Type_Select_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Help_Type_Select_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Hide_Pset01_Disable_Reason_Timer = New System.Timers.Timer()
        Me.Hide_Status_FlyPanel_Timer = New System.Timers.Timer()
        Me.History_Barcode_Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.History_Barcode_DataGridView = New System.Windows.Forms.DataGridView()
        Me.History_Barcode_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.History_ID_Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.History_Worktime_Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hotspot_Data_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.Hotspot_PictureBox = New System.Windows.Forms.PictureBox()
        Me.IO_Box_Cycle_Output_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.IO_Box_SerialPort = New System.IO.Ports.SerialPort()
        Me.IO_Status_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.IO_Status_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IO_Status_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IO_Status_Result_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IO_Status_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.IO_Work_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.IO_Work_Out_Work_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Job_Abort_Scan = New System.Timers.Timer()
        Me.Job_Abort_SerialPort = New System.IO.Ports.SerialPort()
        Me.Job_Backleft_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Job_Code_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Configuration_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Job_Counter_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Cycle_Scanner = New System.Timers.Timer()
        Me.Job_Detail_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Job_Detail_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Job_Detail_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Job_Display_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Job_Display_GridControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Display_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Job_Extra_Abort_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Job_Finish_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Job_Finish_Check_Timer = New System.Timers.Timer()
        Me.Job_Finish_IO_Detect_Timer = New System.Timers.Timer()
        Me.Job_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Job_History_DataGridView = New System.Windows.Forms.DataGridView()
        Me.Job_ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Job_Info_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Job_Info_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Job_Info_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Job_Inpos_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Job_Inpos_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Job_Inpos_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Job_Inpos_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Job_List_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Job_List_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Job_List_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Job_NG_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Job_NOK_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Job_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Job_OK_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Job_Operation_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Job_Reset_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Job_Select_BarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.Job_Select_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Job_Select_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Job_Select_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.Job_Select_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Job_Start_BarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.Job_Start_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Job_Status_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Job_Status_Label = New System.Windows.Forms.Label()
        Me.Job_Status_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Job_Step_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Job_Step_Finish_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Job_Step_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Job_Step_Info_Label = New System.Windows.Forms.Label()
        Me.Job_Step_Info_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Job_Step_Select_Timer = New System.Timers.Timer()
        Me.Job_Steps_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Keyboard_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.LBL_JOB_IN_POS_OUT_POS = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.Last_Bolt_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Last_Bolt_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Last_Bolt_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Last_Step_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Load_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Load_ProgressPanel = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.Loading_ProgressPanel = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.Local_DataBase_Upload_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Local_DataBase_Upload_Timer = New System.Timers.Timer()
        Me.Log_ListBox = New System.Windows.Forms.ListBox()
        Me.Log_Sequence_TileControl = New DevExpress.XtraEditors.TileControl()
        Me.Log_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Login_User_Form_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Logo_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.Logo_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Logo_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Main_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Manual_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Manual_Cancel_SimpleButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Manual_Cancel_SimpleButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Manual_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Manual_FlyoutPanel_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Manual_FlyoutPanel_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Measure_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.MemoEdit_Step_Data = New DevExpress.XtraEditors.MemoEdit()
        Me.Menu_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Message_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Message_Label = New DevExpress.XtraEditors.LabelControl()
        Me.NG_Picture_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.NG_Release_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.NG_Release_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NavigationFrame_Runtime = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.NavigationPage1 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.NavigationPage2 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Next_Bolt_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Next_Bolt_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Next_Bolt_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Next_Step_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.OK_Picture_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Open_Additional_App_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Operation_Hint_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.PGB_Command_Progress = New Position_ProgressBar()
        Me.Param_Prompt = New DevExpress.Utils.FlyoutPanel()
        Me.Pick_Light_Work_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Picture_Display_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Picture_Display_NavigationPage_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Picture_Display_NavigationPage_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Picture_Display_NavigationPage_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Picture_Display_NavigationPage_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Picture_Display_NavigationPage_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Picture_Display_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Position_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_ControlPanel_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Position_ControlPanel_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Position_ControlPanel_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Position_Control_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Position_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Position_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Position_Data_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Position_Work_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Work_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Press_Counter_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Previous_Bolt_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Previous_Step_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Print_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Product_And_Station_Setup_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Production_Data_DataGridView = New System.Windows.Forms.DataGridView()
        Me.Production_Data_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Pset03_Data_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Pset_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Empty_Result_View_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Finish_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Pset_Finish_Count_Down_Label = New System.Windows.Forms.Label()
        Me.Pset_Image_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Pset_Name_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Pset_Next_BarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.Pset_Redo_Button = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Select_BarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.Pset_Start_BarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.Pset_Timer = New System.Timers.Timer()
        Me.Pset_Type01_Confirm_Timer = New System.Timers.Timer()
        Me.Pset_Type01_Cycle_Scanner_1 = New System.Timers.Timer()
        Me.Pset_Type01_Cycle_Scanner_2 = New System.Timers.Timer()
        Me.Pset_Type01_Cycle_Scanner_3 = New System.Timers.Timer()
        Me.Pset_Type01_Cycle_Scanner_4 = New System.Timers.Timer()
        Me.Pset_Type01_Cycle_Scanner_5 = New System.Timers.Timer()
        Me.Pset_Type01_Cycle_Scanner_6 = New System.Timers.Timer()
        Me.Pset_Type01_Cycle_Scanner_7 = New System.Timers.Timer()
        Me.Pset_Type01_Cycle_Scanner_8 = New System.Timers.Timer()
        Me.Pset_Type01_Result_View_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type01_Result_View_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type01_Result_View_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type01_Timer = New System.Timers.Timer()
        Me.Pset_Type02_Confirm_TileControl = New DevExpress.XtraEditors.TileControl()
        Me.Pset_Type02_Confirm_TileControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type02_Confirm_TileGroup = New DevExpress.XtraEditors.TileGroup()
        Me.Pset_Type02_Confirm_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type02_Result_View_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type02_Result_View_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type02_Result_View_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type02_Timer = New System.Timers.Timer()
        Me.Pset_Type03_Clear_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type03_Confirm_Enter_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type03_Confirm_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type03_Data_Enter_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pset_Type03_Data_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Pset_Type03_Data_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Data_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Type03_Finish_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type03_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Pset_Type03_Input_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Pset_Type03_Keyboard_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.Pset_Type03_Operate_TileControl = New DevExpress.XtraEditors.TileControl()
        Me.Pset_Type03_Operate_TileControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type03_Operate_TileItem = New DevExpress.XtraEditors.TileGroup()
        Me.Pset_Type03_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Pset_Type03_ProgressBarControl = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.Pset_Type03_Result_View_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type03_Result_View_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type03_Result_View_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type03_Show_Keyboard_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type03_TileControl = New DevExpress.XtraEditors.TileControl()
        Me.Pset_Type04_Confirm_Export_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type04_Confirm_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type04_Operate_TileControl = New DevExpress.XtraEditors.TileControl()
        Me.Pset_Type04_Operate_TileControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type04_Operate_TileGroup = New DevExpress.XtraEditors.TileGroup()
        Me.Pset_Type04_Print_Label_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type04_Result_View_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type04_Result_View_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type04_Result_View_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type04_Save_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type04_Show_Export_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type05_Cycle_Scanner = New System.Timers.Timer()
        Me.Pset_Type05_Finish_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type05_Result_View_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type06_Cycle_Scanner = New System.Timers.Timer()
        Me.Pset_Type06_Result_View_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type06_Result_View_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type06_Result_View_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type07_Clear_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type07_Confirm_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type07_Cycle_Scanner = New System.Timers.Timer()
        Me.Pset_Type07_Finish_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type07_Force_Finish_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type07_Operate_TileControl = New DevExpress.XtraEditors.TileControl()
        Me.Pset_Type07_Operate_TileGroup = New DevExpress.XtraEditors.TileGroup()
        Me.Pset_Type07_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.Pset_Type07_Reset_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type07_Result_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Pset_Type07_Result_View_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type07_Result_View_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type07_Result_View_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type07_Show_Export_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type07_Start_Act_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Pset_Type07_VisionControl = New DevExpress.XtraEditors.PanelControl()
        Me.Pset_Type_Result_View_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Pset_Type_Result_View_NavigationFrame_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_info_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Redisplay_Oval_Timer_1 = New System.Timers.Timer()
        Me.Redisplay_Oval_Timer_2 = New System.Timers.Timer()
        Me.Redisplay_Oval_Timer_3 = New System.Timers.Timer()
        Me.Redisplay_Oval_Timer_4 = New System.Timers.Timer()
        Me.Redisplay_Oval_Timer_5 = New System.Timers.Timer()
        Me.Redisplay_Oval_Timer_6 = New System.Timers.Timer()
        Me.Redisplay_Oval_Timer_7 = New System.Timers.Timer()
        Me.Redisplay_Oval_Timer_8 = New System.Timers.Timer()
        Me.Redo_Step_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Remote_Web_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Repeat_Step_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemPictureEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemPictureEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemTextEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Reset_Job_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Runtime_ListBox = New System.Windows.Forms.ListBox()
        Me.Runtime_Navigation_Frame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Runtime_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.Runtime_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Runtime_SimpleButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Runtime_SimpleButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Save_Status_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Save_Status_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Scan_Barcode_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Scanner_Counter_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Screen_Message_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Screen_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Screen_Message_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Screen_Protect_Timer = New System.Timers.Timer()
        Me.Screw_Count_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Search_Barcode_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Select_Job_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Send_To_Barcode_Machine_Status_FlyPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Sensor_Counter_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Setting_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Settings_View_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Show_Desktop_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Show_Desktop_SimpleButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Show_Desktop_SimpleButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Show_Tightening_Data_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Skip_Step_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Small_Footer_Text_Info_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Socket_Reminder_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Socket_Reminder_HslMoveText = New HslControls.HslMoveText()
        Me.Socket_Reminder_MoveText = New HslControls.HslMoveText()
        Me.Socket_Reminder_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.Standard_Runtime_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Standard_Runtime_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.Start_Count_Down_Timer = New System.Timers.Timer()
        Me.Start_Pause_Button_TileItem = New DevExpress.XtraEditors.TileItem()
        Me.Starting_Condition_Message_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Starting_Condition_Message_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Station_Main = New DevExpress.XtraEditors.PanelControl()
        Me.Station_Title_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Station_Title_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Station_Title_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_Delay_Display = New System.Timers.Timer()
        Me.Status_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Status_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Status_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.StepProgressBarItem1 = New DevExpress.XtraEditors.StepProgressBarItem()
        Me.StepProgressBarItem2 = New DevExpress.XtraEditors.StepProgressBarItem()
        Me.StepProgressBarItem3 = New DevExpress.XtraEditors.StepProgressBarItem()
        Me.StepProgressBarItem4 = New DevExpress.XtraEditors.StepProgressBarItem()
        Me.Step_Button_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Step_Data_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Step_Delay_Timer = New System.Timers.Timer()
        Me.Step_Device_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Step_Display_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Step_Display_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.Step_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Step_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Step_Operation_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Step_Status_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.System_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.System_Settings_SimpleButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.System_Settings_SimpleButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TF_User_Message = New DevExpress.Utils.FlyoutPanel()
        Me.TabPageControl = New DevExpress.XtraTab.XtraTabControl()
        Me.TableLayoutPanel0 = New System.Windows.Forms.TableLayoutPanel()
        Me.Table_Display_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.TileBar4 = New DevExpress.XtraEditors.TileControl()
        Me.Time_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Time_Timer = New System.Timers.Timer()
        Me.Timer_Running_VF = New System.Timers.Timer()
        Me.Tool_3_Error_TextBox = New DevExpress.XtraEditors.LabelControl()
        Me.Tool_7_Data_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Tool_Connect_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Tool_Counter_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Tool_Data_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Tool_Disable_Reason_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Tool_Disable_Reason_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Tool_Disconnect_Timer = New System.Timers.Timer()
        Me.Tool_Inpos_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Tool_Inpos_FlyoutPanel_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Tool_Status_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Torque_Chart_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Tower_Light_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Update_Time_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.User_Info_Button = New DevExpress.XtraEditors.SimpleButton()
        Me.User_Info_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.User_Module_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.User_Name_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.User_Name_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.User_Name_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.View_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.View_NavigationFrame_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.View_NavigationFrame_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Vision_Act_Count_Down_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Vision_Act_Count_Down_GroupControl_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Vision_Act_Count_Down_GroupControl_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Vision_Act_Count_Down_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Vision_Act_Count_Down_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Vision_Act_Delay_Timer = New System.Timers.Timer()
        Me.Vision_Camera_Work_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Vision_Counter_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Vision_Delay_Display_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Vision_Display_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Vision_Finish_Delay_Timer = New System.Timers.Timer()
        Me.Vision_Page_VisionCamera1Display = New System.Windows.Forms.PictureBox()
        Me.Vision_PictureBox = New System.Windows.Forms.PictureBox()
        Me.Vision_Result_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.Work_Picture_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Work_Piece_ID_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Work_Time_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Work_Time_Display_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Work_Time_Display_Timer = New System.Timers.Timer()
        Me.Work_View_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Work_View_NavigationPage_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Work_View_NavigationPage_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage7 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage8 = New DevExpress.XtraTab.XtraTabPage()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.fatal_error_info_alert = New DevExpress.XtraEditors.LabelControl()
        Me.SuspendLayout()
        Me.ASD_ControlPanel_XtraTabPage.Name = "ASD_ControlPanel_XtraTabPage"
        Me.ASD_Data_SimpleButton.Name = "ASD_Data_SimpleButton"
        Me.ASD_Manual_Start_SpinEdit.Name = "ASD_Manual_Start_SpinEdit"
        Me.About_SimpleButton.Name = "About_SimpleButton"
        Me.About_SimpleButton_SidePanel.Name = "About_SimpleButton_SidePanel"
        Me.Action_Confirm_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Additional_App_XtraTabPage.Name = "Additional_App_XtraTabPage"
        Me.After_Vision_Camera_Work_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Angle_Chart_XtraTabPage.Name = "Angle_Chart_XtraTabPage"
        Me.Application_ID_LabelControl.Name = "Application_ID_LabelControl"
        Me.Application_ID_XtraTabPage.Name = "Application_ID_XtraTabPage"
        Me.BarcodeLabel.Name = "BarcodeLabel"
        Me.Barcode_Input_TextEdit.Name = "Barcode_Input_TextEdit"
        Me.Barcode_Scanner_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Barcode_SidePanel.Name = "Barcode_SidePanel"
        Me.Barcode_TextEdit.Name = "Barcode_TextEdit"
        Me.Bolt_Counter_TextEdit.Name = "Bolt_Counter_TextEdit"
        Me.Bolt_Operation_XtraTabPage.Name = "Bolt_Operation_XtraTabPage"
        Me.Bottom_Button_TileControl.Name = "Bottom_Button_TileControl"
        Me.Bottom_XtraTabControl.Name = "Bottom_XtraTabControl"
        Me.Buzzer_Timer.Enabled = False
        Me.Buzzer_Timer.SynchronizingObject = Me
        Me.CPK_Chart_XtraTabPage.Name = "CPK_Chart_XtraTabPage"
        Me.CPK_LabelControl.Name = "CPK_LabelControl"
        Me.CPK_XtraTabPage.Name = "CPK_XtraTabPage"
        Me.Calc_CPK_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Calc_Sigama_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Comment_SimpleButton.Name = "Comment_SimpleButton"
        Me.Confirm_Timer.Enabled = False
        Me.Confirm_Timer.SynchronizingObject = Me
        Me.Current_Angle_Display_GroupControl.Name = "Current_Angle_Display_GroupControl"
        Me.Current_Batch_Count_Display_GroupControl.Name = "Current_Batch_Count_Display_GroupControl"
        Me.Current_Condition.Name = "Current_Condition"
        Me.Current_Job_Code_LabelControl.Name = "Current_Job_Code_LabelControl"
        Me.Current_Job_Code_TextEdit.Name = "Current_Job_Code_TextEdit"
        Me.Current_Job_GridControl.Name = "Current_Job_GridControl"
        Me.Current_Job_GridView.Name = "Current_Job_GridView"
        Me.Current_Job_Info_Label.Name = "Current_Job_Info_Label"
        Me.Current_Job_TextEdit.Name = "Current_Job_TextEdit"
        Me.Current_Pick_Light_Count_Display_GroupControl.Name = "Current_Pick_Light_Count_Display_GroupControl"
        Me.Current_Pick_Light_Count_Display_LabelControl.Name = "Current_Pick_Light_Count_Display_LabelControl"
        Me.Current_Position.Name = "Current_Position"
        Me.Current_Position_Display_GroupControl.Name = "Current_Position_Display_GroupControl"
        Me.Current_Position_Display_LabelControl.Name = "Current_Position_Display_LabelControl"
        Me.Current_Pset_Display_GroupControl.Name = "Current_Pset_Display_GroupControl"
        Me.Current_Pset_Name_LabelControl.Name = "Current_Pset_Name_LabelControl"
        Me.Current_Speed.Name = "Current_Speed"
        Me.Current_Step_Display_GroupControl.Name = "Current_Step_Display_GroupControl"
        Me.Current_Step_Display_LabelControl.Name = "Current_Step_Display_LabelControl"
        Me.Current_Step_Status_LabelControl.Name = "Current_Step_Status_LabelControl"
        Me.Current_Torque_Display_GroupControl.Name = "Current_Torque_Display_GroupControl"
        Me.Current_Torque_Display_LabelControl.Name = "Current_Torque_Display_LabelControl"
        Me.Current_Work_Time_Display_GroupControl.Name = "Current_Work_Time_Display_GroupControl"
        Me.Cycle_Start_Timer.Enabled = False
        Me.Cycle_Start_Timer.SynchronizingObject = Me
        Me.Data_Analysis_SimpleButton.Name = "Data_Analysis_SimpleButton"
        Me.Data_Analysis_SimpleButton_SidePanel.Name = "Data_Analysis_SimpleButton_SidePanel"
        Me.Data_In_TextEdit.Name = "Data_In_TextEdit"
        Me.Data_Input_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Data_Input_TextEdit.Name = "Data_Input_TextEdit"
        Me.Data_Output_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Datetime_LabelControl.Name = "Datetime_LabelControl"
        Me.Datetime_SidePanel.Name = "Datetime_SidePanel"
        Me.Delay_Abort_Timer.Enabled = False
        Me.Delay_Abort_Timer.SynchronizingObject = Me
        Me.DetailTabNavigationFrame.Name = "DetailTabNavigationFrame"
        Me.Detail_Display_NavigationFrame.Name = "Detail_Display_NavigationFrame"
        Me.Device_Status_GridControl.Name = "Device_Status_GridControl"
        Me.Device_Status_GridView.Name = "Device_Status_GridView"
        Me.Device_Status_XtraTabPage.Name = "Device_Status_XtraTabPage"
        Me.Emulate_Tag_SimpleButton.Name = "Emulate_Tag_SimpleButton"
        Me.Exit_SimpleButton.Name = "Exit_SimpleButton"
        Me.Exit_System_SimpleButton.Name = "Exit_System_SimpleButton"
        Me.Exit_System_SimpleButton_SidePanel.Name = "Exit_System_SimpleButton_SidePanel"
        Me.Exit_Timer.Enabled = False
        Me.Exit_Timer.SynchronizingObject = Me
        Me.Export_Result_MemoEdit.Name = "Export_Result_MemoEdit"
        Me.Export_Result_XtraTabPage.Name = "Export_Result_XtraTabPage"
        Me.Finish_Count_Down_Timer.Enabled = False
        Me.Finish_Count_Down_Timer.SynchronizingObject = Me
        Me.First_Run_Timer.Enabled = False
        Me.First_Run_Timer.SynchronizingObject = Me
        Me.First_Start_Job_Timer.Enabled = False
        Me.First_Start_Job_Timer.SynchronizingObject = Me
        Me.Flash_Timer_1.Enabled = False
        Me.Flash_Timer_1.SynchronizingObject = Me
        Me.Flash_Timer_2.Enabled = False
        Me.Flash_Timer_2.SynchronizingObject = Me
        Me.Flash_Timer_3.Enabled = False
        Me.Flash_Timer_3.SynchronizingObject = Me
        Me.Flash_Timer_4.Enabled = False
        Me.Flash_Timer_4.SynchronizingObject = Me
        Me.Flash_Timer_5.Enabled = False
        Me.Flash_Timer_5.SynchronizingObject = Me
        Me.Flash_Timer_6.Enabled = False
        Me.Flash_Timer_6.SynchronizingObject = Me
        Me.Flash_Timer_7.Enabled = False
        Me.Flash_Timer_7.SynchronizingObject = Me
        Me.Flash_Timer_8.Enabled = False
        Me.Flash_Timer_8.SynchronizingObject = Me
        Me.FlyoutPanel1.Name = "FlyoutPanel1"
        Me.FlyoutPanel3_Label_Control.Name = "FlyoutPanel3_Label_Control"
        Me.Flyout_Panel.Name = "Flyout_Panel"
        Me.GC_IO_Status.Name = "GC_IO_Status"
        Me.GridView1.Name = "GridView1"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl6.Name = "GroupControl6"
        Me.Help_Type_Cancel_SimpleButton.Name = "Help_Type_Cancel_SimpleButton"
        Me.Help_Type_Confirm_SimpleButton.Name = "Help_Type_Confirm_SimpleButton"
        Me.Help_Type_Select_ComboBoxEdit.Name = "Help_Type_Select_ComboBoxEdit"
        Me.Help_Type_Select_FlyoutPanel.Name = "Help_Type_Select_FlyoutPanel"
        Me.Hide_Pset01_Disable_Reason_Timer.Enabled = False
        Me.Hide_Pset01_Disable_Reason_Timer.SynchronizingObject = Me
        Me.Hide_Status_FlyPanel_Timer.Enabled = False
        Me.Hide_Status_FlyPanel_Timer.SynchronizingObject = Me
        Me.History_Barcode_DataGridView.Name = "History_Barcode_DataGridView"
        Me.History_Barcode_XtraTabPage.Name = "History_Barcode_XtraTabPage"
        Me.Hotspot_Data_Panel.Name = "Hotspot_Data_Panel"
        Me.Hotspot_PictureBox.Name = "Hotspot_PictureBox"
        Me.IO_Box_Cycle_Output_BackgroundWorker.WorkerSupportsCancellation = True
        Me.IO_Status_GridControl.Name = "IO_Status_GridControl"
        Me.IO_Status_GridView.Name = "IO_Status_GridView"
        Me.IO_Status_XtraTabPage.Name = "IO_Status_XtraTabPage"
        Me.IO_Work_BackgroundWorker.WorkerSupportsCancellation = True
        Me.IO_Work_Out_Work_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Job_Abort_Scan.Enabled = False
        Me.Job_Abort_Scan.SynchronizingObject = Me
        Me.Job_Code_TextEdit.Name = "Job_Code_TextEdit"
        Me.Job_Configuration_SimpleButton.Name = "Job_Configuration_SimpleButton"
        Me.Job_Counter_TextEdit.Name = "Job_Counter_TextEdit"
        Me.Job_Cycle_Scanner.Enabled = False
        Me.Job_Cycle_Scanner.SynchronizingObject = Me
        Me.Job_Detail_GridControl.Name = "Job_Detail_GridControl"
        Me.Job_Detail_GridView.Name = "Job_Detail_GridView"
        Me.Job_Detail_XtraTabPage.Name = "Job_Detail_XtraTabPage"
        Me.Job_Display_GridControl.Name = "Job_Display_GridControl"
        Me.Job_Display_GridView.Name = "Job_Display_GridView"
        Me.Job_Extra_Abort_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Job_Finish_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Job_Finish_Check_Timer.Enabled = False
        Me.Job_Finish_Check_Timer.SynchronizingObject = Me
        Me.Job_Finish_IO_Detect_Timer.Enabled = False
        Me.Job_Finish_IO_Detect_Timer.SynchronizingObject = Me
        Me.Job_GridView.Name = "Job_GridView"
        Me.Job_History_DataGridView.Name = "Job_History_DataGridView"
        Me.Job_Info_PanelControl.Name = "Job_Info_PanelControl"
        Me.Job_Info_XtraTabPage.Name = "Job_Info_XtraTabPage"
        Me.Job_Inpos_CheckEdit.Name = "Job_Inpos_CheckEdit"
        Me.Job_Inpos_FlyoutPanel.Name = "Job_Inpos_FlyoutPanel"
        Me.Job_Inpos_LabelControl.Name = "Job_Inpos_LabelControl"
        Me.Job_Inpos_PanelControl.Name = "Job_Inpos_PanelControl"
        Me.Job_List_FlyoutPanel.Name = "Job_List_FlyoutPanel"
        Me.Job_List_GridControl.Name = "Job_List_GridControl"
        Me.Job_List_GridView.Name = "Job_List_GridView"
        Me.Job_NG_NavigationPage.Name = "Job_NG_NavigationPage"
        Me.Job_NOK_NavigationPage.Name = "Job_NOK_NavigationPage"
        Me.Job_OK_NavigationPage.Name = "Job_OK_NavigationPage"
        Me.Job_Operation_PanelControl.Name = "Job_Operation_PanelControl"
        Me.Job_Select_GroupControl.Name = "Job_Select_GroupControl"
        Me.Job_Select_Panel.Name = "Job_Select_Panel"
        Me.Job_Status_FlyoutPanel.Name = "Job_Status_FlyoutPanel"
        Me.Job_Status_Label.Name = "Job_Status_Label"
        Me.Job_Status_LabelControl.Name = "Job_Status_LabelControl"
        Me.Job_Step_Finish_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Job_Step_GridControl.Name = "Job_Step_GridControl"
        Me.Job_Step_Info_Label.Name = "Job_Step_Info_Label"
        Me.Job_Step_Info_LabelControl.Name = "Job_Step_Info_LabelControl"
        Me.Job_Step_Select_Timer.Enabled = False
        Me.Job_Step_Select_Timer.SynchronizingObject = Me
        Me.Job_Steps_GridView.Name = "Job_Steps_GridView"
        Me.Keyboard_Panel.Name = "Keyboard_Panel"
        Me.LBL_JOB_IN_POS_OUT_POS.Name = "LBL_JOB_IN_POS_OUT_POS"
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl8.Name = "LabelControl8"
        Me.Last_Bolt_SimpleButton.Name = "Last_Bolt_SimpleButton"
        Me.Load_FlyoutPanel.Name = "Load_FlyoutPanel"
        Me.Load_ProgressPanel.Name = "Load_ProgressPanel"
        Me.Loading_ProgressPanel.Name = "Loading_ProgressPanel"
        Me.Local_DataBase_Upload_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Local_DataBase_Upload_Timer.Enabled = False
        Me.Local_DataBase_Upload_Timer.SynchronizingObject = Me
        Me.Log_ListBox.Name = "Log_ListBox"
        Me.Log_Sequence_TileControl.Name = "Log_Sequence_TileControl"
        Me.Log_XtraTabPage.Name = "Log_XtraTabPage"
        Me.Logo_PictureEdit.Name = "Logo_PictureEdit"
        Me.Logo_SidePanel.Name = "Logo_SidePanel"
        Me.Main_NavigationFrame.Name = "Main_NavigationFrame"
        Me.Manual_Cancel_SimpleButton.Name = "Manual_Cancel_SimpleButton"
        Me.Manual_Cancel_SimpleButton_SidePanel.Name = "Manual_Cancel_SimpleButton_SidePanel"
        Me.Manual_FlyoutPanel.Name = "Manual_FlyoutPanel"
        Me.Measure_XtraTabPage.Name = "Measure_XtraTabPage"
        Me.MemoEdit_Step_Data.Name = "MemoEdit_Step_Data"
        Me.Menu_FlyoutPanel.Name = "Menu_FlyoutPanel"
        Me.Message_FlyoutPanel.Name = "Message_FlyoutPanel"
        Me.Message_Label.Name = "Message_Label"
        Me.NG_Picture_PanelControl.Name = "NG_Picture_PanelControl"
        Me.NG_Release_SimpleButton.Name = "NG_Release_SimpleButton"
        Me.NavigationFrame_Runtime.Name = "NavigationFrame_Runtime"
        Me.NavigationPage1.Name = "NavigationPage1"
        Me.NavigationPage2.Name = "NavigationPage2"
        Me.Next_Bolt_SimpleButton.Name = "Next_Bolt_SimpleButton"
        Me.OK_Picture_PanelControl.Name = "OK_Picture_PanelControl"
        Me.Open_Additional_App_SimpleButton.Name = "Open_Additional_App_SimpleButton"
        Me.Operation_Hint_LabelControl.Name = "Operation_Hint_LabelControl"
        Me.PGB_Command_Progress.Name = "PGB_Command_Progress"
        Me.Param_Prompt.Name = "Param_Prompt"
        Me.Pick_Light_Work_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Picture_Display_NavigationPage.Name = "Picture_Display_NavigationPage"
        Me.Picture_Display_NavigationPage_SidePanel.Name = "Picture_Display_NavigationPage_SidePanel"
        Me.Picture_Display_PanelControl.Name = "Picture_Display_PanelControl"
        Me.Position_ComboBoxEdit.Name = "Position_ComboBoxEdit"
        Me.Position_ControlPanel_XtraTabPage.Name = "Position_ControlPanel_XtraTabPage"
        Me.Position_Control_XtraTabPage.Name = "Position_Control_XtraTabPage"
        Me.Position_Data_XtraTabPage.Name = "Position_Data_XtraTabPage"
        Me.Position_Work_Mode_ComboBoxEdit.Name = "Position_Work_Mode_ComboBoxEdit"
        Me.Press_Counter_TextEdit.Name = "Press_Counter_TextEdit"
        Me.Previous_Bolt_SimpleButton.Name = "Previous_Bolt_SimpleButton"
        Me.Production_Data_DataGridView.Name = "Production_Data_DataGridView"
        Me.Production_Data_XtraTabPage.Name = "Production_Data_XtraTabPage"
        Me.Pset03_Data_TextEdit.Name = "Pset03_Data_TextEdit"
        Me.Pset_Display_Message_MemoEdit.Name = "Pset_Display_Message_MemoEdit"
        Me.Pset_Empty_Result_View_NavigationPage.Name = "Pset_Empty_Result_View_NavigationPage"
        Me.Pset_Finish_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Pset_Finish_Count_Down_Label.Name = "Pset_Finish_Count_Down_Label"
        Me.Pset_Image_XtraTabPage.Name = "Pset_Image_XtraTabPage"
        Me.Pset_Name_LabelControl.Name = "Pset_Name_LabelControl"
        Me.Pset_Redo_Button.Name = "Pset_Redo_Button"
        Me.Pset_Timer.Enabled = False
        Me.Pset_Timer.SynchronizingObject = Me
        Me.Pset_Type01_Confirm_Timer.Enabled = False
        Me.Pset_Type01_Confirm_Timer.SynchronizingObject = Me
        Me.Pset_Type01_Cycle_Scanner_1.Enabled = False
        Me.Pset_Type01_Cycle_Scanner_1.SynchronizingObject = Me
        Me.Pset_Type01_Cycle_Scanner_2.Enabled = False
        Me.Pset_Type01_Cycle_Scanner_2.SynchronizingObject = Me
        Me.Pset_Type01_Cycle_Scanner_3.Enabled = False
        Me.Pset_Type01_Cycle_Scanner_3.SynchronizingObject = Me
        Me.Pset_Type01_Cycle_Scanner_4.Enabled = False
        Me.Pset_Type01_Cycle_Scanner_4.SynchronizingObject = Me
        Me.Pset_Type01_Cycle_Scanner_5.Enabled = False
        Me.Pset_Type01_Cycle_Scanner_5.SynchronizingObject = Me
        Me.Pset_Type01_Cycle_Scanner_6.Enabled = False
        Me.Pset_Type01_Cycle_Scanner_6.SynchronizingObject = Me
        Me.Pset_Type01_Cycle_Scanner_7.Enabled = False
        Me.Pset_Type01_Cycle_Scanner_7.SynchronizingObject = Me
        Me.Pset_Type01_Cycle_Scanner_8.Enabled = False
        Me.Pset_Type01_Cycle_Scanner_8.SynchronizingObject = Me
        Me.Pset_Type01_Result_View_NavigationPage.Name = "Pset_Type01_Result_View_NavigationPage"
        Me.Pset_Type01_Timer.Enabled = False
        Me.Pset_Type01_Timer.SynchronizingObject = Me
        Me.Pset_Type02_Confirm_TileControl.Name = "Pset_Type02_Confirm_TileControl"
        Me.Pset_Type02_Result_View_NavigationPage.Name = "Pset_Type02_Result_View_NavigationPage"
        Me.Pset_Type02_Timer.Enabled = False
        Me.Pset_Type02_Timer.SynchronizingObject = Me
        Me.Pset_Type03_Data_Enter_SimpleButton.Name = "Pset_Type03_Data_Enter_SimpleButton"
        Me.Pset_Type03_Data_GroupControl.Name = "Pset_Type03_Data_GroupControl"
        Me.Pset_Type03_Data_MemoEdit.Name = "Pset_Type03_Data_MemoEdit"
        Me.Pset_Type03_GroupControl.Name = "Pset_Type03_GroupControl"
        Me.Pset_Type03_Input_MemoEdit.Name = "Pset_Type03_Input_MemoEdit"
        Me.Pset_Type03_Keyboard_Panel.Name = "Pset_Type03_Keyboard_Panel"
        Me.Pset_Type03_Operate_TileControl.Name = "Pset_Type03_Operate_TileControl"
        Me.Pset_Type03_PanelControl.Name = "Pset_Type03_PanelControl"
        Me.Pset_Type03_ProgressBarControl.Name = "Pset_Type03_ProgressBarControl"
        Me.Pset_Type03_Result_View_NavigationPage.Name = "Pset_Type03_Result_View_NavigationPage"
        Me.Pset_Type03_TileControl.Name = "Pset_Type03_TileControl"
        Me.Pset_Type04_Operate_TileControl.Name = "Pset_Type04_Operate_TileControl"
        Me.Pset_Type04_Result_View_NavigationPage.Name = "Pset_Type04_Result_View_NavigationPage"
        Me.Pset_Type05_Cycle_Scanner.Enabled = False
        Me.Pset_Type05_Cycle_Scanner.SynchronizingObject = Me
        Me.Pset_Type05_Result_View_NavigationPage.Name = "Pset_Type05_Result_View_NavigationPage"
        Me.Pset_Type06_Cycle_Scanner.Enabled = False
        Me.Pset_Type06_Cycle_Scanner.SynchronizingObject = Me
        Me.Pset_Type06_Result_View_NavigationPage.Name = "Pset_Type06_Result_View_NavigationPage"
        Me.Pset_Type07_Cycle_Scanner.Enabled = False
        Me.Pset_Type07_Cycle_Scanner.SynchronizingObject = Me
        Me.Pset_Type07_Operate_TileControl.Name = "Pset_Type07_Operate_TileControl"
        Me.Pset_Type07_PictureEdit.Name = "Pset_Type07_PictureEdit"
        Me.Pset_Type07_Result_PanelControl.Name = "Pset_Type07_Result_PanelControl"
        Me.Pset_Type07_Result_View_NavigationPage.Name = "Pset_Type07_Result_View_NavigationPage"
        Me.Pset_Type07_VisionControl.Name = "Pset_Type07_VisionControl"
        Me.Pset_Type_Result_View_NavigationFrame.Name = "Pset_Type_Result_View_NavigationFrame"
        Me.Pset_info_TextEdit.Name = "Pset_info_TextEdit"
        Me.Redisplay_Oval_Timer_1.Enabled = False
        Me.Redisplay_Oval_Timer_1.SynchronizingObject = Me
        Me.Redisplay_Oval_Timer_2.Enabled = False
        Me.Redisplay_Oval_Timer_2.SynchronizingObject = Me
        Me.Redisplay_Oval_Timer_3.Enabled = False
        Me.Redisplay_Oval_Timer_3.SynchronizingObject = Me
        Me.Redisplay_Oval_Timer_4.Enabled = False
        Me.Redisplay_Oval_Timer_4.SynchronizingObject = Me
        Me.Redisplay_Oval_Timer_5.Enabled = False
        Me.Redisplay_Oval_Timer_5.SynchronizingObject = Me
        Me.Redisplay_Oval_Timer_6.Enabled = False
        Me.Redisplay_Oval_Timer_6.SynchronizingObject = Me
        Me.Redisplay_Oval_Timer_7.Enabled = False
        Me.Redisplay_Oval_Timer_7.SynchronizingObject = Me
        Me.Redisplay_Oval_Timer_8.Enabled = False
        Me.Redisplay_Oval_Timer_8.SynchronizingObject = Me
        Me.Remote_Web_XtraTabPage.Name = "Remote_Web_XtraTabPage"
        Me.Runtime_ListBox.Name = "Runtime_ListBox"
        Me.Runtime_Navigation_Frame.Name = "Runtime_Navigation_Frame"
        Me.Runtime_Panel.Name = "Runtime_Panel"
        Me.Runtime_SimpleButton.Name = "Runtime_SimpleButton"
        Me.Runtime_SimpleButton_SidePanel.Name = "Runtime_SimpleButton_SidePanel"
        Me.Save_Status_FlyoutPanel.Name = "Save_Status_FlyoutPanel"
        Me.Save_Status_LabelControl.Name = "Save_Status_LabelControl"
        Me.Scan_Barcode_TextEdit.Name = "Scan_Barcode_TextEdit"
        Me.Scanner_Counter_TextEdit.Name = "Scanner_Counter_TextEdit"
        Me.Screen_Message_LabelControl.Name = "Screen_Message_LabelControl"
        Me.Screen_Message_MemoEdit.Name = "Screen_Message_MemoEdit"
        Me.Screen_Message_XtraTabPage.Name = "Screen_Message_XtraTabPage"
        Me.Screen_Protect_Timer.Enabled = False
        Me.Screen_Protect_Timer.SynchronizingObject = Me
        Me.Screw_Count_XtraTabPage.Name = "Screw_Count_XtraTabPage"
        Me.Search_Barcode_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Send_To_Barcode_Machine_Status_FlyPanel.Name = "Send_To_Barcode_Machine_Status_FlyPanel"
        Me.Sensor_Counter_TextEdit.Name = "Sensor_Counter_TextEdit"
        Me.Settings_View_NavigationPage.Name = "Settings_View_NavigationPage"
        Me.Show_Desktop_SimpleButton.Name = "Show_Desktop_SimpleButton"
        Me.Show_Desktop_SimpleButton_SidePanel.Name = "Show_Desktop_SimpleButton_SidePanel"
        Me.Show_Tightening_Data_SimpleButton.Name = "Show_Tightening_Data_SimpleButton"
        Me.Small_Footer_Text_Info_LabelControl.Name = "Small_Footer_Text_Info_LabelControl"
        Me.Socket_Reminder_FlyoutPanel.Name = "Socket_Reminder_FlyoutPanel"
        Me.Socket_Reminder_HslMoveText.Name = "Socket_Reminder_HslMoveText"
        Me.Socket_Reminder_MoveText.Name = "Socket_Reminder_MoveText"
        Me.Socket_Reminder_Panel.Name = "Socket_Reminder_Panel"
        Me.Standard_Runtime_NavigationFrame.Name = "Standard_Runtime_NavigationFrame"
        Me.Standard_Runtime_Panel.Name = "Standard_Runtime_Panel"
        Me.Start_Count_Down_Timer.Enabled = False
        Me.Start_Count_Down_Timer.SynchronizingObject = Me
        Me.Starting_Condition_Message_FlyoutPanel.Name = "Starting_Condition_Message_FlyoutPanel"
        Me.Starting_Condition_Message_LabelControl.Name = "Starting_Condition_Message_LabelControl"
        Me.Station_Main.Name = "Station_Main"
        Me.Station_Title_LabelControl.Name = "Station_Title_LabelControl"
        Me.Station_Title_SidePanel.Name = "Station_Title_SidePanel"
        Me.Statistics_Delay_Display.Enabled = False
        Me.Statistics_Delay_Display.SynchronizingObject = Me
        Me.Status_LabelControl.Name = "Status_LabelControl"
        Me.Status_Panel.Name = "Status_Panel"
        Me.Step_Button_PanelControl.Name = "Step_Button_PanelControl"
        Me.Step_Data_MemoEdit.Name = "Step_Data_MemoEdit"
        Me.Step_Delay_Timer.Enabled = False
        Me.Step_Delay_Timer.SynchronizingObject = Me
        Me.Step_Display_GridView.Name = "Step_Display_GridView"
        Me.Step_Display_Panel.Name = "Step_Display_Panel"
        Me.Step_GridView.Name = "Step_GridView"
        Me.Step_Operation_PanelControl.Name = "Step_Operation_PanelControl"
        Me.System_Settings_SimpleButton.Name = "System_Settings_SimpleButton"
        Me.System_Settings_SimpleButton_SidePanel.Name = "System_Settings_SimpleButton_SidePanel"
        Me.TF_User_Message.Name = "TF_User_Message"
        Me.TabPageControl.Name = "TabPageControl"
        Me.TableLayoutPanel0.Name = "TableLayoutPanel0"
        Me.Table_Display_NavigationPage.Name = "Table_Display_NavigationPage"
        Me.TileBar4.Name = "TileBar4"
        Me.Time_LabelControl.Name = "Time_LabelControl"
        Me.Time_Timer.Enabled = False
        Me.Time_Timer.SynchronizingObject = Me
        Me.Timer_Running_VF.Enabled = False
        Me.Timer_Running_VF.SynchronizingObject = Me
        Me.Tool_3_Error_TextBox.Name = "Tool_3_Error_TextBox"
        Me.Tool_7_Data_MemoEdit.Name = "Tool_7_Data_MemoEdit"
        Me.Tool_Connect_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Tool_Counter_TextEdit.Name = "Tool_Counter_TextEdit"
        Me.Tool_Data_XtraTabPage.Name = "Tool_Data_XtraTabPage"
        Me.Tool_Disable_Reason_FlyoutPanel.Name = "Tool_Disable_Reason_FlyoutPanel"
        Me.Tool_Disable_Reason_LabelControl.Name = "Tool_Disable_Reason_LabelControl"
        Me.Tool_Disconnect_Timer.Enabled = False
        Me.Tool_Disconnect_Timer.SynchronizingObject = Me
        Me.Tool_Inpos_FlyoutPanel.Name = "Tool_Inpos_FlyoutPanel"
        Me.Tool_Inpos_FlyoutPanel_LabelControl.Name = "Tool_Inpos_FlyoutPanel_LabelControl"
        Me.Tool_Status_XtraTabPage.Name = "Tool_Status_XtraTabPage"
        Me.Torque_Chart_XtraTabPage.Name = "Torque_Chart_XtraTabPage"
        Me.Tower_Light_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Update_Time_BackgroundWorker.WorkerSupportsCancellation = True
        Me.User_Info_Button.Name = "User_Info_Button"
        Me.User_Info_SidePanel.Name = "User_Info_SidePanel"
        Me.User_Module_XtraTabPage.Name = "User_Module_XtraTabPage"
        Me.User_Name_LabelControl.Name = "User_Name_LabelControl"
        Me.User_Name_SidePanel.Name = "User_Name_SidePanel"
        Me.View_NavigationFrame.Name = "View_NavigationFrame"
        Me.Vision_Act_Count_Down_GroupControl.Name = "Vision_Act_Count_Down_GroupControl"
        Me.Vision_Act_Delay_Timer.Enabled = False
        Me.Vision_Act_Delay_Timer.SynchronizingObject = Me
        Me.Vision_Camera_Work_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Vision_Counter_TextEdit.Name = "Vision_Counter_TextEdit"
        Me.Vision_Display_NavigationPage.Name = "Vision_Display_NavigationPage"
        Me.Vision_Finish_Delay_Timer.Enabled = False
        Me.Vision_Finish_Delay_Timer.SynchronizingObject = Me
        Me.Vision_Page_VisionCamera1Display.Name = "Vision_Page_VisionCamera1Display"
        Me.Vision_PictureBox.Name = "Vision_PictureBox"
        Me.Vision_Result_PictureEdit.Name = "Vision_Result_PictureEdit"
        Me.Work_Picture_XtraTabPage.Name = "Work_Picture_XtraTabPage"
        Me.Work_Time_Display_GroupControl.Name = "Work_Time_Display_GroupControl"
        Me.Work_Time_Display_LabelControl.Name = "Work_Time_Display_LabelControl"
        Me.Work_Time_Display_Timer.Enabled = False
        Me.Work_Time_Display_Timer.SynchronizingObject = Me
        Me.Work_View_NavigationPage.Name = "Work_View_NavigationPage"
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl2.Name = "XtraTabControl2"
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage7.Name = "XtraTabPage7"
        Me.XtraTabPage8.Name = "XtraTabPage8"
        Me.barDockControlBottom.Name = "barDockControlBottom"
        Me.barDockControlLeft.Name = "barDockControlLeft"
        Me.barDockControlRight.Name = "barDockControlRight"
        Me.barDockControlTop.Name = "barDockControlTop"
        Me.fatal_error_info_alert.Name = "fatal_error_info_alert"
        '
        ' Header: logo, station title, user, clock and the side buttons
        '
        Me.User_Name_SidePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.User_Name_SidePanel.Height = 64
        Me.Logo_PictureEdit.Dock = System.Windows.Forms.DockStyle.Left
        Me.Logo_PictureEdit.Width = 100
        Me.Logo_PictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.LabelControl8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold)
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Datetime_LabelControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.Datetime_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Datetime_LabelControl.Width = 200
        Me.User_Name_LabelControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.User_Name_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.User_Name_LabelControl.Width = 120
        Me.User_Info_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.User_Info_Button.Width = 64
        Me.Runtime_SimpleButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.Runtime_SimpleButton.Width = 75
        Me.System_Settings_SimpleButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.System_Settings_SimpleButton.Width = 75
        Me.Data_Analysis_SimpleButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.Data_Analysis_SimpleButton.Width = 75
        Me.Show_Desktop_SimpleButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.Show_Desktop_SimpleButton.Width = 75
        Me.About_SimpleButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.About_SimpleButton.Width = 75
        Me.Exit_System_SimpleButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.Exit_System_SimpleButton.Width = 75
        Me.Runtime_SimpleButton.Text = "Runtime"
        Me.System_Settings_SimpleButton.Text = "Settings"
        Me.Data_Analysis_SimpleButton.Text = "Statistics"
        Me.Show_Desktop_SimpleButton.Text = "Desktop"
        Me.About_SimpleButton.Text = "About"
        Me.Exit_System_SimpleButton.Text = "Exit"
        Me.User_Name_SidePanel.Controls.Add(Me.LabelControl8)
        Me.User_Name_SidePanel.Controls.Add(Me.Logo_PictureEdit)
        Me.User_Name_SidePanel.Controls.Add(Me.User_Name_LabelControl)
        Me.User_Name_SidePanel.Controls.Add(Me.User_Info_Button)
        Me.User_Name_SidePanel.Controls.Add(Me.Datetime_LabelControl)
        Me.User_Name_SidePanel.Controls.Add(Me.Runtime_SimpleButton)
        Me.User_Name_SidePanel.Controls.Add(Me.System_Settings_SimpleButton)
        Me.User_Name_SidePanel.Controls.Add(Me.Data_Analysis_SimpleButton)
        Me.User_Name_SidePanel.Controls.Add(Me.Show_Desktop_SimpleButton)
        Me.User_Name_SidePanel.Controls.Add(Me.About_SimpleButton)
        Me.User_Name_SidePanel.Controls.Add(Me.Exit_System_SimpleButton)
        '
        ' Barcode and job status line
        '
        Me.Barcode_SidePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Barcode_SidePanel.Height = 40
        Me.Barcode_TextEdit.Dock = System.Windows.Forms.DockStyle.Left
        Me.Barcode_TextEdit.Width = 360
        Me.Job_Status_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Job_Status_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Job_Step_Info_LabelControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.Job_Step_Info_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Job_Step_Info_LabelControl.Width = 360
        Me.Barcode_SidePanel.Controls.Add(Me.Job_Status_LabelControl)
        Me.Barcode_SidePanel.Controls.Add(Me.Barcode_TextEdit)
        Me.Barcode_SidePanel.Controls.Add(Me.Job_Step_Info_LabelControl)
        '
        ' Bottom: the status tiles / job buttons
        '
        Me.Bottom_Button_TileControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bottom_Button_TileControl.Height = 120
        Me.Bottom_Button_TileControl.ItemSize = 96
        Me.Bottom_Button_TileControl.Groups.Add(Me.Bottom_Button_TileGroup)
        Me.Select_Job_Button_TileItem.Text = "Select job"
        Me.Last_Step_Button_TileItem.Text = "Last step"
        Me.Next_Step_Button_TileItem.Text = "Next step"
        Me.Abort_Job_Button_TileItem.Text = "Abort job"
        Me.Help_Button_TileItem.Text = "Help"
        Me.Redo_Step_Button_TileItem.Text = "Redo step"
        Me.Bottom_Button_TileGroup.Items.Add(Me.Select_Job_Button_TileItem)
        Me.Bottom_Button_TileGroup.Items.Add(Me.Last_Step_Button_TileItem)
        Me.Bottom_Button_TileGroup.Items.Add(Me.Next_Step_Button_TileItem)
        Me.Bottom_Button_TileGroup.Items.Add(Me.Abort_Job_Button_TileItem)
        Me.Bottom_Button_TileGroup.Items.Add(Me.Help_Button_TileItem)
        Me.Bottom_Button_TileGroup.Items.Add(Me.Redo_Step_Button_TileItem)
        Me.Pset_Type02_Confirm_TileControl.Groups.Add(Me.Pset_Type02_Confirm_TileGroup)
        Me.Pset_Type02_Confirm_TileGroup.Items.Add(Me.Pset_Type02_Confirm_TileItem)
        Me.Pset_Type03_Operate_TileControl.Groups.Add(Me.Pset_Type03_Operate_TileItem)
        Me.Pset_Type03_Operate_TileItem.Items.Add(Me.Pset_Type03_Clear_TileItem)
        Me.Pset_Type03_Operate_TileItem.Items.Add(Me.Pset_Type03_Show_Keyboard_TileItem)
        Me.Pset_Type03_Operate_TileItem.Items.Add(Me.Pset_Type03_Confirm_Enter_TileItem)
        Me.Pset_Type03_Operate_TileItem.Items.Add(Me.Pset_Type03_Finish_TileItem)
        Me.Pset_Type04_Operate_TileControl.Groups.Add(Me.Pset_Type04_Operate_TileGroup)
        Me.Pset_Type04_Operate_TileGroup.Items.Add(Me.Pset_Type04_Show_Export_TileItem)
        Me.Pset_Type04_Operate_TileGroup.Items.Add(Me.Pset_Type04_Confirm_Export_TileItem)
        Me.Pset_Type07_Operate_TileControl.Groups.Add(Me.Pset_Type07_Operate_TileGroup)
        Me.Pset_Type07_Operate_TileGroup.Items.Add(Me.Pset_Type07_Start_Act_TileItem)
        Me.Pset_Type07_Operate_TileGroup.Items.Add(Me.Pset_Type07_Clear_TileItem)
        Me.Pset_Type07_Operate_TileGroup.Items.Add(Me.Pset_Type07_Reset_TileItem)
        Me.Pset_Type07_Operate_TileGroup.Items.Add(Me.Pset_Type07_Finish_TileItem)
        Me.Pset_Type07_Operate_TileGroup.Items.Add(Me.Pset_Type07_Force_Finish_TileItem)
        '
        ' Right: step grid, step operation, device status, data and log tabs
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.XtraTabControl1.Width = 520
        Me.XtraTabPage1.Text = "Steps"
        Me.Screen_Message_XtraTabPage.Text = "Message"
        Me.IO_Status_XtraTabPage.Text = "IO"
        Me.Production_Data_XtraTabPage.Text = "Data"
        Me.History_Barcode_XtraTabPage.Text = "History"
        Me.Log_XtraTabPage.Text = "Log"
        Me.XtraTabControl1.TabPages.Add(Me.XtraTabPage1)
        Me.XtraTabControl1.TabPages.Add(Me.Screen_Message_XtraTabPage)
        Me.XtraTabControl1.TabPages.Add(Me.IO_Status_XtraTabPage)
        Me.XtraTabControl1.TabPages.Add(Me.Production_Data_XtraTabPage)
        Me.XtraTabControl1.TabPages.Add(Me.History_Barcode_XtraTabPage)
        Me.XtraTabControl1.TabPages.Add(Me.Log_XtraTabPage)
        ' step grid
        Me.Job_Display_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Job_Display_GridControl.MainView = Me.Job_Display_GridView
        Me.Job_Display_GridView.GridControl = Me.Job_Display_GridControl
        Me.Job_Display_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Step_Status_GridColumn, Me.Step_Name_GridColumn, Me.Step_Device_GridColumn})
        Me.Step_Status_GridColumn.Visible = True
        Me.Step_Name_GridColumn.Visible = True
        Me.Step_Device_GridColumn.Visible = True
        ' device status panel
        Me.Device_Status_GridControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Device_Status_GridControl.Height = 220
        Me.Device_Status_GridControl.MainView = Me.Device_Status_GridView
        Me.Device_Status_GridView.GridControl = Me.Device_Status_GridControl
        Me.Device_Status_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Name_GridColumn, Me.Status_GridColumn})
        Me.Name_GridColumn.Visible = True
        Me.Status_GridColumn.Visible = True
        Me.Name_GridColumn.FieldName = "Name"
        Me.Status_GridColumn.FieldName = "Status"
        ' The status is an image as bytes (Device_Status_OK_Byte / _NG_Byte): a picture editor shows it.
        Me.Status_GridColumn.ColumnEdit = Me.RepositoryItemPictureEdit4
        ' The barcode image is item 4 of the form's ImageList (New_Start reads it by position).
        Me.ImageList.ImageSize = New System.Drawing.Size(24, 24)
        For Image_Index As Integer = 0 To 3
            Me.ImageList.Images.Add(New System.Drawing.Bitmap(24, 24))
        Next
        Me.ImageList.Images.Add(My.Resources.barcode)
        Me.Time_Timer.Interval = 1000
        Me.Device_Status_ImageList.ImageSize = New System.Drawing.Size(24, 24)
        Me.Current_Job_Status_ImageList.ImageSize = New System.Drawing.Size(24, 24)
        Me.XtraTabPage1.Controls.Add(Me.Job_Display_GridControl)
        Me.XtraTabPage1.Controls.Add(Me.Device_Status_GridControl)
        Me.Screen_Message_MemoEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Screen_Message_XtraTabPage.Controls.Add(Me.Screen_Message_MemoEdit)
        Me.IO_Status_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IO_Status_GridControl.MainView = Me.IO_Status_GridView
        Me.IO_Status_GridView.GridControl = Me.IO_Status_GridControl
        Me.IO_Status_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IO_Status_Name_GridColumn, Me.IO_Status_Result_GridColumn})
        Me.IO_Status_XtraTabPage.Controls.Add(Me.IO_Status_GridControl)
        Me.Production_Data_DataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Production_Data_DataGridView.AllowUserToAddRows = False
        Me.Production_Data_DataGridView.ReadOnly = True
        Me.Production_Data_XtraTabPage.Controls.Add(Me.Production_Data_DataGridView)
        Me.History_Barcode_DataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Barcode_DataGridView.AllowUserToAddRows = False
        Me.History_Barcode_DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.History_ID_Column, Me.History_Barcode_Column, Me.History_Worktime_Column})
        Me.History_Barcode_XtraTabPage.Controls.Add(Me.History_Barcode_DataGridView)
        Me.Log_ListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Log_XtraTabPage.Controls.Add(Me.Log_ListBox)
        '
        ' Below the job picture: the step result views (one page per step type) and the Pset operation tiles
        '
        Me.Bottom_XtraTabControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bottom_XtraTabControl.Height = 200
        Me.XtraTabPage2.Text = "Result"
        Me.Application_ID_XtraTabPage.Text = "Application"
        Me.CPK_XtraTabPage.Text = "CPK"
        Me.Bolt_Operation_XtraTabPage.Text = "Bolts"
        Me.ASD_ControlPanel_XtraTabPage.Text = "Feeder"
        Me.Position_ControlPanel_XtraTabPage.Text = "Position"
        Me.Export_Result_XtraTabPage.Text = "Export"
        Me.Additional_App_XtraTabPage.Text = "Apps"
        Me.Bottom_XtraTabControl.TabPages.Add(Me.XtraTabPage2)
        Me.Bottom_XtraTabControl.TabPages.Add(Me.Application_ID_XtraTabPage)
        Me.Bottom_XtraTabControl.TabPages.Add(Me.CPK_XtraTabPage)
        Me.Bottom_XtraTabControl.TabPages.Add(Me.Bolt_Operation_XtraTabPage)
        Me.Bottom_XtraTabControl.TabPages.Add(Me.ASD_ControlPanel_XtraTabPage)
        Me.Bottom_XtraTabControl.TabPages.Add(Me.Position_ControlPanel_XtraTabPage)
        Me.Bottom_XtraTabControl.TabPages.Add(Me.Export_Result_XtraTabPage)
        Me.Bottom_XtraTabControl.TabPages.Add(Me.Additional_App_XtraTabPage)
        Me.Pset_Type_Result_View_NavigationFrame.Dock = System.Windows.Forms.DockStyle.Fill
        ' One frame holds the step pages at the Pset type's index (1 confirm, 2 data input, 3 data output,
        ' 5 pick-to-light, 6 vision); each step selects it under its own name. The IO step's page is 0, where
        ' its start ends (Runtime_NavigationFrame, Standard_Runtime.Pset_Type04_Confirm_Export.vb) after selecting 4.
        Me.Pset_Type_Result_View_NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.Pset_Type05_Result_View_NavigationPage, Me.Pset_Type02_Result_View_NavigationPage, Me.Pset_Type03_Result_View_NavigationPage, Me.Pset_Type04_Result_View_NavigationPage, Me.Pset_Empty_Result_View_NavigationPage, Me.Pset_Type06_Result_View_NavigationPage, Me.Pset_Type07_Result_View_NavigationPage, Me.Pset_Type01_Result_View_NavigationPage})
        Me.XtraTabbed_Panel = Me.Pset_Type_Result_View_NavigationFrame
        Me.Pset_Type_NavigationFrame = Me.Pset_Type_Result_View_NavigationFrame
        Me.Database_Type01_Button_Panel_NavigationFrame = Me.Pset_Type_Result_View_NavigationFrame
        Me.Runtime_NavigationFrame = Me.Pset_Type_Result_View_NavigationFrame
        Me.Display_NavigationFrame = Me.Pset_Type_Result_View_NavigationFrame
        Me.Pset_Type_Result_View_NavigationFrame.SelectedPage = Me.Pset_Empty_Result_View_NavigationPage
        Me.XtraTabPage2.Controls.Add(Me.Pset_Type_Result_View_NavigationFrame)
        ' tightening results
        Me.Current_Torque_Display_GroupControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Current_Torque_Display_GroupControl.Width = 220
        Me.Current_Angle_Display_GroupControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Current_Angle_Display_GroupControl.Width = 220
        Me.Current_Batch_Count_Display_GroupControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Current_Batch_Count_Display_GroupControl.Width = 180
        Me.Current_Work_Time_Display_GroupControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Current_Work_Time_Display_GroupControl.Width = 180
        Me.Pset_Type01_Result_View_NavigationPage.Controls.Add(Me.Current_Work_Time_Display_GroupControl)
        Me.Pset_Type01_Result_View_NavigationPage.Controls.Add(Me.Current_Batch_Count_Display_GroupControl)
        Me.Pset_Type01_Result_View_NavigationPage.Controls.Add(Me.Current_Angle_Display_GroupControl)
        Me.Pset_Type01_Result_View_NavigationPage.Controls.Add(Me.Current_Torque_Display_GroupControl)
        ' confirm
        Me.Pset_Type02_Confirm_TileControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type02_Result_View_NavigationPage.Controls.Add(Me.Pset_Type02_Confirm_TileControl)
        ' data input
        Me.Pset_Type03_Data_GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type03_Data_MemoEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type03_Data_GroupControl.Controls.Add(Me.Pset_Type03_Data_MemoEdit)
        Me.Pset_Type03_Data_Enter_SimpleButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pset_Type03_Data_Enter_SimpleButton.Width = 120
        Me.Pset_Type03_Operate_TileControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pset_Type03_Operate_TileControl.Width = 420
        Me.Pset_Type03_Result_View_NavigationPage.Controls.Add(Me.Pset_Type03_Data_GroupControl)
        Me.Pset_Type03_Result_View_NavigationPage.Controls.Add(Me.Pset_Type03_Data_Enter_SimpleButton)
        Me.Pset_Type03_Result_View_NavigationPage.Controls.Add(Me.Pset_Type03_Operate_TileControl)
        ' data output
        Me.Export_Result_MemoEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Export_Result_XtraTabPage.Controls.Add(Me.Export_Result_MemoEdit)
        Me.Pset_Type04_Operate_TileControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type04_Result_View_NavigationPage.Controls.Add(Me.Pset_Type04_Operate_TileControl)
        ' pick to light
        Me.Current_Pick_Light_Count_Display_GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type06_Result_View_NavigationPage.Controls.Add(Me.Current_Pick_Light_Count_Display_GroupControl)
        ' vision
        Me.Pset_Type07_Operate_TileControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Vision_Act_Count_Down_GroupControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Vision_Act_Count_Down_GroupControl.Width = 200
        Me.Pset_Type07_Result_View_NavigationPage.Controls.Add(Me.Pset_Type07_Operate_TileControl)
        Me.Pset_Type07_Result_View_NavigationPage.Controls.Add(Me.Vision_Act_Count_Down_GroupControl)
        Me.Application_ID_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Application_ID_XtraTabPage.Controls.Add(Me.Application_ID_LabelControl)
        Me.CPK_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CPK_XtraTabPage.Controls.Add(Me.CPK_LabelControl)
        Me.Last_Bolt_SimpleButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.Last_Bolt_SimpleButton.Width = 160
        Me.Next_Bolt_SimpleButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.Next_Bolt_SimpleButton.Width = 160
        Me.Show_Tightening_Data_SimpleButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.Show_Tightening_Data_SimpleButton.Width = 160
        Me.Bolt_Operation_XtraTabPage.Controls.Add(Me.Show_Tightening_Data_SimpleButton)
        Me.Bolt_Operation_XtraTabPage.Controls.Add(Me.Next_Bolt_SimpleButton)
        Me.Bolt_Operation_XtraTabPage.Controls.Add(Me.Last_Bolt_SimpleButton)
        Me.ASD_Manual_Start_SpinEdit.Location = New System.Drawing.Point(12, 12)
        Me.ASD_Data_SimpleButton.Location = New System.Drawing.Point(12, 48)
        Me.ASD_Data_SimpleButton.Size = New System.Drawing.Size(140, 32)
        Me.NG_Release_SimpleButton.Location = New System.Drawing.Point(160, 48)
        Me.NG_Release_SimpleButton.Size = New System.Drawing.Size(140, 32)
        Me.ASD_ControlPanel_XtraTabPage.Controls.Add(Me.ASD_Manual_Start_SpinEdit)
        Me.ASD_ControlPanel_XtraTabPage.Controls.Add(Me.ASD_Data_SimpleButton)
        Me.ASD_ControlPanel_XtraTabPage.Controls.Add(Me.NG_Release_SimpleButton)
        Me.Position_Work_Mode_ComboBoxEdit.Location = New System.Drawing.Point(12, 12)
        Me.Position_Work_Mode_ComboBoxEdit.Width = 200
        Me.Position_ControlPanel_XtraTabPage.Controls.Add(Me.Position_Work_Mode_ComboBoxEdit)
        Me.Open_Additional_App_SimpleButton.Location = New System.Drawing.Point(12, 12)
        Me.Open_Additional_App_SimpleButton.Size = New System.Drawing.Size(160, 40)
        Me.Additional_App_XtraTabPage.Controls.Add(Me.Open_Additional_App_SimpleButton)
        '
        ' Fill: the job picture with the hotspot panel (Add_Hotspot_ShapeContainer puts the ShapeContainer on Hotspot_Data_Panel)
        '
        Me.Picture_Display_NavigationPage_SidePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture_Display_NavigationPage_SidePanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Hotspot_Data_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Hotspot_Data_Panel.BackColor = System.Drawing.Color.Transparent
        Me.Picture_Display_NavigationPage_SidePanel.Controls.Add(Me.Hotspot_Data_Panel)
        Me.Picture_Display_PanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture_Display_PanelControl.Controls.Add(Me.Picture_Display_NavigationPage_SidePanel)
        '
        ' Flyouts and message panels start hidden on the form
        '
        Me.Job_Inpos_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Job_Inpos_PanelControl.Controls.Add(Me.Job_Inpos_LabelControl)
        Me.Job_Inpos_PanelControl.Visible = False
        Me.Job_Inpos_PanelControl.Location = New System.Drawing.Point(0, 104)
        Me.Starting_Condition_Message_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Starting_Condition_Message_FlyoutPanel.Controls.Add(Me.Starting_Condition_Message_LabelControl)
        Me.Tool_Disable_Reason_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tool_Disable_Reason_FlyoutPanel.Controls.Add(Me.Tool_Disable_Reason_LabelControl)
        Me.Save_Status_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Save_Status_FlyoutPanel.Controls.Add(Me.Save_Status_LabelControl)
        Me.Tool_Inpos_FlyoutPanel_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tool_Inpos_FlyoutPanel.Controls.Add(Me.Tool_Inpos_FlyoutPanel_LabelControl)
        Me.LabelControl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Send_To_Barcode_Machine_Status_FlyPanel.Controls.Add(Me.LabelControl11)
        Me.Job_List_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Job_List_GridControl.MainView = Me.Job_List_GridView
        Me.Job_List_GridView.GridControl = Me.Job_List_GridControl
        Me.Job_List_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Job_ID_GridColumn, Me.Job_Name_GridColumn})
        Me.Job_ID_GridColumn.Visible = True
        Me.Job_ID_GridColumn.FieldName = "Parameter"
        Me.Job_Name_GridColumn.FieldName = "Name"
        Me.Job_Name_GridColumn.Visible = True
        Me.Job_List_FlyoutPanel.Controls.Add(Me.Job_List_GridControl)
        Me.Job_List_FlyoutPanel.Size = New System.Drawing.Size(480, 420)
        ' Job list buttons: select, close, order import (tags as the ButtonClick handler names them), two spare.
        Me.Job_List_FlyoutPanel.OptionsButtonPanel.Buttons.AddRange(New DevExpress.Utils.PeekFormButton() {New DevExpress.Utils.PeekFormButton("", "<select_tag>"), New DevExpress.Utils.PeekFormButton("", "<close_tag>"), New DevExpress.Utils.PeekFormButton("", "<order_tag>"), New DevExpress.Utils.PeekFormButton("", ""), New DevExpress.Utils.PeekFormButton("", "")})
        ' The help choice the confirm button reads by index: 0 the step's PDF, 1 its video.
        Me.Help_Type_Check_Edit_Group = Me.Help_Type_Select_ComboBoxEdit
        Me.Help_Type_Check_Edit_Group.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Help_Type_Select_ComboBoxEdit.Location = New System.Drawing.Point(12, 12)
        Me.Help_Type_Select_ComboBoxEdit.Width = 220
        Me.Help_Type_Confirm_SimpleButton.Location = New System.Drawing.Point(12, 48)
        Me.Help_Type_Cancel_SimpleButton.Location = New System.Drawing.Point(120, 48)
        Me.Help_Type_Select_FlyoutPanel.Controls.Add(Me.Help_Type_Select_ComboBoxEdit)
        Me.Help_Type_Select_FlyoutPanel.Controls.Add(Me.Help_Type_Confirm_SimpleButton)
        Me.Help_Type_Select_FlyoutPanel.Controls.Add(Me.Help_Type_Cancel_SimpleButton)
        Me.Manual_Cancel_SimpleButton.Location = New System.Drawing.Point(12, 12)
        Me.Manual_FlyoutPanel.Controls.Add(Me.Manual_Cancel_SimpleButton)
        Me.Socket_Reminder_HslMoveText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Socket_Reminder_FlyoutPanel.Controls.Add(Me.Socket_Reminder_HslMoveText)
        Me.Keyboard_Panel.Visible = False
        Me.Load_ProgressPanel.Visible = False
        Me.Load_FlyoutPanel.Controls.Add(Me.Load_ProgressPanel)
        Dim Flyout_Panels() As DevExpress.Utils.FlyoutPanel = {Me.Job_List_FlyoutPanel, Me.Save_Status_FlyoutPanel, Me.Starting_Condition_Message_FlyoutPanel, Me.Tool_Disable_Reason_FlyoutPanel, Me.Job_Inpos_FlyoutPanel, Me.Load_FlyoutPanel, Me.Manual_FlyoutPanel, Me.Job_Status_FlyoutPanel, Me.Help_Type_Select_FlyoutPanel, Me.Socket_Reminder_FlyoutPanel, Me.Tool_Inpos_FlyoutPanel, Me.Send_To_Barcode_Machine_Status_FlyPanel, Me.Menu_FlyoutPanel, Me.Message_FlyoutPanel, Me.Flyout_Panel, Me.FlyoutPanel1, Me.TF_User_Message}
        For Each Flyout As DevExpress.Utils.FlyoutPanel In Flyout_Panels
            Flyout.OwnerControl = Me
            Flyout.Visible = False
            Me.Controls.Add(Flyout)
        Next
        '
        'Standard_Runtime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.Job_Inpos_PanelControl)
        Me.Controls.Add(Me.Keyboard_Panel)
        Me.Controls.Add(Me.Picture_Display_PanelControl)
        Me.Controls.Add(Me.Bottom_XtraTabControl)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.Barcode_SidePanel)
        Me.Controls.Add(Me.User_Name_SidePanel)
        Me.Controls.Add(Me.Bottom_Button_TileControl)
        Me.Name = "Standard_Runtime"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        Me.ResumeLayout(False)
    End Sub

End Class
