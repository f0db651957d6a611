' The layout of the statistics screen: ribbon, the three filter panes (result table, yield
' analysis, torque analysis) in the nav bar on the left, the result pages on the right, the
' export format panel and the stage result panel.
Partial Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Statistics_NavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents Statistics_View_NavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents Statistics_Timer As System.Windows.Forms.Timer
    Friend WithEvents Yield_Progress As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents Torque_Progress As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents Statistics_Progress As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents Status_PanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LoadingPanel As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents Statistics_View_XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents Statistics_View_DataTable_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Statistics_View_Yield_Analysis_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Statistics_View_Torque_Analysis_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Export_Data_Dockable_Form As DevExpress.XtraEditors.XtraForm
    Friend WithEvents Export_Data_Format_ComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Export_Data_Format_ComboBox_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Off_Line_Data_SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Stage_RepositoryItemButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Statistics_View_DataTable_Station_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Statistics_View_DataTable_Station_AccordionContentContainer As DevExpress.XtraBars.Navigation.AccordionContentContainer
    Friend WithEvents Statistics_View_DataTable_Station_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Statistics_View_DataTable_Station_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Statistics_View_DataTable_Station_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Statistics_View_Yield_Analysis_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Statistics_View_Yield_Analysis_Interval_Value_DateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Statistics_View_Yield_Analysis_From_Value_DateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Statistics_View_Yield_Analysis_To_Value_DateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Statistics_View_Yield_Analysis_Criteria_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Statistics_View_Yield_Analysis_Criteria_AccordionContentContainer As DevExpress.XtraBars.Navigation.AccordionContentContainer
    Friend WithEvents Statistics_View_Yield_Analysis_Physical_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Statistics_View_Yield_Analysis_Logical_Panel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Yield_Analysis_Value_Criteria_Tree As System.Windows.Forms.TreeView
    Friend WithEvents Yield_Analysis_Physical_Ckb As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Yield_Analysis_Physical_Ckb_Area As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Yield_Analysis_Physical_ckb_Lot As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Yield_Analysis_Physical_ckb_Retest As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Yield_Analysis_Physical_ckb_Scrap As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Yield_Analysis_Logical_ckb As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Yield_Analysis_Logical_ckb_Pass As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Yield_Analysis_Logical_ckb_Fail As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Yield_Analysis_Logical_ckb_Retest As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Statistics_View_DataTable_Station_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Statistics_View_Yield_Analysis_Interval_Value_DateEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Statistics_View_Yield_Analysis_From_Value_DateEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Statistics_View_Yield_Analysis_To_Value_DateEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Statistics_View_Yield_Analysis_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AccordionContentContainer1 = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Export_Data_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Export_Data_Dockable_Form = New DevExpress.XtraEditors.XtraForm()
        Me.Export_Data_Format_ComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Export_Data_Format_ComboBox_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Export_Data_Format_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Export_Data_Format_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Export_Data_Format_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Export_Data_Format_FlyoutPanel_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Export_Data_Format_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LoadingPanel = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.NavigationPage1 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.New_Page_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Normal_RibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Off_Line_Data_SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Print_Data_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.RibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.Search_DataTable_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Search_Torque_Analysis_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Search_Yield_Analysis_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Show_Keyboard_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem13 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem16 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem19 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem22 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem25 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage1_Angle_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage1_Slope_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage1_Torque_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage2_Angle_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage2_Slope_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage2_Torque_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage3_Angle_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage3_Slope_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage3_Torque_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage4_Angle_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage4_Slope_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage4_Torque_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage5_Angle_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage5_Slope_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage5_Torque_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage6_Angle_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage6_Slope_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage6_Torque_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage7_Angle_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage7_Slope_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage7_Torque_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage8_Angle_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage8_Slope_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage8_Torque_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage_All_Angle_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Stage_RepositoryItemButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Stage_Result_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Stage_Result_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Stage_Result_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Start_Search_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Statistics_NavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.Statistics_Progress = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.Statistics_View_DataTable_AccordionControl = New DevExpress.XtraBars.Navigation.AccordionControl()
        Me.Statistics_View_DataTable_Date_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_DataTable_Date_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_DataTable_Date_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_DataTable_Date_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_End_DateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.Statistics_View_DataTable_End_DateEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_GridView_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_DataTable_GridView_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_DataTable_GridView_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Statistics_View_DataTable_GridView_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_GridView_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_DataTable_GridView_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_DataTable_Job_Barcode_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_DataTable_Job_Barcode_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_DataTable_Job_Barcode_Code_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Statistics_View_DataTable_Job_Barcode_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Statistics_View_DataTable_Job_Barcode_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Statistics_View_DataTable_Job_Barcode_ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Statistics_View_DataTable_Job_Barcode_RepositoryItemButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Statistics_View_DataTable_Job_Barcode_RepositoryItemMemoExEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.Statistics_View_DataTable_Job_Name_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_DataTable_Job_Name_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_Job_Name_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_DataTable_Job_Name_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_DataTable_Job_Result_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_DataTable_Job_Result_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_Job_Result_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_DataTable_Job_Result_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_DataTable_NavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.Statistics_View_DataTable_NavBarGroupCon0trolContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.Statistics_View_DataTable_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Statistics_View_DataTable_Pset_Type_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_Sort_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_DataTable_Sort_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_DataTable_Sort_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Statistics_View_DataTable_Sort_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_Sort_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_DataTable_Sort_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_DataTable_Start_DateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.Statistics_View_DataTable_Start_DateEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_Station_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_DataTable_Station_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_Station_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_DataTable_Station_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_DataTable_User_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_DataTable_User_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_DataTable_User_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_User_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_DataTable_User_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_DataTable_Work_Time_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_DataTable_Work_Time_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_DataTable_Work_Time_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_DataTable_Work_Time__LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_DataTable_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Statistics_View_DataTable_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Statistics_View_NavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.Statistics_View_NavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.Statistics_View_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Statistics_View_Torque_Analysis_AccordionControl = New DevExpress.XtraBars.Navigation.AccordionControl()
        Me.Statistics_View_Torque_Analysis_App_ID_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Torque_Analysis_App_ID_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Torque_Analysis_App_ID_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_Torque_Analysis_App_ID_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_Torque_Analysis_Date_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Torque_Analysis_Date_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Torque_Analysis_Date_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_Torque_Analysis_Date_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Torque_Analysis_End_DateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Torque_Analysis_NavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.Statistics_View_Torque_Analysis_NavBarGroupControlContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.Statistics_View_Torque_Analysis_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Statistics_View_Torque_Analysis_Result_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Torque_Analysis_Result_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Torque_Analysis_Result_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_Torque_Analysis_Result_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_Torque_Analysis_Start_DateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_Torque_Analysis_User_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Torque_Analysis_User_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Torque_Analysis_User_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_Torque_Analysis_User_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_Torque_Analysis_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Statistics_View_Torque_Analysis_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Statistics_View_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Statistics_View_Yield_Analysis_AccordionControl = New DevExpress.XtraBars.Navigation.AccordionControl()
        Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Yield_Analysis_Date_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Yield_Analysis_Date_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_End_DateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_From_Value_DateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.Statistics_View_Yield_Analysis_From_Value_DateEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_GridView_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Yield_Analysis_GridView_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_Job_Name_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Yield_Analysis_Job_Name_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_Yield_Analysis_Logical_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.Statistics_View_Yield_Analysis_NavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.Statistics_View_Yield_Analysis_NavBarGroupControlContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.Statistics_View_Yield_Analysis_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Statistics_View_Yield_Analysis_Physical_Panel = New DevExpress.XtraEditors.PanelControl()
        Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_Yield_Analysis_Start_DateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_To_Value_DateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.Statistics_View_Yield_Analysis_To_Value_DateEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_User_AccordionContentContainer = New DevExpress.XtraBars.Navigation.AccordionContentContainer()
        Me.Statistics_View_Yield_Analysis_User_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Statistics_View_Yield_Analysis_User_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Statistics_View_Yield_Analysis_User_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Statistics_View_Yield_Analysis_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Statistics_View_Yield_Analysis_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Status_PanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.Torque_Progress = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.Yield_Analysis_Logical_ckb = New DevExpress.XtraEditors.CheckEdit()
        Me.Yield_Analysis_Logical_ckb_Fail = New DevExpress.XtraEditors.CheckEdit()
        Me.Yield_Analysis_Logical_ckb_Pass = New DevExpress.XtraEditors.CheckEdit()
        Me.Yield_Analysis_Logical_ckb_Retest = New DevExpress.XtraEditors.CheckEdit()
        Me.Yield_Analysis_Physical_Ckb = New DevExpress.XtraEditors.CheckEdit()
        Me.Yield_Analysis_Physical_Ckb_Area = New DevExpress.XtraEditors.CheckEdit()
        Me.Yield_Analysis_Physical_ckb_Lot = New DevExpress.XtraEditors.CheckEdit()
        Me.Yield_Analysis_Physical_ckb_Retest = New DevExpress.XtraEditors.CheckEdit()
        Me.Yield_Analysis_Physical_ckb_Scrap = New DevExpress.XtraEditors.CheckEdit()
        Me.Yield_Analysis_Value_Criteria_Tree = New System.Windows.Forms.TreeView()
        Me.Yield_Progress = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.Statistics_Timer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Export_Data_Format_FlyoutPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Export_Data_Format_FlyoutPanel_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stage_Result_FlyoutPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stage_Result_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_NavBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_Progress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_AccordionControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_Date_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_GridView_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_Job_Barcode_GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_Job_Name_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_Job_Result_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_Sort_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_Station_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_User_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_Work_Time__LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_DataTable_XtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_NavBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_NavigationFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Torque_Analysis_AccordionControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Torque_Analysis_App_ID_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Torque_Analysis_Date_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Torque_Analysis_Result_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Torque_Analysis_User_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Torque_Analysis_XtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_XtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Yield_Analysis_AccordionControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Yield_Analysis_Date_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Yield_Analysis_GridView_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Yield_Analysis_Logical_Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Yield_Analysis_Physical_Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Yield_Analysis_User_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Statistics_View_Yield_Analysis_XtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status_PanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Torque_Progress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Yield_Progress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.Start_Search_BarButtonItem.Caption = "Search"
        Me.Start_Search_BarButtonItem.Id = 1
        Me.Start_Search_BarButtonItem.Name = "Start_Search_BarButtonItem"
        Me.New_Page_BarButtonItem.Caption = "New page"
        Me.New_Page_BarButtonItem.Id = 2
        Me.New_Page_BarButtonItem.Name = "New_Page_BarButtonItem"
        Me.Export_Data_BarButtonItem.Caption = "Export"
        Me.Export_Data_BarButtonItem.Id = 3
        Me.Export_Data_BarButtonItem.Name = "Export_Data_BarButtonItem"
        Me.Print_Data_BarButtonItem.Caption = "Print"
        Me.Print_Data_BarButtonItem.Id = 4
        Me.Print_Data_BarButtonItem.Name = "Print_Data_BarButtonItem"
        Me.Show_Keyboard_BarButtonItem.Caption = "Keyboard"
        Me.Show_Keyboard_BarButtonItem.Id = 5
        Me.Show_Keyboard_BarButtonItem.Name = "Show_Keyboard_BarButtonItem"
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.Start_Search_BarButtonItem, Me.New_Page_BarButtonItem, Me.Export_Data_BarButtonItem, Me.Print_Data_BarButtonItem, Me.Show_Keyboard_BarButtonItem})
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Start_Search_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.New_Page_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Export_Data_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Print_Data_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Show_Keyboard_BarButtonItem)
        Me.Normal_RibbonPageGroup.Name = "Normal_RibbonPageGroup"
        Me.RibbonPage.Groups.Add(Me.Normal_RibbonPageGroup)
        Me.RibbonPage.Name = "RibbonPage"
        Me.RibbonPage.Text = "Statistics"
        Me.RibbonControl.Pages.Add(Me.RibbonPage)
        Me.RibbonControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonControl.Name = "RibbonControl"
        '
        'Statistics_View_DataTable_Date_LayoutControl
        '
        Me.Statistics_View_DataTable_Date_LayoutControl.Name = "Statistics_View_DataTable_Date_LayoutControl"
        Me.Statistics_View_DataTable_Date_LayoutControl.Root = Me.Statistics_View_DataTable_Date_LayoutControlGroup
        Me.Statistics_View_DataTable_Date_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_Date_LayoutControlGroup.Name = "Statistics_View_DataTable_Date_LayoutControlGroup"
        Me.Statistics_View_DataTable_Date_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_DataTable_Date_LayoutControlGroup.Size = New System.Drawing.Size(280, 108)
        Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit.Name = "Statistics_View_DataTable_Date_Type_ComboBoxEdit"
        Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"Today", "This week", "This month", "This year", "Last 7 days", "Last 30 days", "Last 90 days", "Last 365 days", "Custom"})
        Me.Statistics_View_DataTable_Date_LayoutControl.Controls.Add(Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit)
        Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit
        Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit_LayoutControlItem.Name = "Statistics_View_DataTable_Date_Type_ComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit_LayoutControlItem.Text = "Date Type"
        Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_Date_Type_ComboBoxEdit_LayoutControlItem)
        Me.Statistics_View_DataTable_Start_DateEdit.Name = "Statistics_View_DataTable_Start_DateEdit"
        CType(Me.Statistics_View_DataTable_Start_DateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Statistics_View_DataTable_Start_DateEdit.Properties.DisplayFormat.FormatString = "G"
        CType(Me.Statistics_View_DataTable_Start_DateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Statistics_View_DataTable_Date_LayoutControl.Controls.Add(Me.Statistics_View_DataTable_Start_DateEdit)
        Me.Statistics_View_DataTable_Start_DateEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_Start_DateEdit
        Me.Statistics_View_DataTable_Start_DateEdit_LayoutControlItem.Name = "Statistics_View_DataTable_Start_DateEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_Start_DateEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Statistics_View_DataTable_Start_DateEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_Start_DateEdit_LayoutControlItem.Text = "Start"
        Me.Statistics_View_DataTable_Start_DateEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_Start_DateEdit_LayoutControlItem)
        Me.Statistics_View_DataTable_End_DateEdit.Name = "Statistics_View_DataTable_End_DateEdit"
        CType(Me.Statistics_View_DataTable_End_DateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Statistics_View_DataTable_End_DateEdit.Properties.DisplayFormat.FormatString = "G"
        CType(Me.Statistics_View_DataTable_End_DateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Statistics_View_DataTable_Date_LayoutControl.Controls.Add(Me.Statistics_View_DataTable_End_DateEdit)
        Me.Statistics_View_DataTable_End_DateEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_End_DateEdit
        Me.Statistics_View_DataTable_End_DateEdit_LayoutControlItem.Name = "Statistics_View_DataTable_End_DateEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_End_DateEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Statistics_View_DataTable_End_DateEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_End_DateEdit_LayoutControlItem.Text = "End"
        Me.Statistics_View_DataTable_End_DateEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_End_DateEdit_LayoutControlItem)
        '
        'Statistics_View_DataTable_User_LayoutControl
        '
        Me.Statistics_View_DataTable_User_LayoutControl.Name = "Statistics_View_DataTable_User_LayoutControl"
        Me.Statistics_View_DataTable_User_LayoutControl.Root = Me.Statistics_View_DataTable_User_LayoutControlGroup
        Me.Statistics_View_DataTable_User_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_User_LayoutControlGroup.Name = "Statistics_View_DataTable_User_LayoutControlGroup"
        Me.Statistics_View_DataTable_User_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_DataTable_User_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_DataTable_User_CheckedComboBoxEdit.Name = "Statistics_View_DataTable_User_CheckedComboBoxEdit"
        Me.Statistics_View_DataTable_User_LayoutControl.Controls.Add(Me.Statistics_View_DataTable_User_CheckedComboBoxEdit)
        Me.Statistics_View_DataTable_User_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_User_CheckedComboBoxEdit
        Me.Statistics_View_DataTable_User_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_DataTable_User_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_User_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_DataTable_User_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_User_CheckedComboBoxEdit_LayoutControlItem.Text = "User"
        Me.Statistics_View_DataTable_User_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_User_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_User_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_DataTable_Job_Name_LayoutControl
        '
        Me.Statistics_View_DataTable_Job_Name_LayoutControl.Name = "Statistics_View_DataTable_Job_Name_LayoutControl"
        Me.Statistics_View_DataTable_Job_Name_LayoutControl.Root = Me.Statistics_View_DataTable_Job_Name_LayoutControlGroup
        Me.Statistics_View_DataTable_Job_Name_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_Job_Name_LayoutControlGroup.Name = "Statistics_View_DataTable_Job_Name_LayoutControlGroup"
        Me.Statistics_View_DataTable_Job_Name_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_DataTable_Job_Name_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit.Name = "Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit"
        Me.Statistics_View_DataTable_Job_Name_LayoutControl.Controls.Add(Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit)
        Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit
        Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit_LayoutControlItem.Text = "Job Name"
        Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_Job_Name_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControl
        '
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControl.Name = "Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControl"
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControl.Root = Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlGroup
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlGroup.Name = "Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlGroup"
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit.Name = "Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit"
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControl.Controls.Add(Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit)
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.Text = "Pset Type"
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_DataTable_Work_Time__LayoutControl
        '
        Me.Statistics_View_DataTable_Work_Time__LayoutControl.Name = "Statistics_View_DataTable_Work_Time__LayoutControl"
        Me.Statistics_View_DataTable_Work_Time__LayoutControl.Root = Me.Statistics_View_DataTable_Work_Time_LayoutControlGroup
        Me.Statistics_View_DataTable_Work_Time__LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_Work_Time_LayoutControlGroup.Name = "Statistics_View_DataTable_Work_Time_LayoutControlGroup"
        Me.Statistics_View_DataTable_Work_Time_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_DataTable_Work_Time_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit.Name = "Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit"
        Me.Statistics_View_DataTable_Work_Time__LayoutControl.Controls.Add(Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit)
        Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit
        Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit_LayoutControlItem.Text = "Work Time"
        Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_Work_Time_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_DataTable_Job_Result_LayoutControl
        '
        Me.Statistics_View_DataTable_Job_Result_LayoutControl.Name = "Statistics_View_DataTable_Job_Result_LayoutControl"
        Me.Statistics_View_DataTable_Job_Result_LayoutControl.Root = Me.Statistics_View_DataTable_Job_Result_LayoutControlGroup
        Me.Statistics_View_DataTable_Job_Result_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_Job_Result_LayoutControlGroup.Name = "Statistics_View_DataTable_Job_Result_LayoutControlGroup"
        Me.Statistics_View_DataTable_Job_Result_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_DataTable_Job_Result_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit.Name = "Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit"
        Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("PASS", "OK", CheckState.Checked), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("FAIL", "NG", CheckState.Checked)})
        Me.Statistics_View_DataTable_Job_Result_LayoutControl.Controls.Add(Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit)
        Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit
        Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit_LayoutControlItem.Text = "Job Result"
        Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_Job_Result_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_DataTable_Sort_LayoutControl
        '
        Me.Statistics_View_DataTable_Sort_LayoutControl.Name = "Statistics_View_DataTable_Sort_LayoutControl"
        Me.Statistics_View_DataTable_Sort_LayoutControl.Root = Me.Statistics_View_DataTable_Sort_LayoutControlGroup
        Me.Statistics_View_DataTable_Sort_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_Sort_LayoutControlGroup.Name = "Statistics_View_DataTable_Sort_LayoutControlGroup"
        Me.Statistics_View_DataTable_Sort_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_DataTable_Sort_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_DataTable_Sort_ComboBoxEdit.Name = "Statistics_View_DataTable_Sort_ComboBoxEdit"
        Me.Statistics_View_DataTable_Sort_LayoutControl.Controls.Add(Me.Statistics_View_DataTable_Sort_ComboBoxEdit)
        Me.Statistics_View_DataTable_Sort_ComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_Sort_ComboBoxEdit
        Me.Statistics_View_DataTable_Sort_ComboBoxEdit_LayoutControlItem.Name = "Statistics_View_DataTable_Sort_ComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_Sort_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_DataTable_Sort_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_Sort_ComboBoxEdit_LayoutControlItem.Text = "Sort"
        Me.Statistics_View_DataTable_Sort_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_Sort_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_Sort_ComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_DataTable_GridView_LayoutControl
        '
        Me.Statistics_View_DataTable_GridView_LayoutControl.Name = "Statistics_View_DataTable_GridView_LayoutControl"
        Me.Statistics_View_DataTable_GridView_LayoutControl.Root = Me.Statistics_View_DataTable_GridView_LayoutControlGroup
        Me.Statistics_View_DataTable_GridView_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_GridView_LayoutControlGroup.Name = "Statistics_View_DataTable_GridView_LayoutControlGroup"
        Me.Statistics_View_DataTable_GridView_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_DataTable_GridView_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_DataTable_GridView_ComboBoxEdit.Name = "Statistics_View_DataTable_GridView_ComboBoxEdit"
        Me.Statistics_View_DataTable_GridView_LayoutControl.Controls.Add(Me.Statistics_View_DataTable_GridView_ComboBoxEdit)
        Me.Statistics_View_DataTable_GridView_ComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_GridView_ComboBoxEdit
        Me.Statistics_View_DataTable_GridView_ComboBoxEdit_LayoutControlItem.Name = "Statistics_View_DataTable_GridView_ComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_GridView_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_DataTable_GridView_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_GridView_ComboBoxEdit_LayoutControlItem.Text = "GridView"
        Me.Statistics_View_DataTable_GridView_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_GridView_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_GridView_ComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_DataTable_Station_LayoutControl
        '
        Me.Statistics_View_DataTable_Station_LayoutControl.Name = "Statistics_View_DataTable_Station_LayoutControl"
        Me.Statistics_View_DataTable_Station_LayoutControl.Root = Me.Statistics_View_DataTable_Station_LayoutControlGroup
        Me.Statistics_View_DataTable_Station_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_Station_LayoutControlGroup.Name = "Statistics_View_DataTable_Station_LayoutControlGroup"
        Me.Statistics_View_DataTable_Station_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_DataTable_Station_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit.Name = "Statistics_View_DataTable_Station_CheckedComboBoxEdit"
        Me.Statistics_View_DataTable_Station_LayoutControl.Controls.Add(Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit)
        Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit
        Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_DataTable_Station_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit_LayoutControlItem.Text = "Station"
        Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_DataTable_Station_LayoutControlGroup.Items.Add(Me.Statistics_View_DataTable_Station_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_Yield_Analysis_Date_LayoutControl
        '
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl.Name = "Statistics_View_Yield_Analysis_Date_LayoutControl"
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl.Root = Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup.Name = "Statistics_View_Yield_Analysis_Date_LayoutControlGroup"
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup.Size = New System.Drawing.Size(280, 244)
        Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit.Name = "Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit"
        Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"Today", "This week", "This month", "This year", "Last 7 days", "Last 30 days", "Last 90 days", "Last 365 days", "Custom"})
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit)
        Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit
        Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.Text = "Date Type"
        Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem)
        Me.Statistics_View_Yield_Analysis_Start_DateEdit.Name = "Statistics_View_Yield_Analysis_Start_DateEdit"
        CType(Me.Statistics_View_Yield_Analysis_Start_DateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Statistics_View_Yield_Analysis_Start_DateEdit.Properties.DisplayFormat.FormatString = "G"
        CType(Me.Statistics_View_Yield_Analysis_Start_DateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Start_DateEdit)
        Me.Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_Start_DateEdit
        Me.Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem.Text = "Start"
        Me.Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem)
        Me.Statistics_View_Yield_Analysis_End_DateEdit.Name = "Statistics_View_Yield_Analysis_End_DateEdit"
        CType(Me.Statistics_View_Yield_Analysis_End_DateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Statistics_View_Yield_Analysis_End_DateEdit.Properties.DisplayFormat.FormatString = "G"
        CType(Me.Statistics_View_Yield_Analysis_End_DateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_End_DateEdit)
        Me.Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_End_DateEdit
        Me.Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem.Text = "End"
        Me.Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem)
        Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Name = "Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit"
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit)
        Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit
        Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 102)
        Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_LayoutControlItem.Text = "Date Extra"
        Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_LayoutControlItem)
        Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit.Name = "Statistics_View_Yield_Analysis_Interval_Value_DateEdit"
        CType(Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit.Properties.DisplayFormat.FormatString = "G"
        CType(Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit)
        Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit
        Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_Interval_Value_DateEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 136)
        Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit_LayoutControlItem.Text = "Interval Value"
        Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_Interval_Value_DateEdit_LayoutControlItem)
        Me.Statistics_View_Yield_Analysis_From_Value_DateEdit.Name = "Statistics_View_Yield_Analysis_From_Value_DateEdit"
        CType(Me.Statistics_View_Yield_Analysis_From_Value_DateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Statistics_View_Yield_Analysis_From_Value_DateEdit.Properties.DisplayFormat.FormatString = "G"
        CType(Me.Statistics_View_Yield_Analysis_From_Value_DateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_From_Value_DateEdit)
        Me.Statistics_View_Yield_Analysis_From_Value_DateEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_From_Value_DateEdit
        Me.Statistics_View_Yield_Analysis_From_Value_DateEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_From_Value_DateEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_From_Value_DateEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 170)
        Me.Statistics_View_Yield_Analysis_From_Value_DateEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_From_Value_DateEdit_LayoutControlItem.Text = "From Value"
        Me.Statistics_View_Yield_Analysis_From_Value_DateEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_From_Value_DateEdit_LayoutControlItem)
        Me.Statistics_View_Yield_Analysis_To_Value_DateEdit.Name = "Statistics_View_Yield_Analysis_To_Value_DateEdit"
        CType(Me.Statistics_View_Yield_Analysis_To_Value_DateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Statistics_View_Yield_Analysis_To_Value_DateEdit.Properties.DisplayFormat.FormatString = "G"
        CType(Me.Statistics_View_Yield_Analysis_To_Value_DateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Statistics_View_Yield_Analysis_Date_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_To_Value_DateEdit)
        Me.Statistics_View_Yield_Analysis_To_Value_DateEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_To_Value_DateEdit
        Me.Statistics_View_Yield_Analysis_To_Value_DateEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_To_Value_DateEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_To_Value_DateEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 204)
        Me.Statistics_View_Yield_Analysis_To_Value_DateEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_To_Value_DateEdit_LayoutControlItem.Text = "To Value"
        Me.Statistics_View_Yield_Analysis_To_Value_DateEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_To_Value_DateEdit_LayoutControlItem)
        '
        'Statistics_View_Yield_Analysis_User_LayoutControl
        '
        Me.Statistics_View_Yield_Analysis_User_LayoutControl.Name = "Statistics_View_Yield_Analysis_User_LayoutControl"
        Me.Statistics_View_Yield_Analysis_User_LayoutControl.Root = Me.Statistics_View_Yield_Analysis_User_LayoutControlGroup
        Me.Statistics_View_Yield_Analysis_User_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Yield_Analysis_User_LayoutControlGroup.Name = "Statistics_View_Yield_Analysis_User_LayoutControlGroup"
        Me.Statistics_View_Yield_Analysis_User_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_Yield_Analysis_User_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit.Name = "Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit"
        Me.Statistics_View_Yield_Analysis_User_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit)
        Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit
        Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.Text = "User"
        Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_User_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_Yield_Analysis_Job_Name_LayoutControl
        '
        Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControl.Name = "Statistics_View_Yield_Analysis_Job_Name_LayoutControl"
        Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControl.Root = Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControlGroup
        Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControlGroup.Name = "Statistics_View_Yield_Analysis_Job_Name_LayoutControlGroup"
        Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit.Name = "Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit"
        Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit)
        Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit
        Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit_LayoutControlItem.Text = "Job Name"
        Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_Yield_Analysis_Pset_Type_LayoutControl
        '
        Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControl.Name = "Statistics_View_Yield_Analysis_Pset_Type_LayoutControl"
        Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControl.Root = Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControlGroup
        Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControlGroup.Name = "Statistics_View_Yield_Analysis_Pset_Type_LayoutControlGroup"
        Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit.Name = "Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit"
        Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit)
        Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit
        Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.Text = "Pset Type"
        Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_Yield_Analysis_GridView_LayoutControl
        '
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControl.Name = "Statistics_View_Yield_Analysis_GridView_LayoutControl"
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControl.Root = Me.Statistics_View_Yield_Analysis_GridView_LayoutControlGroup
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControlGroup.Name = "Statistics_View_Yield_Analysis_GridView_LayoutControlGroup"
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControlGroup.Size = New System.Drawing.Size(280, 108)
        Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit.Name = "Statistics_View_Yield_Analysis_GridView_ComboBoxEdit"
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit)
        Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit
        Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_GridView_ComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit_LayoutControlItem.Text = "GridView"
        Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_GridView_ComboBoxEdit_LayoutControlItem)
        Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Name = "Statistics_View_Yield_Analysis_CheckedComboBoxEdit"
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit)
        Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit
        Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit_LayoutControlItem.Text = "CheckedComboBoxEdit"
        Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit_LayoutControlItem)
        Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit.Name = "Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit"
        Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit.Text = "Zero Truncated Distribution"
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit)
        Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit_LayoutControlItem.Control = Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit
        Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit_LayoutControlItem.Name = "Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit_LayoutControlItem"
        Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit_LayoutControlItem.TextVisible = False
        Me.Statistics_View_Yield_Analysis_GridView_LayoutControlGroup.Items.Add(Me.Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit_LayoutControlItem)
        '
        'Statistics_View_Torque_Analysis_Date_LayoutControl
        '
        Me.Statistics_View_Torque_Analysis_Date_LayoutControl.Name = "Statistics_View_Torque_Analysis_Date_LayoutControl"
        Me.Statistics_View_Torque_Analysis_Date_LayoutControl.Root = Me.Statistics_View_Torque_Analysis_Date_LayoutControlGroup
        Me.Statistics_View_Torque_Analysis_Date_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Torque_Analysis_Date_LayoutControlGroup.Name = "Statistics_View_Torque_Analysis_Date_LayoutControlGroup"
        Me.Statistics_View_Torque_Analysis_Date_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_Torque_Analysis_Date_LayoutControlGroup.Size = New System.Drawing.Size(280, 108)
        Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit.Name = "Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit"
        Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"Today", "This week", "This month", "This year", "Last 7 days", "Last 30 days", "Last 90 days", "Last 365 days", "Custom"})
        Me.Statistics_View_Torque_Analysis_Date_LayoutControl.Controls.Add(Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit)
        Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit
        Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.Text = "Date Type"
        Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Torque_Analysis_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit_LayoutControlItem)
        Me.Statistics_View_Torque_Analysis_Start_DateEdit.Name = "Statistics_View_Torque_Analysis_Start_DateEdit"
        CType(Me.Statistics_View_Torque_Analysis_Start_DateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Statistics_View_Torque_Analysis_Start_DateEdit.Properties.DisplayFormat.FormatString = "G"
        CType(Me.Statistics_View_Torque_Analysis_Start_DateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Statistics_View_Torque_Analysis_Date_LayoutControl.Controls.Add(Me.Statistics_View_Torque_Analysis_Start_DateEdit)
        Me.Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem.Control = Me.Statistics_View_Torque_Analysis_Start_DateEdit
        Me.Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem.Name = "Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem"
        Me.Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem.Text = "Start"
        Me.Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Torque_Analysis_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem)
        Me.Statistics_View_Torque_Analysis_End_DateEdit.Name = "Statistics_View_Torque_Analysis_End_DateEdit"
        CType(Me.Statistics_View_Torque_Analysis_End_DateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Statistics_View_Torque_Analysis_End_DateEdit.Properties.DisplayFormat.FormatString = "G"
        CType(Me.Statistics_View_Torque_Analysis_End_DateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Statistics_View_Torque_Analysis_Date_LayoutControl.Controls.Add(Me.Statistics_View_Torque_Analysis_End_DateEdit)
        Me.Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem.Control = Me.Statistics_View_Torque_Analysis_End_DateEdit
        Me.Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem.Name = "Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem"
        Me.Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem.Text = "End"
        Me.Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Torque_Analysis_Date_LayoutControlGroup.Items.Add(Me.Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem)
        '
        'Statistics_View_Torque_Analysis_User_LayoutControl
        '
        Me.Statistics_View_Torque_Analysis_User_LayoutControl.Name = "Statistics_View_Torque_Analysis_User_LayoutControl"
        Me.Statistics_View_Torque_Analysis_User_LayoutControl.Root = Me.Statistics_View_Torque_Analysis_User_LayoutControlGroup
        Me.Statistics_View_Torque_Analysis_User_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Torque_Analysis_User_LayoutControlGroup.Name = "Statistics_View_Torque_Analysis_User_LayoutControlGroup"
        Me.Statistics_View_Torque_Analysis_User_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_Torque_Analysis_User_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit.Name = "Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit"
        Me.Statistics_View_Torque_Analysis_User_LayoutControl.Controls.Add(Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit)
        Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit
        Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.Text = "User"
        Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Torque_Analysis_User_LayoutControlGroup.Items.Add(Me.Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_Torque_Analysis_App_ID_LayoutControl
        '
        Me.Statistics_View_Torque_Analysis_App_ID_LayoutControl.Name = "Statistics_View_Torque_Analysis_App_ID_LayoutControl"
        Me.Statistics_View_Torque_Analysis_App_ID_LayoutControl.Root = Me.Statistics_View_Torque_Analysis_App_ID_LayoutControlGroup
        Me.Statistics_View_Torque_Analysis_App_ID_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Torque_Analysis_App_ID_LayoutControlGroup.Name = "Statistics_View_Torque_Analysis_App_ID_LayoutControlGroup"
        Me.Statistics_View_Torque_Analysis_App_ID_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_Torque_Analysis_App_ID_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.Name = "Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit"
        Me.Statistics_View_Torque_Analysis_App_ID_LayoutControl.Controls.Add(Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit)
        Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit
        Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit_LayoutControlItem.Text = "App ID"
        Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Torque_Analysis_App_ID_LayoutControlGroup.Items.Add(Me.Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_Torque_Analysis_Result_LayoutControl
        '
        Me.Statistics_View_Torque_Analysis_Result_LayoutControl.Name = "Statistics_View_Torque_Analysis_Result_LayoutControl"
        Me.Statistics_View_Torque_Analysis_Result_LayoutControl.Root = Me.Statistics_View_Torque_Analysis_Result_LayoutControlGroup
        Me.Statistics_View_Torque_Analysis_Result_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Torque_Analysis_Result_LayoutControlGroup.Name = "Statistics_View_Torque_Analysis_Result_LayoutControlGroup"
        Me.Statistics_View_Torque_Analysis_Result_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_Torque_Analysis_Result_LayoutControlGroup.Size = New System.Drawing.Size(280, 40)
        Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit.Name = "Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit"
        Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OK", "OK", CheckState.Checked), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("NG", "NG", CheckState.Checked)})
        Me.Statistics_View_Torque_Analysis_Result_LayoutControl.Controls.Add(Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit)
        Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit
        Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit_LayoutControlItem.Text = "Result"
        Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Torque_Analysis_Result_LayoutControlGroup.Items.Add(Me.Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Statistics_View_Torque_Analysis_Tool_Select_LayoutControl
        '
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControl.Name = "Statistics_View_Torque_Analysis_Tool_Select_LayoutControl"
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControl.Root = Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControlGroup
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControlGroup.Name = "Statistics_View_Torque_Analysis_Tool_Select_LayoutControlGroup"
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControlGroup.GroupBordersVisible = False
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControlGroup.Size = New System.Drawing.Size(280, 74)
        Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit.Name = "Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit"
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControl.Controls.Add(Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit)
        Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit
        Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_LayoutControlItem.Text = "Tool Select"
        Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControlGroup.Items.Add(Me.Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_LayoutControlItem)
        Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit.Name = "Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit"
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControl.Controls.Add(Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit)
        Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit
        Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit_LayoutControlItem.Name = "Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit_LayoutControlItem"
        Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit_LayoutControlItem.Text = "Step"
        Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControlGroup.Items.Add(Me.Statistics_View_Torque_Analysis_Step_CheckedComboBoxEdit_LayoutControlItem)
        '
        'Export_Data_Format_FlyoutPanel_LayoutControl
        '
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Name = "Export_Data_Format_FlyoutPanel_LayoutControl"
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Root = Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.Name = "Export_Data_Format_FlyoutPanel_LayoutControlGroup"
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.GroupBordersVisible = False
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.Size = New System.Drawing.Size(280, 142)
        Me.Export_Data_Format_Select_ComboBoxEdit.Name = "Export_Data_Format_Select_ComboBoxEdit"
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Controls.Add(Me.Export_Data_Format_Select_ComboBoxEdit)
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Export_Data_Format_Select_ComboBoxEdit
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.Name = "Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem"
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.Text = "View"
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem)
        Me.Export_Data_Format_ComboBox.Name = "Export_Data_Format_ComboBox"
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Controls.Add(Me.Export_Data_Format_ComboBox)
        Me.Export_Data_Format_ComboBox_LayoutControlItem.Control = Me.Export_Data_Format_ComboBox
        Me.Export_Data_Format_ComboBox_LayoutControlItem.Name = "Export_Data_Format_ComboBox_LayoutControlItem"
        Me.Export_Data_Format_ComboBox_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Export_Data_Format_ComboBox_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Export_Data_Format_ComboBox_LayoutControlItem.Text = "Format"
        Me.Export_Data_Format_ComboBox_LayoutControlItem.TextSize = New System.Drawing.Size(90, 14)
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Export_Data_Format_ComboBox_LayoutControlItem)
        Me.Export_Data_Format_Confirm_SimpleButton.Name = "Export_Data_Format_Confirm_SimpleButton"
        Me.Export_Data_Format_Confirm_SimpleButton.Text = "Confirm"
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Controls.Add(Me.Export_Data_Format_Confirm_SimpleButton)
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.Control = Me.Export_Data_Format_Confirm_SimpleButton
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.Name = "Export_Data_Format_Confirm_SimpleButton_LayoutControlItem"
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem)
        Me.Export_Data_Format_Cancel_SimpleButton.Name = "Export_Data_Format_Cancel_SimpleButton"
        Me.Export_Data_Format_Cancel_SimpleButton.Text = "Cancel"
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Controls.Add(Me.Export_Data_Format_Cancel_SimpleButton)
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.Control = Me.Export_Data_Format_Cancel_SimpleButton
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.Name = "Export_Data_Format_Cancel_SimpleButton_LayoutControlItem"
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 102)
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(276, 32)
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem)
        '
        'Statistics_View_DataTable_AccordionControl
        '
        Me.Statistics_View_DataTable_AccordionControl.Name = "Statistics_View_DataTable_AccordionControl"
        Me.Statistics_View_DataTable_AccordionControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_Date_AccordionControlElement.Name = "Statistics_View_DataTable_Date_AccordionControlElement"
        Me.Statistics_View_DataTable_Date_AccordionControlElement.Text = "Date"
        Me.Statistics_View_DataTable_Date_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_DataTable_Date_AccordionControlElement.ContentContainer = Me.Statistics_View_DataTable_Date_AccordionContentContainer
        Me.Statistics_View_DataTable_Date_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 1, .Visible = True})
        Me.Statistics_View_DataTable_Date_AccordionContentContainer.Name = "Statistics_View_DataTable_Date_AccordionContentContainer"
        Me.Statistics_View_DataTable_Date_AccordionContentContainer.Height = 112
        Me.Statistics_View_DataTable_Date_AccordionContentContainer.Controls.Add(Me.Statistics_View_DataTable_Date_LayoutControl)
        Me.Statistics_View_DataTable_AccordionControl.Controls.Add(Me.Statistics_View_DataTable_Date_AccordionContentContainer)
        Me.Statistics_View_DataTable_User_AccordionControlElement.Name = "Statistics_View_DataTable_User_AccordionControlElement"
        Me.Statistics_View_DataTable_User_AccordionControlElement.Text = "User"
        Me.Statistics_View_DataTable_User_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_DataTable_User_AccordionControlElement.ContentContainer = Me.AccordionContentContainer1
        Me.Statistics_View_DataTable_User_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 2, .Visible = True})
        Me.AccordionContentContainer1.Name = "AccordionContentContainer1"
        Me.AccordionContentContainer1.Height = 44
        Me.AccordionContentContainer1.Controls.Add(Me.Statistics_View_DataTable_User_LayoutControl)
        Me.Statistics_View_DataTable_AccordionControl.Controls.Add(Me.AccordionContentContainer1)
        Me.Statistics_View_DataTable_Job_Name_AccordionControlElement.Name = "Statistics_View_DataTable_Job_Name_AccordionControlElement"
        Me.Statistics_View_DataTable_Job_Name_AccordionControlElement.Text = "Job Name"
        Me.Statistics_View_DataTable_Job_Name_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_DataTable_Job_Name_AccordionControlElement.ContentContainer = Me.Statistics_View_DataTable_Job_Name_AccordionContentContainer
        Me.Statistics_View_DataTable_Job_Name_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 3, .Visible = True})
        Me.Statistics_View_DataTable_Job_Name_AccordionContentContainer.Name = "Statistics_View_DataTable_Job_Name_AccordionContentContainer"
        Me.Statistics_View_DataTable_Job_Name_AccordionContentContainer.Height = 44
        Me.Statistics_View_DataTable_Job_Name_AccordionContentContainer.Controls.Add(Me.Statistics_View_DataTable_Job_Name_LayoutControl)
        Me.Statistics_View_DataTable_AccordionControl.Controls.Add(Me.Statistics_View_DataTable_Job_Name_AccordionContentContainer)
        Me.Statistics_View_DataTable_Job_Barcode_AccordionControlElement.Name = "Statistics_View_DataTable_Job_Barcode_AccordionControlElement"
        Me.Statistics_View_DataTable_Job_Barcode_AccordionControlElement.Text = "Job Barcode"
        Me.Statistics_View_DataTable_Job_Barcode_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_DataTable_Job_Barcode_AccordionControlElement.ContentContainer = Me.Statistics_View_DataTable_Job_Barcode_AccordionContentContainer
        Me.Statistics_View_DataTable_Job_Barcode_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 4, .Visible = True})
        Me.Statistics_View_DataTable_Job_Barcode_AccordionContentContainer.Name = "Statistics_View_DataTable_Job_Barcode_AccordionContentContainer"
        Me.Statistics_View_DataTable_Job_Barcode_AccordionContentContainer.Height = 160
        Me.Statistics_View_DataTable_Job_Barcode_GridControl.Name = "Statistics_View_DataTable_Job_Barcode_GridControl"
        Me.Statistics_View_DataTable_Job_Barcode_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_Job_Barcode_GridControl.MainView = Me.Statistics_View_DataTable_Job_Barcode_GridView
        Me.Statistics_View_DataTable_Job_Barcode_GridControl.ViewCollection.Add(Me.Statistics_View_DataTable_Job_Barcode_GridView)
        Me.Statistics_View_DataTable_Job_Barcode_GridView.GridControl = Me.Statistics_View_DataTable_Job_Barcode_GridControl
        Me.Statistics_View_DataTable_Job_Barcode_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Statistics_View_DataTable_Job_Barcode_ID_GridColumn, Me.Statistics_View_DataTable_Job_Barcode_Code_GridColumn})
        Me.Statistics_View_DataTable_Job_Barcode_ID_GridColumn.Name = "Statistics_View_DataTable_Job_Barcode_ID_GridColumn"
        Me.Statistics_View_DataTable_Job_Barcode_ID_GridColumn.Caption = "ID"
        Me.Statistics_View_DataTable_Job_Barcode_ID_GridColumn.FieldName = "Condition"
        Me.Statistics_View_DataTable_Job_Barcode_ID_GridColumn.Visible = True
        Me.Statistics_View_DataTable_Job_Barcode_Code_GridColumn.Name = "Statistics_View_DataTable_Job_Barcode_Code_GridColumn"
        Me.Statistics_View_DataTable_Job_Barcode_Code_GridColumn.Caption = "Barcode"
        Me.Statistics_View_DataTable_Job_Barcode_Code_GridColumn.FieldName = "Condition_Value"
        Me.Statistics_View_DataTable_Job_Barcode_Code_GridColumn.ColumnEdit = Me.Statistics_View_DataTable_Job_Barcode_RepositoryItemButtonEdit
        Me.Statistics_View_DataTable_Job_Barcode_Code_GridColumn.Visible = True
        Me.Statistics_View_DataTable_Job_Barcode_RepositoryItemButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus) With {.Tag = 1}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Minus) With {.Tag = 2}})
        Me.Statistics_View_DataTable_Job_Barcode_GridControl.RepositoryItems.Add(Me.Statistics_View_DataTable_Job_Barcode_RepositoryItemButtonEdit)
        Me.Statistics_View_DataTable_Job_Barcode_AccordionContentContainer.Controls.Add(Me.Statistics_View_DataTable_Job_Barcode_GridControl)
        Me.Statistics_View_DataTable_AccordionControl.Controls.Add(Me.Statistics_View_DataTable_Job_Barcode_AccordionContentContainer)
        Me.Statistics_View_DataTable_Pset_Type_AccordionControlElement.Name = "Statistics_View_DataTable_Pset_Type_AccordionControlElement"
        Me.Statistics_View_DataTable_Pset_Type_AccordionControlElement.Text = "Pset Type"
        Me.Statistics_View_DataTable_Pset_Type_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_DataTable_Pset_Type_AccordionControlElement.ContentContainer = Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_AccordionContentContainer
        Me.Statistics_View_DataTable_Pset_Type_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 5, .Visible = True})
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_AccordionContentContainer.Name = "Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_AccordionContentContainer"
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_AccordionContentContainer.Height = 44
        Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_AccordionContentContainer.Controls.Add(Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControl)
        Me.Statistics_View_DataTable_AccordionControl.Controls.Add(Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_AccordionContentContainer)
        Me.Statistics_View_DataTable_Station_AccordionControlElement.Name = "Statistics_View_DataTable_Station_AccordionControlElement"
        Me.Statistics_View_DataTable_Station_AccordionControlElement.Text = "Station"
        Me.Statistics_View_DataTable_Station_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_DataTable_Station_AccordionControlElement.ContentContainer = Me.Statistics_View_DataTable_Station_AccordionContentContainer
        Me.Statistics_View_DataTable_Station_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 6, .Visible = True})
        Me.Statistics_View_DataTable_Station_AccordionContentContainer.Name = "Statistics_View_DataTable_Station_AccordionContentContainer"
        Me.Statistics_View_DataTable_Station_AccordionContentContainer.Height = 44
        Me.Statistics_View_DataTable_Station_AccordionContentContainer.Controls.Add(Me.Statistics_View_DataTable_Station_LayoutControl)
        Me.Statistics_View_DataTable_AccordionControl.Controls.Add(Me.Statistics_View_DataTable_Station_AccordionContentContainer)
        Me.Statistics_View_DataTable_Work_Time_AccordionControlElement.Name = "Statistics_View_DataTable_Work_Time_AccordionControlElement"
        Me.Statistics_View_DataTable_Work_Time_AccordionControlElement.Text = "Work Time"
        Me.Statistics_View_DataTable_Work_Time_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_DataTable_Work_Time_AccordionControlElement.ContentContainer = Me.Statistics_View_DataTable_Work_Time_AccordionContentContainer
        Me.Statistics_View_DataTable_Work_Time_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 7, .Visible = True})
        Me.Statistics_View_DataTable_Work_Time_AccordionContentContainer.Name = "Statistics_View_DataTable_Work_Time_AccordionContentContainer"
        Me.Statistics_View_DataTable_Work_Time_AccordionContentContainer.Height = 44
        Me.Statistics_View_DataTable_Work_Time_AccordionContentContainer.Controls.Add(Me.Statistics_View_DataTable_Work_Time__LayoutControl)
        Me.Statistics_View_DataTable_AccordionControl.Controls.Add(Me.Statistics_View_DataTable_Work_Time_AccordionContentContainer)
        Me.Statistics_View_DataTable_Job_Result_AccordionControlElement.Name = "Statistics_View_DataTable_Job_Result_AccordionControlElement"
        Me.Statistics_View_DataTable_Job_Result_AccordionControlElement.Text = "Job Result"
        Me.Statistics_View_DataTable_Job_Result_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_DataTable_Job_Result_AccordionControlElement.ContentContainer = Me.Statistics_View_DataTable_Job_Result_AccordionContentContainer
        Me.Statistics_View_DataTable_Job_Result_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 8, .Visible = True})
        Me.Statistics_View_DataTable_Job_Result_AccordionContentContainer.Name = "Statistics_View_DataTable_Job_Result_AccordionContentContainer"
        Me.Statistics_View_DataTable_Job_Result_AccordionContentContainer.Height = 44
        Me.Statistics_View_DataTable_Job_Result_AccordionContentContainer.Controls.Add(Me.Statistics_View_DataTable_Job_Result_LayoutControl)
        Me.Statistics_View_DataTable_AccordionControl.Controls.Add(Me.Statistics_View_DataTable_Job_Result_AccordionContentContainer)
        Me.Statistics_View_DataTable_Sort_AccordionControlElement.Name = "Statistics_View_DataTable_Sort_AccordionControlElement"
        Me.Statistics_View_DataTable_Sort_AccordionControlElement.Text = "Sort"
        Me.Statistics_View_DataTable_Sort_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_DataTable_Sort_AccordionControlElement.ContentContainer = Me.Statistics_View_DataTable_Sort_AccordionContentContainer
        Me.Statistics_View_DataTable_Sort_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 9, .Visible = True})
        Me.Statistics_View_DataTable_Sort_AccordionContentContainer.Name = "Statistics_View_DataTable_Sort_AccordionContentContainer"
        Me.Statistics_View_DataTable_Sort_AccordionContentContainer.Height = 44
        Me.Statistics_View_DataTable_Sort_AccordionContentContainer.Controls.Add(Me.Statistics_View_DataTable_Sort_LayoutControl)
        Me.Statistics_View_DataTable_AccordionControl.Controls.Add(Me.Statistics_View_DataTable_Sort_AccordionContentContainer)
        Me.Statistics_View_DataTable_GridView_AccordionControlElement.Name = "Statistics_View_DataTable_GridView_AccordionControlElement"
        Me.Statistics_View_DataTable_GridView_AccordionControlElement.Text = "GridView"
        Me.Statistics_View_DataTable_GridView_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_DataTable_GridView_AccordionControlElement.ContentContainer = Me.Statistics_View_DataTable_GridView_AccordionContentContainer
        Me.Statistics_View_DataTable_GridView_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 10, .Visible = True})
        Me.Statistics_View_DataTable_GridView_AccordionContentContainer.Name = "Statistics_View_DataTable_GridView_AccordionContentContainer"
        Me.Statistics_View_DataTable_GridView_AccordionContentContainer.Height = 44
        Me.Statistics_View_DataTable_GridView_AccordionContentContainer.Controls.Add(Me.Statistics_View_DataTable_GridView_LayoutControl)
        Me.Statistics_View_DataTable_AccordionControl.Controls.Add(Me.Statistics_View_DataTable_GridView_AccordionContentContainer)
        Me.Statistics_View_DataTable_AccordionControl.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.Statistics_View_DataTable_Date_AccordionControlElement, Me.Statistics_View_DataTable_User_AccordionControlElement, Me.Statistics_View_DataTable_Job_Name_AccordionControlElement, Me.Statistics_View_DataTable_Job_Barcode_AccordionControlElement, Me.Statistics_View_DataTable_Pset_Type_AccordionControlElement, Me.Statistics_View_DataTable_Station_AccordionControlElement, Me.Statistics_View_DataTable_Work_Time_AccordionControlElement, Me.Statistics_View_DataTable_Job_Result_AccordionControlElement, Me.Statistics_View_DataTable_Sort_AccordionControlElement, Me.Statistics_View_DataTable_GridView_AccordionControlElement})
        '
        'Statistics_View_Yield_Analysis_AccordionControl
        '
        Me.Statistics_View_Yield_Analysis_AccordionControl.Name = "Statistics_View_Yield_Analysis_AccordionControl"
        Me.Statistics_View_Yield_Analysis_AccordionControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Yield_Analysis_Date_AccordionControlElement.Name = "Statistics_View_Yield_Analysis_Date_AccordionControlElement"
        Me.Statistics_View_Yield_Analysis_Date_AccordionControlElement.Text = "Date"
        Me.Statistics_View_Yield_Analysis_Date_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Yield_Analysis_Date_AccordionControlElement.ContentContainer = Me.Statistics_View_Yield_Analysis_Date_AccordionContentContainer
        Me.Statistics_View_Yield_Analysis_Date_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 1, .Visible = True})
        Me.Statistics_View_Yield_Analysis_Date_AccordionContentContainer.Name = "Statistics_View_Yield_Analysis_Date_AccordionContentContainer"
        Me.Statistics_View_Yield_Analysis_Date_AccordionContentContainer.Height = 248
        Me.Statistics_View_Yield_Analysis_Date_AccordionContentContainer.Controls.Add(Me.Statistics_View_Yield_Analysis_Date_LayoutControl)
        Me.Statistics_View_Yield_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Date_AccordionContentContainer)
        Me.Statistics_View_Yield_Analysis_User_AccordionControlElement.Name = "Statistics_View_Yield_Analysis_User_AccordionControlElement"
        Me.Statistics_View_Yield_Analysis_User_AccordionControlElement.Text = "User"
        Me.Statistics_View_Yield_Analysis_User_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Yield_Analysis_User_AccordionControlElement.ContentContainer = Me.Statistics_View_Yield_Analysis_User_AccordionContentContainer
        Me.Statistics_View_Yield_Analysis_User_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 2, .Visible = True})
        Me.Statistics_View_Yield_Analysis_User_AccordionContentContainer.Name = "Statistics_View_Yield_Analysis_User_AccordionContentContainer"
        Me.Statistics_View_Yield_Analysis_User_AccordionContentContainer.Height = 44
        Me.Statistics_View_Yield_Analysis_User_AccordionContentContainer.Controls.Add(Me.Statistics_View_Yield_Analysis_User_LayoutControl)
        Me.Statistics_View_Yield_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Yield_Analysis_User_AccordionContentContainer)
        Me.Statistics_View_Yield_Analysis_Job_Name_AccordionControlElement.Name = "Statistics_View_Yield_Analysis_Job_Name_AccordionControlElement"
        Me.Statistics_View_Yield_Analysis_Job_Name_AccordionControlElement.Text = "Job Name"
        Me.Statistics_View_Yield_Analysis_Job_Name_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Yield_Analysis_Job_Name_AccordionControlElement.ContentContainer = Me.Statistics_View_Yield_Analysis_Job_Name_AccordionContentContainer
        Me.Statistics_View_Yield_Analysis_Job_Name_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 3, .Visible = True})
        Me.Statistics_View_Yield_Analysis_Job_Name_AccordionContentContainer.Name = "Statistics_View_Yield_Analysis_Job_Name_AccordionContentContainer"
        Me.Statistics_View_Yield_Analysis_Job_Name_AccordionContentContainer.Height = 44
        Me.Statistics_View_Yield_Analysis_Job_Name_AccordionContentContainer.Controls.Add(Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControl)
        Me.Statistics_View_Yield_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Job_Name_AccordionContentContainer)
        Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionControlElement.Name = "Statistics_View_Yield_Analysis_Pset_Type_AccordionControlElement"
        Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionControlElement.Text = "Pset Type"
        Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionControlElement.ContentContainer = Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionContentContainer
        Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 4, .Visible = True})
        Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionContentContainer.Name = "Statistics_View_Yield_Analysis_Pset_Type_AccordionContentContainer"
        Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionContentContainer.Height = 44
        Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionContentContainer.Controls.Add(Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControl)
        Me.Statistics_View_Yield_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionContentContainer)
        Me.Statistics_View_Yield_Analysis_GridView_AccordionControlElement.Name = "Statistics_View_Yield_Analysis_GridView_AccordionControlElement"
        Me.Statistics_View_Yield_Analysis_GridView_AccordionControlElement.Text = "GridView"
        Me.Statistics_View_Yield_Analysis_GridView_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Yield_Analysis_GridView_AccordionControlElement.ContentContainer = Me.Statistics_View_Yield_Analysis_GridView_AccordionContentContainer
        Me.Statistics_View_Yield_Analysis_GridView_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 5, .Visible = True})
        Me.Statistics_View_Yield_Analysis_GridView_AccordionContentContainer.Name = "Statistics_View_Yield_Analysis_GridView_AccordionContentContainer"
        Me.Statistics_View_Yield_Analysis_GridView_AccordionContentContainer.Height = 112
        Me.Statistics_View_Yield_Analysis_GridView_AccordionContentContainer.Controls.Add(Me.Statistics_View_Yield_Analysis_GridView_LayoutControl)
        Me.Statistics_View_Yield_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Yield_Analysis_GridView_AccordionContentContainer)
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionControlElement.Name = "Statistics_View_Yield_Analysis_Criteria_AccordionControlElement"
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionControlElement.Text = "Criteria"
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionControlElement.ContentContainer = Me.Statistics_View_Yield_Analysis_Criteria_AccordionContentContainer
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 6, .Visible = True})
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionContentContainer.Name = "Statistics_View_Yield_Analysis_Criteria_AccordionContentContainer"
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionContentContainer.Height = 260
        Me.Yield_Analysis_Value_Criteria_Tree.Name = "Yield_Analysis_Value_Criteria_Tree"
        Me.Yield_Analysis_Value_Criteria_Tree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Yield_Analysis_Physical_Panel.Name = "Statistics_View_Yield_Analysis_Physical_Panel"
        Me.Statistics_View_Yield_Analysis_Physical_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Statistics_View_Yield_Analysis_Physical_Panel.Height = 134
        Me.Yield_Analysis_Physical_Ckb.Name = "Yield_Analysis_Physical_Ckb"
        Me.Yield_Analysis_Physical_Ckb.Text = "Physical Ckb"
        Me.Yield_Analysis_Physical_Ckb.Location = New System.Drawing.Point(4, 2)
        Me.Yield_Analysis_Physical_Ckb.Size = New System.Drawing.Size(260, 24)
        Me.Statistics_View_Yield_Analysis_Physical_Panel.Controls.Add(Me.Yield_Analysis_Physical_Ckb)
        Me.Yield_Analysis_Physical_Ckb_Area.Name = "Yield_Analysis_Physical_Ckb_Area"
        Me.Yield_Analysis_Physical_Ckb_Area.Text = "Physical Ckb Area"
        Me.Yield_Analysis_Physical_Ckb_Area.Location = New System.Drawing.Point(4, 28)
        Me.Yield_Analysis_Physical_Ckb_Area.Size = New System.Drawing.Size(260, 24)
        Me.Statistics_View_Yield_Analysis_Physical_Panel.Controls.Add(Me.Yield_Analysis_Physical_Ckb_Area)
        Me.Yield_Analysis_Physical_ckb_Lot.Name = "Yield_Analysis_Physical_ckb_Lot"
        Me.Yield_Analysis_Physical_ckb_Lot.Text = "Physical ckb Lot"
        Me.Yield_Analysis_Physical_ckb_Lot.Location = New System.Drawing.Point(4, 54)
        Me.Yield_Analysis_Physical_ckb_Lot.Size = New System.Drawing.Size(260, 24)
        Me.Statistics_View_Yield_Analysis_Physical_Panel.Controls.Add(Me.Yield_Analysis_Physical_ckb_Lot)
        Me.Yield_Analysis_Physical_ckb_Retest.Name = "Yield_Analysis_Physical_ckb_Retest"
        Me.Yield_Analysis_Physical_ckb_Retest.Text = "Physical ckb Retest"
        Me.Yield_Analysis_Physical_ckb_Retest.Location = New System.Drawing.Point(4, 80)
        Me.Yield_Analysis_Physical_ckb_Retest.Size = New System.Drawing.Size(260, 24)
        Me.Statistics_View_Yield_Analysis_Physical_Panel.Controls.Add(Me.Yield_Analysis_Physical_ckb_Retest)
        Me.Yield_Analysis_Physical_ckb_Scrap.Name = "Yield_Analysis_Physical_ckb_Scrap"
        Me.Yield_Analysis_Physical_ckb_Scrap.Text = "Physical ckb Scrap"
        Me.Yield_Analysis_Physical_ckb_Scrap.Location = New System.Drawing.Point(4, 106)
        Me.Yield_Analysis_Physical_ckb_Scrap.Size = New System.Drawing.Size(260, 24)
        Me.Statistics_View_Yield_Analysis_Physical_Panel.Controls.Add(Me.Yield_Analysis_Physical_ckb_Scrap)
        Me.Statistics_View_Yield_Analysis_Logical_Panel.Name = "Statistics_View_Yield_Analysis_Logical_Panel"
        Me.Statistics_View_Yield_Analysis_Logical_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Statistics_View_Yield_Analysis_Logical_Panel.Height = 108
        Me.Yield_Analysis_Logical_ckb.Name = "Yield_Analysis_Logical_ckb"
        Me.Yield_Analysis_Logical_ckb.Text = "Logical ckb"
        Me.Yield_Analysis_Logical_ckb.Location = New System.Drawing.Point(4, 2)
        Me.Yield_Analysis_Logical_ckb.Size = New System.Drawing.Size(260, 24)
        Me.Statistics_View_Yield_Analysis_Logical_Panel.Controls.Add(Me.Yield_Analysis_Logical_ckb)
        Me.Yield_Analysis_Logical_ckb_Pass.Name = "Yield_Analysis_Logical_ckb_Pass"
        Me.Yield_Analysis_Logical_ckb_Pass.Text = "Logical ckb Pass"
        Me.Yield_Analysis_Logical_ckb_Pass.Location = New System.Drawing.Point(4, 28)
        Me.Yield_Analysis_Logical_ckb_Pass.Size = New System.Drawing.Size(260, 24)
        Me.Statistics_View_Yield_Analysis_Logical_Panel.Controls.Add(Me.Yield_Analysis_Logical_ckb_Pass)
        Me.Yield_Analysis_Logical_ckb_Fail.Name = "Yield_Analysis_Logical_ckb_Fail"
        Me.Yield_Analysis_Logical_ckb_Fail.Text = "Logical ckb Fail"
        Me.Yield_Analysis_Logical_ckb_Fail.Location = New System.Drawing.Point(4, 54)
        Me.Yield_Analysis_Logical_ckb_Fail.Size = New System.Drawing.Size(260, 24)
        Me.Statistics_View_Yield_Analysis_Logical_Panel.Controls.Add(Me.Yield_Analysis_Logical_ckb_Fail)
        Me.Yield_Analysis_Logical_ckb_Retest.Name = "Yield_Analysis_Logical_ckb_Retest"
        Me.Yield_Analysis_Logical_ckb_Retest.Text = "Logical ckb Retest"
        Me.Yield_Analysis_Logical_ckb_Retest.Location = New System.Drawing.Point(4, 80)
        Me.Yield_Analysis_Logical_ckb_Retest.Size = New System.Drawing.Size(260, 24)
        Me.Statistics_View_Yield_Analysis_Logical_Panel.Controls.Add(Me.Yield_Analysis_Logical_ckb_Retest)
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionContentContainer.Controls.Add(Me.Yield_Analysis_Value_Criteria_Tree)
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionContentContainer.Controls.Add(Me.Statistics_View_Yield_Analysis_Logical_Panel)
        Me.Statistics_View_Yield_Analysis_Criteria_AccordionContentContainer.Controls.Add(Me.Statistics_View_Yield_Analysis_Physical_Panel)
        Me.Statistics_View_Yield_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Yield_Analysis_Criteria_AccordionContentContainer)
        Me.Statistics_View_Yield_Analysis_AccordionControl.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.Statistics_View_Yield_Analysis_Date_AccordionControlElement, Me.Statistics_View_Yield_Analysis_User_AccordionControlElement, Me.Statistics_View_Yield_Analysis_Job_Name_AccordionControlElement, Me.Statistics_View_Yield_Analysis_Pset_Type_AccordionControlElement, Me.Statistics_View_Yield_Analysis_GridView_AccordionControlElement, Me.Statistics_View_Yield_Analysis_Criteria_AccordionControlElement})
        '
        'Statistics_View_Torque_Analysis_AccordionControl
        '
        Me.Statistics_View_Torque_Analysis_AccordionControl.Name = "Statistics_View_Torque_Analysis_AccordionControl"
        Me.Statistics_View_Torque_Analysis_AccordionControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Torque_Analysis_Date_AccordionControlElement.Name = "Statistics_View_Torque_Analysis_Date_AccordionControlElement"
        Me.Statistics_View_Torque_Analysis_Date_AccordionControlElement.Text = "Date"
        Me.Statistics_View_Torque_Analysis_Date_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Torque_Analysis_Date_AccordionControlElement.ContentContainer = Me.Statistics_View_Torque_Analysis_Date_AccordionContentContainer
        Me.Statistics_View_Torque_Analysis_Date_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 1, .Visible = True})
        Me.Statistics_View_Torque_Analysis_Date_AccordionContentContainer.Name = "Statistics_View_Torque_Analysis_Date_AccordionContentContainer"
        Me.Statistics_View_Torque_Analysis_Date_AccordionContentContainer.Height = 112
        Me.Statistics_View_Torque_Analysis_Date_AccordionContentContainer.Controls.Add(Me.Statistics_View_Torque_Analysis_Date_LayoutControl)
        Me.Statistics_View_Torque_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Torque_Analysis_Date_AccordionContentContainer)
        Me.Statistics_View_Torque_Analysis_User_AccordionControlElement.Name = "Statistics_View_Torque_Analysis_User_AccordionControlElement"
        Me.Statistics_View_Torque_Analysis_User_AccordionControlElement.Text = "User"
        Me.Statistics_View_Torque_Analysis_User_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Torque_Analysis_User_AccordionControlElement.ContentContainer = Me.Statistics_View_Torque_Analysis_User_AccordionContentContainer
        Me.Statistics_View_Torque_Analysis_User_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 2, .Visible = True})
        Me.Statistics_View_Torque_Analysis_User_AccordionContentContainer.Name = "Statistics_View_Torque_Analysis_User_AccordionContentContainer"
        Me.Statistics_View_Torque_Analysis_User_AccordionContentContainer.Height = 44
        Me.Statistics_View_Torque_Analysis_User_AccordionContentContainer.Controls.Add(Me.Statistics_View_Torque_Analysis_User_LayoutControl)
        Me.Statistics_View_Torque_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Torque_Analysis_User_AccordionContentContainer)
        Me.Statistics_View_Torque_Analysis_App_ID_AccordionControlElement.Name = "Statistics_View_Torque_Analysis_App_ID_AccordionControlElement"
        Me.Statistics_View_Torque_Analysis_App_ID_AccordionControlElement.Text = "App ID"
        Me.Statistics_View_Torque_Analysis_App_ID_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Torque_Analysis_App_ID_AccordionControlElement.ContentContainer = Me.Statistics_View_Torque_Analysis_App_ID_AccordionContentContainer
        Me.Statistics_View_Torque_Analysis_App_ID_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 3, .Visible = True})
        Me.Statistics_View_Torque_Analysis_App_ID_AccordionContentContainer.Name = "Statistics_View_Torque_Analysis_App_ID_AccordionContentContainer"
        Me.Statistics_View_Torque_Analysis_App_ID_AccordionContentContainer.Height = 44
        Me.Statistics_View_Torque_Analysis_App_ID_AccordionContentContainer.Controls.Add(Me.Statistics_View_Torque_Analysis_App_ID_LayoutControl)
        Me.Statistics_View_Torque_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Torque_Analysis_App_ID_AccordionContentContainer)
        Me.Statistics_View_Torque_Analysis_Result_AccordionControlElement.Name = "Statistics_View_Torque_Analysis_Result_AccordionControlElement"
        Me.Statistics_View_Torque_Analysis_Result_AccordionControlElement.Text = "Result"
        Me.Statistics_View_Torque_Analysis_Result_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Torque_Analysis_Result_AccordionControlElement.ContentContainer = Me.Statistics_View_Torque_Analysis_Result_AccordionContentContainer
        Me.Statistics_View_Torque_Analysis_Result_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 4, .Visible = True})
        Me.Statistics_View_Torque_Analysis_Result_AccordionContentContainer.Name = "Statistics_View_Torque_Analysis_Result_AccordionContentContainer"
        Me.Statistics_View_Torque_Analysis_Result_AccordionContentContainer.Height = 44
        Me.Statistics_View_Torque_Analysis_Result_AccordionContentContainer.Controls.Add(Me.Statistics_View_Torque_Analysis_Result_LayoutControl)
        Me.Statistics_View_Torque_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Torque_Analysis_Result_AccordionContentContainer)
        Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionControlElement.Name = "Statistics_View_Torque_Analysis_Tool_Select_AccordionControlElement"
        Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionControlElement.Text = "Tool Select"
        Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Group
        Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionControlElement.ContentContainer = Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionContentContainer
        Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionControlElement.ContextButtons.Add(New DevExpress.Utils.CheckContextButton() With {.Tag = 5, .Visible = True})
        Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionContentContainer.Name = "Statistics_View_Torque_Analysis_Tool_Select_AccordionContentContainer"
        Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionContentContainer.Height = 78
        Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionContentContainer.Controls.Add(Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControl)
        Me.Statistics_View_Torque_Analysis_AccordionControl.Controls.Add(Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionContentContainer)
        Me.Statistics_View_Torque_Analysis_AccordionControl.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.Statistics_View_Torque_Analysis_Date_AccordionControlElement, Me.Statistics_View_Torque_Analysis_User_AccordionControlElement, Me.Statistics_View_Torque_Analysis_App_ID_AccordionControlElement, Me.Statistics_View_Torque_Analysis_Result_AccordionControlElement, Me.Statistics_View_Torque_Analysis_Tool_Select_AccordionControlElement})
        '
        'Statistics_View_NavBarControl
        '
        Me.Statistics_View_DataTable_NavBarGroupCon0trolContainer.Name = "Statistics_View_DataTable_NavBarGroupCon0trolContainer"
        Me.Statistics_View_DataTable_NavBarGroupCon0trolContainer.Controls.Add(Me.Statistics_View_DataTable_AccordionControl)
        Me.Statistics_View_DataTable_NavBarGroup.Name = "Statistics_View_DataTable_NavBarGroup"
        Me.Statistics_View_DataTable_NavBarGroup.Caption = "Result table"
        Me.Statistics_View_DataTable_NavBarGroup.Tag = 0
        Me.Statistics_View_DataTable_NavBarGroup.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.Statistics_View_DataTable_NavBarGroup.ControlContainer = Me.Statistics_View_DataTable_NavBarGroupCon0trolContainer
        Me.Statistics_View_Yield_Analysis_NavBarGroupControlContainer.Name = "Statistics_View_Yield_Analysis_NavBarGroupControlContainer"
        Me.Statistics_View_Yield_Analysis_NavBarGroupControlContainer.Controls.Add(Me.Statistics_View_Yield_Analysis_AccordionControl)
        Me.Statistics_View_Yield_Analysis_NavBarGroup.Name = "Statistics_View_Yield_Analysis_NavBarGroup"
        Me.Statistics_View_Yield_Analysis_NavBarGroup.Caption = "Yield analysis"
        Me.Statistics_View_Yield_Analysis_NavBarGroup.Tag = 1
        Me.Statistics_View_Yield_Analysis_NavBarGroup.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.Statistics_View_Yield_Analysis_NavBarGroup.ControlContainer = Me.Statistics_View_Yield_Analysis_NavBarGroupControlContainer
        Me.Statistics_View_Torque_Analysis_NavBarGroupControlContainer.Name = "Statistics_View_Torque_Analysis_NavBarGroupControlContainer"
        Me.Statistics_View_Torque_Analysis_NavBarGroupControlContainer.Controls.Add(Me.Statistics_View_Torque_Analysis_AccordionControl)
        Me.Statistics_View_Torque_Analysis_NavBarGroup.Name = "Statistics_View_Torque_Analysis_NavBarGroup"
        Me.Statistics_View_Torque_Analysis_NavBarGroup.Caption = "Torque analysis"
        Me.Statistics_View_Torque_Analysis_NavBarGroup.Tag = 2
        Me.Statistics_View_Torque_Analysis_NavBarGroup.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.Statistics_View_Torque_Analysis_NavBarGroup.ControlContainer = Me.Statistics_View_Torque_Analysis_NavBarGroupControlContainer
        Me.Statistics_View_DataTable_NavBarGroup.Expanded = True
        Me.Statistics_View_NavBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.Statistics_View_DataTable_NavBarGroup, Me.Statistics_View_Yield_Analysis_NavBarGroup, Me.Statistics_View_Torque_Analysis_NavBarGroup})
        Me.Statistics_View_NavBarControl.Name = "Statistics_View_NavBarControl"
        Me.Statistics_View_NavBarControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Statistics_View_NavBarControl.Width = 300
        Me.Statistics_View_NavBarGroup.Name = "Statistics_View_NavBarGroup"
        Me.Statistics_View_NavBarGroup.Caption = "View"
        Me.Statistics_NavBarControl.Groups.Add(Me.Statistics_View_NavBarGroup)
        Me.Statistics_NavBarControl.Name = "Statistics_NavBarControl"
        Me.Statistics_NavBarControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Statistics_NavBarControl.Width = 48
        '
        'Statistics_View_XtraTabControl
        '
        Me.Statistics_View_DataTable_XtraTabControl.Name = "Statistics_View_DataTable_XtraTabControl"
        Me.Statistics_View_DataTable_XtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_DataTable_XtraTabPage.Name = "Statistics_View_DataTable_XtraTabPage"
        Me.Statistics_View_DataTable_XtraTabPage.Text = "Result table"
        Me.Statistics_View_DataTable_XtraTabPage.Tag = 0
        Me.Statistics_View_DataTable_XtraTabPage.Controls.Add(Me.Statistics_View_DataTable_XtraTabControl)
        Me.Statistics_View_Yield_Analysis_XtraTabControl.Name = "Statistics_View_Yield_Analysis_XtraTabControl"
        Me.Statistics_View_Yield_Analysis_XtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Yield_Analysis_XtraTabPage.Name = "Statistics_View_Yield_Analysis_XtraTabPage"
        Me.Statistics_View_Yield_Analysis_XtraTabPage.Text = "Yield analysis"
        Me.Statistics_View_Yield_Analysis_XtraTabPage.Tag = 1
        Me.Statistics_View_Yield_Analysis_XtraTabPage.Controls.Add(Me.Statistics_View_Yield_Analysis_XtraTabControl)
        Me.Statistics_View_Torque_Analysis_XtraTabControl.Name = "Statistics_View_Torque_Analysis_XtraTabControl"
        Me.Statistics_View_Torque_Analysis_XtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistics_View_Torque_Analysis_XtraTabPage.Name = "Statistics_View_Torque_Analysis_XtraTabPage"
        Me.Statistics_View_Torque_Analysis_XtraTabPage.Text = "Torque analysis"
        Me.Statistics_View_Torque_Analysis_XtraTabPage.Tag = 2
        Me.Statistics_View_Torque_Analysis_XtraTabPage.Controls.Add(Me.Statistics_View_Torque_Analysis_XtraTabControl)
        Me.Statistics_View_XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.Statistics_View_DataTable_XtraTabPage, Me.Statistics_View_Yield_Analysis_XtraTabPage, Me.Statistics_View_Torque_Analysis_XtraTabPage})
        Me.Statistics_View_XtraTabControl.Name = "Statistics_View_XtraTabControl"
        Me.Statistics_View_XtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Status_PanelControl
        '
        Me.Status_PanelControl.Name = "Status_PanelControl"
        Me.Status_PanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Status_PanelControl.Height = 24
        Me.Statistics_Progress.Name = "Statistics_Progress"
        Me.Statistics_Progress.Location = New System.Drawing.Point(4, 4)
        Me.Statistics_Progress.Size = New System.Drawing.Size(200, 16)
        Me.Status_PanelControl.Controls.Add(Me.Statistics_Progress)
        Me.Yield_Progress.Name = "Yield_Progress"
        Me.Yield_Progress.Location = New System.Drawing.Point(214, 4)
        Me.Yield_Progress.Size = New System.Drawing.Size(200, 16)
        Me.Status_PanelControl.Controls.Add(Me.Yield_Progress)
        Me.Torque_Progress.Name = "Torque_Progress"
        Me.Torque_Progress.Location = New System.Drawing.Point(424, 4)
        Me.Torque_Progress.Size = New System.Drawing.Size(200, 16)
        Me.Status_PanelControl.Controls.Add(Me.Torque_Progress)
        Me.LoadingPanel.Name = "LoadingPanel"
        Me.LoadingPanel.Size = New System.Drawing.Size(246, 66)
        Me.LoadingPanel.Location = New System.Drawing.Point(560, 360)
        Me.LoadingPanel.Visible = False
        '
        'Export_Data_Format_FlyoutPanel
        '
        Me.Export_Data_Format_ComboBox.Properties.Items.AddRange(New Object() {"XLS", "XLSX", "CSV", "PDF", "TXT"})
        Me.Export_Data_Format_ComboBox.SelectedIndex = 1
        Me.Export_Data_Format_FlyoutPanel.Name = "Export_Data_Format_FlyoutPanel"
        Me.Export_Data_Format_FlyoutPanel.OwnerControl = Me
        Me.Export_Data_Format_FlyoutPanel.Size = New System.Drawing.Size(290, 150)
        Me.Export_Data_Format_FlyoutPanel.Controls.Add(Me.Export_Data_Format_FlyoutPanel_LayoutControl)
        '
        'Stage_Result_FlyoutPanel
        '
        Me.Stage_Result_LayoutControl.Name = "Stage_Result_LayoutControl"
        Me.Stage_Result_LayoutControl.Root = Me.Stage_Result_Root
        Me.Stage_Result_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Stage_Result_Root.Name = "Stage_Result_Root"
        Me.Stage_Result_Root.GroupBordersVisible = False
        Me.Stage1_Torque_SimpleLabelItem.Name = "Stage1_Torque_SimpleLabelItem"
        Me.Stage1_Torque_SimpleLabelItem.Location = New System.Drawing.Point(0, 0)
        Me.Stage1_Torque_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage1_Torque_SimpleLabelItem)
        Me.Stage1_Angle_SimpleLabelItem.Name = "Stage1_Angle_SimpleLabelItem"
        Me.Stage1_Angle_SimpleLabelItem.Location = New System.Drawing.Point(120, 0)
        Me.Stage1_Angle_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage1_Angle_SimpleLabelItem)
        Me.Stage1_Slope_SimpleLabelItem.Name = "Stage1_Slope_SimpleLabelItem"
        Me.Stage1_Slope_SimpleLabelItem.Location = New System.Drawing.Point(240, 0)
        Me.Stage1_Slope_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage1_Slope_SimpleLabelItem)
        Me.Stage2_Torque_SimpleLabelItem.Name = "Stage2_Torque_SimpleLabelItem"
        Me.Stage2_Torque_SimpleLabelItem.Location = New System.Drawing.Point(0, 22)
        Me.Stage2_Torque_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage2_Torque_SimpleLabelItem)
        Me.Stage2_Angle_SimpleLabelItem.Name = "Stage2_Angle_SimpleLabelItem"
        Me.Stage2_Angle_SimpleLabelItem.Location = New System.Drawing.Point(120, 22)
        Me.Stage2_Angle_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage2_Angle_SimpleLabelItem)
        Me.Stage2_Slope_SimpleLabelItem.Name = "Stage2_Slope_SimpleLabelItem"
        Me.Stage2_Slope_SimpleLabelItem.Location = New System.Drawing.Point(240, 22)
        Me.Stage2_Slope_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage2_Slope_SimpleLabelItem)
        Me.Stage3_Torque_SimpleLabelItem.Name = "Stage3_Torque_SimpleLabelItem"
        Me.Stage3_Torque_SimpleLabelItem.Location = New System.Drawing.Point(0, 44)
        Me.Stage3_Torque_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage3_Torque_SimpleLabelItem)
        Me.Stage3_Angle_SimpleLabelItem.Name = "Stage3_Angle_SimpleLabelItem"
        Me.Stage3_Angle_SimpleLabelItem.Location = New System.Drawing.Point(120, 44)
        Me.Stage3_Angle_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage3_Angle_SimpleLabelItem)
        Me.Stage3_Slope_SimpleLabelItem.Name = "Stage3_Slope_SimpleLabelItem"
        Me.Stage3_Slope_SimpleLabelItem.Location = New System.Drawing.Point(240, 44)
        Me.Stage3_Slope_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage3_Slope_SimpleLabelItem)
        Me.Stage4_Torque_SimpleLabelItem.Name = "Stage4_Torque_SimpleLabelItem"
        Me.Stage4_Torque_SimpleLabelItem.Location = New System.Drawing.Point(0, 66)
        Me.Stage4_Torque_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage4_Torque_SimpleLabelItem)
        Me.Stage4_Angle_SimpleLabelItem.Name = "Stage4_Angle_SimpleLabelItem"
        Me.Stage4_Angle_SimpleLabelItem.Location = New System.Drawing.Point(120, 66)
        Me.Stage4_Angle_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage4_Angle_SimpleLabelItem)
        Me.Stage4_Slope_SimpleLabelItem.Name = "Stage4_Slope_SimpleLabelItem"
        Me.Stage4_Slope_SimpleLabelItem.Location = New System.Drawing.Point(240, 66)
        Me.Stage4_Slope_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage4_Slope_SimpleLabelItem)
        Me.Stage5_Torque_SimpleLabelItem.Name = "Stage5_Torque_SimpleLabelItem"
        Me.Stage5_Torque_SimpleLabelItem.Location = New System.Drawing.Point(0, 88)
        Me.Stage5_Torque_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage5_Torque_SimpleLabelItem)
        Me.Stage5_Angle_SimpleLabelItem.Name = "Stage5_Angle_SimpleLabelItem"
        Me.Stage5_Angle_SimpleLabelItem.Location = New System.Drawing.Point(120, 88)
        Me.Stage5_Angle_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage5_Angle_SimpleLabelItem)
        Me.Stage5_Slope_SimpleLabelItem.Name = "Stage5_Slope_SimpleLabelItem"
        Me.Stage5_Slope_SimpleLabelItem.Location = New System.Drawing.Point(240, 88)
        Me.Stage5_Slope_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage5_Slope_SimpleLabelItem)
        Me.Stage6_Torque_SimpleLabelItem.Name = "Stage6_Torque_SimpleLabelItem"
        Me.Stage6_Torque_SimpleLabelItem.Location = New System.Drawing.Point(0, 110)
        Me.Stage6_Torque_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage6_Torque_SimpleLabelItem)
        Me.Stage6_Angle_SimpleLabelItem.Name = "Stage6_Angle_SimpleLabelItem"
        Me.Stage6_Angle_SimpleLabelItem.Location = New System.Drawing.Point(120, 110)
        Me.Stage6_Angle_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage6_Angle_SimpleLabelItem)
        Me.Stage6_Slope_SimpleLabelItem.Name = "Stage6_Slope_SimpleLabelItem"
        Me.Stage6_Slope_SimpleLabelItem.Location = New System.Drawing.Point(240, 110)
        Me.Stage6_Slope_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage6_Slope_SimpleLabelItem)
        Me.Stage7_Torque_SimpleLabelItem.Name = "Stage7_Torque_SimpleLabelItem"
        Me.Stage7_Torque_SimpleLabelItem.Location = New System.Drawing.Point(0, 132)
        Me.Stage7_Torque_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage7_Torque_SimpleLabelItem)
        Me.Stage7_Angle_SimpleLabelItem.Name = "Stage7_Angle_SimpleLabelItem"
        Me.Stage7_Angle_SimpleLabelItem.Location = New System.Drawing.Point(120, 132)
        Me.Stage7_Angle_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage7_Angle_SimpleLabelItem)
        Me.Stage7_Slope_SimpleLabelItem.Name = "Stage7_Slope_SimpleLabelItem"
        Me.Stage7_Slope_SimpleLabelItem.Location = New System.Drawing.Point(240, 132)
        Me.Stage7_Slope_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage7_Slope_SimpleLabelItem)
        Me.Stage8_Torque_SimpleLabelItem.Name = "Stage8_Torque_SimpleLabelItem"
        Me.Stage8_Torque_SimpleLabelItem.Location = New System.Drawing.Point(0, 154)
        Me.Stage8_Torque_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage8_Torque_SimpleLabelItem)
        Me.Stage8_Angle_SimpleLabelItem.Name = "Stage8_Angle_SimpleLabelItem"
        Me.Stage8_Angle_SimpleLabelItem.Location = New System.Drawing.Point(120, 154)
        Me.Stage8_Angle_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage8_Angle_SimpleLabelItem)
        Me.Stage8_Slope_SimpleLabelItem.Name = "Stage8_Slope_SimpleLabelItem"
        Me.Stage8_Slope_SimpleLabelItem.Location = New System.Drawing.Point(240, 154)
        Me.Stage8_Slope_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage8_Slope_SimpleLabelItem)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 176)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem1)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(120, 176)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem2)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(240, 176)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem3)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 198)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem4)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(120, 198)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem6)
        Me.SimpleLabelItem7.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(240, 198)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem7)
        Me.SimpleLabelItem10.Name = "SimpleLabelItem10"
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(0, 220)
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem10)
        Me.SimpleLabelItem13.Name = "SimpleLabelItem13"
        Me.SimpleLabelItem13.Location = New System.Drawing.Point(120, 220)
        Me.SimpleLabelItem13.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem13)
        Me.SimpleLabelItem16.Name = "SimpleLabelItem16"
        Me.SimpleLabelItem16.Location = New System.Drawing.Point(240, 220)
        Me.SimpleLabelItem16.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem16)
        Me.SimpleLabelItem19.Name = "SimpleLabelItem19"
        Me.SimpleLabelItem19.Location = New System.Drawing.Point(0, 242)
        Me.SimpleLabelItem19.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem19)
        Me.SimpleLabelItem22.Name = "SimpleLabelItem22"
        Me.SimpleLabelItem22.Location = New System.Drawing.Point(120, 242)
        Me.SimpleLabelItem22.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem22)
        Me.SimpleLabelItem25.Name = "SimpleLabelItem25"
        Me.SimpleLabelItem25.Location = New System.Drawing.Point(240, 242)
        Me.SimpleLabelItem25.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.SimpleLabelItem25)
        Me.Stage_All_Angle_SimpleLabelItem.Name = "Stage_All_Angle_SimpleLabelItem"
        Me.Stage_All_Angle_SimpleLabelItem.Location = New System.Drawing.Point(0, 264)
        Me.Stage_All_Angle_SimpleLabelItem.Size = New System.Drawing.Size(118, 20)
        Me.Stage_Result_Root.Items.Add(Me.Stage_All_Angle_SimpleLabelItem)
        Me.Stage_Result_Root.Size = New System.Drawing.Size(360, 290)
        Me.Stage_Result_FlyoutPanel.Name = "Stage_Result_FlyoutPanel"
        Me.Stage_Result_FlyoutPanel.OwnerControl = Me
        Me.Stage_Result_FlyoutPanel.Size = New System.Drawing.Size(364, 294)
        Me.Stage_Result_FlyoutPanel.Controls.Add(Me.Stage_Result_LayoutControl)
        Me.Statistics_Timer.Interval = 1000
        Me.Off_Line_Data_SaveFileDialog.Filter = "XLSX (*.xlsx)|*.xlsx|CSV (*.csv)|*.csv|PDF (*.pdf)|*.pdf|TXT (*.txt)|*.txt"
        Me.Search_DataTable_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Search_Yield_Analysis_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Search_Torque_Analysis_BackgroundWorker.WorkerSupportsCancellation = True
        '
        'Statistics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 760)
        Me.Controls.Add(Me.LoadingPanel)
        Me.Controls.Add(Me.Statistics_View_XtraTabControl)
        Me.Controls.Add(Me.Statistics_View_NavBarControl)
        Me.Controls.Add(Me.Statistics_NavBarControl)
        Me.Controls.Add(Me.Status_PanelControl)
        Me.Controls.Add(Me.RibbonControl)
        Me.Controls.Add(Me.Export_Data_Format_FlyoutPanel)
        Me.Controls.Add(Me.Stage_Result_FlyoutPanel)
        CType(Me.Export_Data_Format_FlyoutPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Export_Data_Format_FlyoutPanel_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stage_Result_FlyoutPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stage_Result_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_NavBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_Progress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_AccordionControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_Date_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_GridView_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_Job_Barcode_GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_Job_Name_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_Job_Result_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_Sort_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_Station_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_User_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_Work_Time__LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_DataTable_XtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_NavBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_NavigationFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Torque_Analysis_AccordionControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Torque_Analysis_App_ID_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Torque_Analysis_Date_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Torque_Analysis_Result_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Torque_Analysis_Tool_Select_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Torque_Analysis_User_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Torque_Analysis_XtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_XtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Yield_Analysis_AccordionControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Yield_Analysis_Date_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Yield_Analysis_GridView_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Yield_Analysis_Job_Name_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Yield_Analysis_Logical_Panel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Yield_Analysis_Physical_Panel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Yield_Analysis_Pset_Type_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Yield_Analysis_User_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Statistics_View_Yield_Analysis_XtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status_PanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Torque_Progress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Yield_Progress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Name = "Statistics"
        Me.Text = "Statistics"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.LoadingPanel.BringToFront()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
