' Designer part of Order_Overview: InitializeComponent with the controls, timers and workers the code uses, plainly placed.
Partial Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents Current_Bolt_Label As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Currnet_Step_Text_StaticText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Pset_Type_StaticText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Error_Count_Text As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TorqueStatus1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Angle_Status1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FlyoutPanel1 As Beak_FlyoutPanel
    Friend WithEvents Hotspot_Completed_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Previous_Bolt_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Previous_Step_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Hotspot_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Status_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ListView1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents ListView2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents Main_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Message_Panel As Panel
    Friend WithEvents Min_Angle_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Min_Torque_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Torque_MainText_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Angle_MainText_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Pset_Type01_Serial_Number_Textbox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Side_Panel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Standby_PButtonEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Status_FlyPanel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents flyPanel_Pset_Type01_ToolStatus As DevExpress.Utils.FlyoutPanel
    Friend WithEvents Job_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Step_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type01_Torque_Title_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Angle_Title_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Result_Title_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_App_ID_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_NG_Count_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Real_Angle_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Real_Torque_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Status_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Tool_Enable_Status_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Tool_Name_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Bolt_Name_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Pset_No_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Tool_Name_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Tool_No_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Torque_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Pset_Type01_Angle_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Pset_Type01_Result_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Step_Cycle_Scanner As System.Timers.Timer
    Friend WithEvents Tool_Status_Scanner As System.Timers.Timer
    Friend WithEvents Job_Timer As System.Timers.Timer
    Friend WithEvents Step_Work_Timer As System.Timers.Timer
    Friend WithEvents Can_Start_Timer As System.Timers.Timer
    Friend WithEvents AutoRunTimer As System.Timers.Timer
    Friend WithEvents Pset_Monitor_Timer As System.Timers.Timer
    Friend WithEvents Result_Check_Timer As System.Timers.Timer
    Friend WithEvents Tool_Signal_Timer As System.Timers.Timer
    Friend WithEvents Guidance_Blink_Timer As System.Timers.Timer
    Friend WithEvents Tool_Enable_Timer As System.Timers.Timer
    Friend WithEvents IO_Signal_Timer As System.Timers.Timer
    Friend WithEvents Step_Finish_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Next_Bolt_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Next_Step_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Last_Step_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Pset_Type01_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type02_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type03_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type04_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type05_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type06_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.Pset_Type01_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type01_Guide_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Pset_Type01_Guidance_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Pset_Type01_Pdf_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Pset_Type01_Video_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Pset_Type01_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type01_Guide_XtraTabControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Torque_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.AccordionControl = New DevExpress.XtraBars.Navigation.AccordionControl()
        Me.Pset_Type01_Torque_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type01_Torque_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type01_Real_Torque_LabelControl_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Pset_Type01_Real_Torque_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Pset_Type01_Real_Torque_Status_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Real_Torque_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Min_Torque_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Torque_Dash_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Max_Torque_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Torque_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Angle_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Pset_Type01_Angle_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type01_Real_Angle_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Pset_Type01_Real_Angle_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Pset_Type01_Angle_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type01_Real_Angle_Status_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Real_Angle_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Min_Angle_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Angle_Dash_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Max_Angle_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Batch_Count_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Pset_Type01_Batch_Count_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type01_Batch_Count_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Pset_Type01_Batch_Count_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Pset_Type01_Batch_Count_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type01_Batch_Count_Status_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Batch_Count_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Error_Count_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleSeparator3 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.Work_Time_BarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.Step_Title_Panel = New Panel()
        Me.Current_Step_Name_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Step_No_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.Pset_Type01_Batch_Count_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Angle_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Real_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type01_Device_Status_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Pset_Type01_Device_Status_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type01_Device_Status_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type01_Data_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Pset_Type01_Result_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Pset_Type01_Position_Data_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Pset_Type01_Data_XtraTabControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Device_Status_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_PdfViewer = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.Pset_Type01_Result_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Pset_Type01_Result_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Bolt_No_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Tool_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Torque_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Pset_Type01_Curve_Data_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Angle_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Tightening_Status_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Job_Name_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlSeparator1 = New DevExpress.XtraBars.Navigation.AccordionControlSeparator()
        Me.Start_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Show_Job_Result_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.NavigationPage1 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Curve_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Redo_Step_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Step_Message_Panel = New Panel()
        Me.Current_Step_Message_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.App_ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Pset_Type01_Tool1_Connect_Status_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Tool1_Enable_Status_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_App_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Pset_Type01_App_Display_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pset_Type01_App_Display_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Pset_Type01_App_Name_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_App_ID_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_App_Display_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Information_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Pset_Type01_Tool2_Connect_Status_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Tool2_Enable_Status_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Tool_Information_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Tool_Information_Tool_ID_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Tool_Information_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tool_Information_Tool_ID_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Information_Tool_Type_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Tool_Information_Tool_Type_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Information_Tool_Serial_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Tool_Information_Tool_Serial_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Information_Tool_Communication_Parameter_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Tool_Information_Tool_Communication_Parameter_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Guidance_Back_Panel = New Panel()
        Me.Pset_Type01_Guidance_Panel = New Panel()
        Me.NavigationPage2 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Show_Job_Result_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Show_Job_Result_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Show_Job_Result_Pset_Type01_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Show_Job_Result_Pset_Type02_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Show_Job_Result_Pset_Type01_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Show_Job_Result_Pset_Type01_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Bottom_Message_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Bottom_Message_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.NavigationPage3 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type01_Disable_Reason_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Pset_Type01_Disable_Reason_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Job_OK_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Job_NG_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Tool_Inpos_Message_HslMoveText = New HslControls.HslMoveText()
        Me.Hide_Status_FlyPanel_Timer = New System.Timers.Timer()
        Me.Size_Changed_Timer = New System.Timers.Timer()
        Me.Guidance_Size_Changed_Timer = New System.Timers.Timer()
        Me.Work_Time_Display_Timer = New System.Timers.Timer()
        Me.Step_Start_Timer = New System.Timers.Timer()
        Me.Restart_Step_Timer = New System.Timers.Timer()
        Me.Release_Tool_Timer = New System.Timers.Timer()
        Me.Pset_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Pset_Finish_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Job_Finish_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Step_Change_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Abort_Job_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Pset_Type01_Cycle_Scanner = New System.Timers.Timer()
        Me.Hide_Pset_Type01_Disable_Reason_Timer = New System.Timers.Timer()
        Me.Current_Bolt_Label = New DevExpress.XtraEditors.LabelControl()
        Me.Currnet_Step_Text_StaticText = New DevExpress.XtraEditors.LabelControl()
        Me.Current_Pset_Type_StaticText = New DevExpress.XtraEditors.LabelControl()
        Me.Error_Count_Text = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TorqueStatus1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Angle_Status1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FlyoutPanel1 = New Beak_FlyoutPanel()
        Me.Hotspot_Completed_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Previous_Bolt_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Previous_Step_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Hotspot_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Status_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.ListView1 = New DevExpress.XtraGrid.GridControl()
        Me.ListView2 = New DevExpress.XtraGrid.GridControl()
        Me.Main_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Message_Panel = New Panel()
        Me.Min_Angle_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Min_Torque_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Torque_MainText_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Angle_MainText_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Pset_Type01_Serial_Number_Textbox = New DevExpress.XtraEditors.TextEdit()
        Me.Side_Panel = New DevExpress.XtraEditors.SidePanel()
        Me.Standby_PButtonEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.Status_FlyPanel = New DevExpress.Utils.FlyoutPanel()
        Me.flyPanel_Pset_Type01_ToolStatus = New DevExpress.Utils.FlyoutPanel()
        Me.Job_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Step_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type01_Torque_Title_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Angle_Title_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Result_Title_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_App_ID_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_NG_Count_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Real_Angle_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Real_Torque_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Status_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Tool_Enable_Status_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Tool_Name_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_Type01_Bolt_Name_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Pset_No_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Tool_Name_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Tool_No_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Pset_Type01_Torque_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Pset_Type01_Angle_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Pset_Type01_Result_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Step_Cycle_Scanner = New System.Timers.Timer()
        Me.Tool_Status_Scanner = New System.Timers.Timer()
        Me.Job_Timer = New System.Timers.Timer()
        Me.Step_Work_Timer = New System.Timers.Timer()
        Me.Can_Start_Timer = New System.Timers.Timer()
        Me.AutoRunTimer = New System.Timers.Timer()
        Me.Pset_Monitor_Timer = New System.Timers.Timer()
        Me.Result_Check_Timer = New System.Timers.Timer()
        Me.Tool_Signal_Timer = New System.Timers.Timer()
        Me.Guidance_Blink_Timer = New System.Timers.Timer()
        Me.Tool_Enable_Timer = New System.Timers.Timer()
        Me.IO_Signal_Timer = New System.Timers.Timer()
        Me.Step_Finish_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        Me.NavigationFrame.Name = "NavigationFrame"
        Me.Pset_Type01_NavigationPage.Name = "Pset_Type01_NavigationPage"
        Me.Pset_Type02_NavigationPage.Name = "Pset_Type02_NavigationPage"
        Me.Pset_Type03_NavigationPage.Name = "Pset_Type03_NavigationPage"
        Me.Pset_Type04_NavigationPage.Name = "Pset_Type04_NavigationPage"
        Me.Pset_Type05_NavigationPage.Name = "Pset_Type05_NavigationPage"
        Me.Pset_Type06_NavigationPage.Name = "Pset_Type06_NavigationPage"
        Me.Pset_Type01_Torque_GroupControl.Name = "Pset_Type01_Torque_GroupControl"
        Me.Pset_Type01_Real_Torque_LabelControl_SidePanel.Name = "Pset_Type01_Real_Torque_LabelControl_SidePanel"
        Me.Pset_Type01_Real_Torque_LabelControl.Name = "Pset_Type01_Real_Torque_LabelControl"
        Me.Pset_Type01_Angle_GroupControl.Name = "Pset_Type01_Angle_GroupControl"
        Me.Pset_Type01_Real_Angle_SidePanel.Name = "Pset_Type01_Real_Angle_SidePanel"
        Me.Pset_Type01_Real_Angle_LabelControl.Name = "Pset_Type01_Real_Angle_LabelControl"
        Me.Pset_Type01_Batch_Count_GroupControl.Name = "Pset_Type01_Batch_Count_GroupControl"
        Me.Pset_Type01_Batch_Count_SidePanel.Name = "Pset_Type01_Batch_Count_SidePanel"
        Me.Pset_Type01_Batch_Count_LabelControl.Name = "Pset_Type01_Batch_Count_LabelControl"
        Me.Step_Title_Panel.Name = "Step_Title_Panel"
        Me.Current_Step_Name_LabelControl.Name = "Current_Step_Name_LabelControl"
        Me.Current_Step_No_LabelControl.Name = "Current_Step_No_LabelControl"
        Me.Pset_Type01_Device_Status_GroupControl.Name = "Pset_Type01_Device_Status_GroupControl"
        Me.Pset_Type01_Result_GridControl.Name = "Pset_Type01_Result_GridControl"
        Me.Start_NavigationPage.Name = "Start_NavigationPage"
        Me.NavigationPage1.Name = "NavigationPage1"
        Me.Step_Message_Panel.Name = "Step_Message_Panel"
        Me.Current_Step_Message_LabelControl.Name = "Current_Step_Message_LabelControl"
        Me.Pset_Type01_App_Display_GroupControl.Name = "Pset_Type01_App_Display_GroupControl"
        Me.Tool_Information_Tool_ID_TextEdit.Name = "Tool_Information_Tool_ID_TextEdit"
        Me.Tool_Information_Tool_Type_TextEdit.Name = "Tool_Information_Tool_Type_TextEdit"
        Me.Tool_Information_Tool_Serial_TextEdit.Name = "Tool_Information_Tool_Serial_TextEdit"
        Me.Tool_Information_Tool_Communication_Parameter_TextEdit.Name = "Tool_Information_Tool_Communication_Parameter_TextEdit"
        Me.Pset_Type01_Guidance_Back_Panel.Name = "Pset_Type01_Guidance_Back_Panel"
        Me.Pset_Type01_Guidance_Panel.Name = "Pset_Type01_Guidance_Panel"
        Me.NavigationPage2.Name = "NavigationPage2"
        Me.Show_Job_Result_Pset_Type01_GridControl.Name = "Show_Job_Result_Pset_Type01_GridControl"
        Me.Bottom_Message_LabelControl.Name = "Bottom_Message_LabelControl"
        Me.NavigationPage3.Name = "NavigationPage3"
        Me.Pset_Type01_Disable_Reason_LabelControl.Name = "Pset_Type01_Disable_Reason_LabelControl"
        Me.Job_OK_NavigationPage.Name = "Job_OK_NavigationPage"
        Me.Job_NG_NavigationPage.Name = "Job_NG_NavigationPage"
        Me.Hide_Status_FlyPanel_Timer.Interval = 1000
        Me.Hide_Status_FlyPanel_Timer.SynchronizingObject = Me
        Me.Size_Changed_Timer.Interval = 1000
        Me.Size_Changed_Timer.SynchronizingObject = Me
        Me.Guidance_Size_Changed_Timer.Interval = 1000
        Me.Guidance_Size_Changed_Timer.SynchronizingObject = Me
        Me.Work_Time_Display_Timer.Interval = 1000
        Me.Work_Time_Display_Timer.SynchronizingObject = Me
        Me.Step_Start_Timer.Interval = 1000
        Me.Step_Start_Timer.SynchronizingObject = Me
        Me.Restart_Step_Timer.Interval = 1000
        Me.Restart_Step_Timer.SynchronizingObject = Me
        Me.Release_Tool_Timer.Interval = 1000
        Me.Release_Tool_Timer.SynchronizingObject = Me
        Me.Pset_Start_BackgroundWorker.WorkerReportsProgress = True
        Me.Pset_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Pset_Finish_BackgroundWorker.WorkerReportsProgress = True
        Me.Pset_Finish_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Job_Finish_BackgroundWorker.WorkerReportsProgress = True
        Me.Job_Finish_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Step_Change_BackgroundWorker.WorkerReportsProgress = True
        Me.Step_Change_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Abort_Job_BackgroundWorker.WorkerReportsProgress = True
        Me.Abort_Job_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Pset_Type01_Cycle_Scanner.Interval = 1000
        Me.Pset_Type01_Cycle_Scanner.SynchronizingObject = Me
        Me.Hide_Pset_Type01_Disable_Reason_Timer.Interval = 1000
        Me.Hide_Pset_Type01_Disable_Reason_Timer.SynchronizingObject = Me
        Me.Current_Bolt_Label.Name = "Current_Bolt_Label"
        Me.Currnet_Step_Text_StaticText.Name = "Currnet_Step_Text_StaticText"
        Me.Current_Pset_Type_StaticText.Name = "Current_Pset_Type_StaticText"
        Me.Hotspot_PanelControl.Name = "Hotspot_PanelControl"
        Me.Status_PictureEdit.Name = "Status_PictureEdit"
        Me.ListView1.Name = "ListView1"
        Me.ListView2.Name = "ListView2"
        Me.Message_Panel.Name = "Message_Panel"
        Me.Min_Angle_LabelControl.Name = "Min_Angle_LabelControl"
        Me.Min_Torque_LabelControl.Name = "Min_Torque_LabelControl"
        Me.Torque_MainText_LabelControl.Name = "Torque_MainText_LabelControl"
        Me.Angle_MainText_LabelControl.Name = "Angle_MainText_LabelControl"
        Me.Pset_Type01_Serial_Number_Textbox.Name = "Pset_Type01_Serial_Number_Textbox"
        Me.Side_Panel.Name = "Side_Panel"
        Me.Standby_PButtonEdit.Name = "Standby_PButtonEdit"
        Me.Job_NavigationPage.Name = "Job_NavigationPage"
        Me.Step_NavigationPage.Name = "Step_NavigationPage"
        Me.Pset_Type01_Torque_LabelControl.Name = "Pset_Type01_Torque_LabelControl"
        Me.Pset_Type01_Angle_LabelControl.Name = "Pset_Type01_Angle_LabelControl"
        Me.Pset_Type01_Result_LabelControl.Name = "Pset_Type01_Result_LabelControl"
        Me.Step_Cycle_Scanner.Interval = 1000
        Me.Step_Cycle_Scanner.SynchronizingObject = Me
        Me.Tool_Status_Scanner.Interval = 1000
        Me.Tool_Status_Scanner.SynchronizingObject = Me
        Me.Job_Timer.Interval = 1000
        Me.Job_Timer.SynchronizingObject = Me
        Me.Step_Work_Timer.Interval = 1000
        Me.Step_Work_Timer.SynchronizingObject = Me
        Me.Can_Start_Timer.Interval = 1000
        Me.Can_Start_Timer.SynchronizingObject = Me
        Me.AutoRunTimer.Interval = 1000
        Me.AutoRunTimer.SynchronizingObject = Me
        Me.Pset_Monitor_Timer.Interval = 1000
        Me.Pset_Monitor_Timer.SynchronizingObject = Me
        Me.Result_Check_Timer.Interval = 1000
        Me.Result_Check_Timer.SynchronizingObject = Me
        Me.Tool_Signal_Timer.Interval = 1000
        Me.Tool_Signal_Timer.SynchronizingObject = Me
        Me.Guidance_Blink_Timer.Interval = 1000
        Me.Guidance_Blink_Timer.SynchronizingObject = Me
        Me.Tool_Enable_Timer.Interval = 1000
        Me.Tool_Enable_Timer.SynchronizingObject = Me
        Me.IO_Signal_Timer.Interval = 1000
        Me.IO_Signal_Timer.SynchronizingObject = Me
        Me.Step_Finish_BackgroundWorker.WorkerReportsProgress = True
        Me.Step_Finish_BackgroundWorker.WorkerSupportsCancellation = True
        Me.BackgroundWorker3.WorkerReportsProgress = True
        Me.BackgroundWorker3.WorkerSupportsCancellation = True
        '
        'Grids
        '
        Me.Pset_Type01_Result_GridControl.MainView = Me.Pset_Type01_Result_GridView
        Me.Pset_Type01_Result_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Show_Job_Result_Pset_Type01_GridControl.MainView = Me.Show_Job_Result_Pset_Type01_GridView
        Me.Show_Job_Result_Pset_Type01_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Step title and message
        '
        Me.Step_Title_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Step_Title_Panel.Height = 36
        Me.Current_Step_No_LabelControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Current_Step_No_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Current_Step_No_LabelControl.Width = 60
        Me.Current_Step_Name_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Current_Step_Name_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Status_PictureEdit.Dock = System.Windows.Forms.DockStyle.Right
        Me.Status_PictureEdit.Width = 36
        Me.Step_Title_Panel.Controls.Add(Me.Current_Step_Name_LabelControl)
        Me.Step_Title_Panel.Controls.Add(Me.Current_Step_No_LabelControl)
        Me.Step_Title_Panel.Controls.Add(Me.Status_PictureEdit)
        Me.Step_Message_Panel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Step_Message_Panel.Height = 32
        Me.Current_Step_Message_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Current_Step_Message_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Step_Message_Panel.Controls.Add(Me.Current_Step_Message_LabelControl)
        Me.Tool_Inpos_Message_HslMoveText.Dock = System.Windows.Forms.DockStyle.Right
        Me.Tool_Inpos_Message_HslMoveText.Width = 200
        Me.Tool_Inpos_Message_HslMoveText.Visible = False
        Me.Step_Message_Panel.Controls.Add(Me.Tool_Inpos_Message_HslMoveText)
        '
        'Pset type 01 page: guidance picture with hotspots, real values, results
        '
        Me.Pset_Type01_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type01_NavigationPage.Controls.Add(Me.Pset_Type01_LayoutControl)
        Me.Side_Panel.Dock = System.Windows.Forms.DockStyle.Right
        Me.Side_Panel.Width = 180
        For Each Group_Label As KeyValuePair(Of DevExpress.XtraEditors.GroupControl, Control) In New KeyValuePair(Of DevExpress.XtraEditors.GroupControl, Control)() {
            New KeyValuePair(Of DevExpress.XtraEditors.GroupControl, Control)(Me.Pset_Type01_Batch_Count_GroupControl, Me.Pset_Type01_Batch_Count_LabelControl),
            New KeyValuePair(Of DevExpress.XtraEditors.GroupControl, Control)(Me.Pset_Type01_Angle_GroupControl, Me.Pset_Type01_Real_Angle_LabelControl),
            New KeyValuePair(Of DevExpress.XtraEditors.GroupControl, Control)(Me.Pset_Type01_Torque_GroupControl, Me.Pset_Type01_Real_Torque_LabelControl)}
            Group_Label.Key.Dock = System.Windows.Forms.DockStyle.Top
            Group_Label.Key.Height = 70
            Group_Label.Key.Text = Group_Label.Key.Name.Replace("Pset_Type01_", "").Replace("_GroupControl", "")
            Group_Label.Value.Dock = System.Windows.Forms.DockStyle.Fill
            Group_Label.Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
            Group_Label.Key.Controls.Add(Group_Label.Value)
            Me.Side_Panel.Controls.Add(Group_Label.Key)
        Next
        Me.Pset_Type01_Device_Status_GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type01_Device_Status_GroupControl.Text = "Device_Status"
        Me.Side_Panel.Controls.Add(Me.Pset_Type01_Device_Status_GroupControl)
        Me.Pset_Type01_Device_Status_GroupControl.BringToFront()
        Me.Pset_Type01_Guide_XtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type01_Guide_XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.Pset_Type01_Guidance_XtraTabPage, Me.Pset_Type01_Pdf_XtraTabPage, Me.Pset_Type01_Video_XtraTabPage})
        Me.Pset_Type01_Guidance_Back_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type01_Guidance_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type01_Guidance_Back_Panel.Controls.Add(Me.Pset_Type01_Guidance_Panel)
        Me.Pset_Type01_Guidance_XtraTabPage.Controls.Add(Me.Pset_Type01_Guidance_Back_Panel)
        Me.Pset_Type01_PdfViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type01_Pdf_XtraTabPage.Controls.Add(Me.Pset_Type01_PdfViewer)
        Me.Pset_Type01_Data_XtraTabControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pset_Type01_Data_XtraTabControl.Height = 130
        Me.Pset_Type01_Data_XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.Pset_Type01_Result_XtraTabPage, Me.Pset_Type01_Curve_Data_XtraTabPage, Me.Pset_Type01_Position_Data_XtraTabPage})
        Me.Pset_Type01_Result_XtraTabPage.Controls.Add(Me.Pset_Type01_Result_GridControl)
        Me.Pset_Type01_LayoutControl.Controls.Add(Me.Pset_Type01_Guide_XtraTabControl)
        Me.Pset_Type01_LayoutControl.Controls.Add(Me.Pset_Type01_Data_XtraTabControl)
        Me.Pset_Type01_LayoutControl.Controls.Add(Me.Side_Panel)
        Me.Pset_Type01_Guide_XtraTabControl.BringToFront()
        '
        'Job result popup
        '
        Me.Show_Job_Result_PopupControlContainer.Size = New System.Drawing.Size(500, 300)
        Me.Show_Job_Result_XtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Show_Job_Result_XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.Show_Job_Result_Pset_Type01_XtraTabPage, Me.Show_Job_Result_Pset_Type02_XtraTabPage})
        Me.Show_Job_Result_Pset_Type01_XtraTabPage.Controls.Add(Me.Show_Job_Result_Pset_Type01_GridControl)
        Me.Show_Job_Result_PopupControlContainer.Controls.Add(Me.Show_Job_Result_XtraTabControl)
        '
        'Pages: start, the pset types, job OK / NG
        '
        Me.NavigationFrame.Dock = System.Windows.Forms.DockStyle.Fill
        For Each Page As DevExpress.XtraBars.Navigation.NavigationPage In New DevExpress.XtraBars.Navigation.NavigationPage() {
            Me.Start_NavigationPage, Me.Pset_Type01_NavigationPage, Me.Pset_Type02_NavigationPage, Me.Pset_Type03_NavigationPage, Me.Pset_Type04_NavigationPage,
            Me.Pset_Type05_NavigationPage, Me.Pset_Type06_NavigationPage, Me.Job_OK_NavigationPage, Me.Job_NG_NavigationPage, Me.Job_NavigationPage, Me.Step_NavigationPage,
            Me.NavigationPage1, Me.NavigationPage2, Me.NavigationPage3}
            Page.BackgroundImage = New System.Drawing.Bitmap(1, 1)
            Page.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.NavigationFrame.Pages.Add(Page)
        Next
        Me.NavigationFrame.SelectedPage = Me.Start_NavigationPage
        '
        'Flyout panels
        '
        Me.Bottom_Message_FlyoutPanel.OwnerControl = Me
        Me.Bottom_Message_FlyoutPanel.Size = New System.Drawing.Size(400, 80)
        Me.Bottom_Message_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bottom_Message_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Bottom_Message_FlyoutPanel.Controls.Add(Me.Bottom_Message_LabelControl)
        Me.Pset_Type01_Disable_Reason_FlyoutPanel.OwnerControl = Me
        Me.Pset_Type01_Disable_Reason_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Type01_Disable_Reason_FlyoutPanel.Controls.Add(Me.Pset_Type01_Disable_Reason_LabelControl)
        Me.Status_FlyPanel.OwnerControl = Me
        Me.flyPanel_Pset_Type01_ToolStatus.OwnerControl = Me
        Me.FlyoutPanel1.OwnerControl = Me
        '
        'Timers: the step start and the type 01 cycle fire once per start
        '
        Me.Step_Start_Timer.AutoReset = False
        Me.Restart_Step_Timer.AutoReset = False
        Me.Release_Tool_Timer.AutoReset = False
        Me.Guidance_Size_Changed_Timer.Interval = 300
        Me.Size_Changed_Timer.Interval = 300
        '
        'Order_Overview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.NavigationFrame)
        Me.Controls.Add(Me.Step_Message_Panel)
        Me.Controls.Add(Me.Step_Title_Panel)
        Me.NavigationFrame.BringToFront()
        Me.Name = "Order_Overview"
        Me.Size = New System.Drawing.Size(620, 420)
        Me.ResumeLayout(False)
    End Sub
End Class
