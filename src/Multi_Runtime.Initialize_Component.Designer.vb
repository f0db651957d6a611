' Designer part of Multi_Runtime: InitializeComponent with the controls, timers and workers the code uses, plainly placed.
Partial Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents User_Add_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents User_Remove_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Change_Job_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents User_List_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Product_Data_Information_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Mode_Surcharge_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents System_Exit_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MES_UpLoad_SimpleButton_Panel As Panel
    Friend WithEvents System_Exit_SimpleButton_Panel As Panel
    Friend WithEvents Mode_Surcharge_SimpleButton_Panel As Panel
    Friend WithEvents Histroy_SimpleButton_Panel As Panel
    Friend WithEvents Send_Mail_SimpleButton_Panel As Panel
    Friend WithEvents Runtime_Panel As Panel
    Friend WithEvents User_Settings_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Outlook_Title_Label As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Function_Interface_Navbar_Control As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents Change_Job_Navbar_Control As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents Function_Button_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Barcode_Display_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Multi_Multi_Barcode_grid As DevExpress.XtraGrid.GridControl
    Friend WithEvents Barcode_Main_Display_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FlyoutPanel_About As DevExpress.Utils.FlyoutPanel
    Friend WithEvents Device_Information_Tool_Model_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents User_List_PopupListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents User_Management_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents User_List_PopupContainerControl As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents Blink_Timer As System.Timers.Timer
    Friend WithEvents Refresh_Timer As System.Timers.Timer
    Friend WithEvents Task_2_Finish_Delay As System.Timers.Timer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Device_SvgImageCollection = New DevExpress.Utils.SvgImageCollection()
        Me.Device_Status_SvgImageCollection = New DevExpress.Utils.SvgImageCollection()
        Me.Device_Status_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Device_Status_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Device_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Device_Type_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemImageComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.RepositoryItemImageComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.Device_Enable_Status_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemImageComboBox3 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.NavigationPage1 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Runtime_Order_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Order_View_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Order_View_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Runtime_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Main_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Logo_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.Main_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.User_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Station_Name_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Device_Status_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Title_Panel = New Panel()
        Me.Bottom_Panel = New Panel()
        Me.Datetime_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Bottom_Panel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Bottom_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.System_Settings_DropDownButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Select_Job_DropDownButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Device_Status_DropDownButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Product_Data_DropDownButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Historical_Statistics_DropDownButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.User_Management_DropDownButton_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Bottom_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.User_Management_DropDownButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Historical_Statistics_DropDownButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Product_Data_DropDownButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Status_DropDownButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Select_Job_DropDownButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.System_Settings_DropDownButton_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Status_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Product_Data_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Title_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Title_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NavigationPage2 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Select_Job_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Select_Job_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.New_Job_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Finished_Job_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Unfinished_Job_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Select_Job_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Select_Job_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Job_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Confirm_Select_Job_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Select_Job_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.User_Management_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.System_Settings_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.System_Settings_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Parameter_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Show_Desktop_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Close_System_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.About_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Historical_Statistics_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.User_Management_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.User_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Change_User_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.DocumentManager = New DevExpress.XtraBars.Docking2010.DocumentManager(Me.components)
        Me.WidgetView = New DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView()
        Me.NavigationPage3 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.ColumnDefinition1 = New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition()
        Me.ColumnDefinition2 = New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition()
        Me.RowDefinition1 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.RowDefinition2 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.Close_System_SimpleButton_Panel = New Panel()
        Me.Show_Desktop_SimpleButton_Panel = New Panel()
        Me.About_SimpleButton_Panel = New Panel()
        Me.Parameter_Settings_SimpleButton_Panel = New Panel()
        Me.User_Settings_SimpleButton_Panel = New Panel()
        Me.Change_User_SimpleButton_Panel = New Panel()
        Me.Barcode_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Barcode_Main_Display_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Barcode_Main_Display_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Barcode_Main_Display_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Barcode_Main_Display_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Barcode_Main_Display_Date_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Barcode_CheckBox_SvgImageCollection = New DevExpress.Utils.SvgImageCollection()
        Me.Barcode_Main_Display_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Barcode_Main_Display_Detail_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.Bottom_Message_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Bottom_Message_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Device_Detail_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Device_Information_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Device_Information_Tool_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Device_Information_Barcode_Scanner_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Device_Information_Card_Reader_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Device_Information_IO_Box_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Device_Information_Position_Module_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Device_Information_Tower_Light_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Device_Information_Measure_Module_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Device_Information_General_Input_Serial_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Device_Information_General_Output_Serial_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Tool_Information_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Device_Information_Tool_ID_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Tool_Type_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Tool_Serial_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Tool_Communication_Parameter_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Tool_Information_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Device_Information_Tool_ID_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Tool_Type_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Tool_Serial_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Tool_Communication_Parameter_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Barcode_Scanner_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Device_Information_Barcode_Scanner_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Barcode_Scanner_Type_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Barcode_Scanner_Parameter_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Device_Information_Barcode_Scanner_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Device_Information_Barcode_Scanner_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Barcode_Scanner_Type_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Barcode_Scanner_Parameter_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Card_Reader_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Device_Information_Card_Reader_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Card_Reader_Parameter_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Device_Information_Card_Reader_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Device_Information_Card_Reader_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Card_Reader_Parameter_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Tool_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Tool_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_IO_Box_Root_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Device_Information_IO_Box_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_IO_Box_Type_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_IO_Box_Parameter_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Device_Information_IO_Box_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Device_Information_IO_Box_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_IO_Box_Type_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_IO_Box_Parameter_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Position_Module_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Device_Information_Position_Module_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Position_Module_Type_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Position_Module_Parameter_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Device_Information_Position_Module_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Device_Information_Position_Module_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Position_Module_Type_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Position_Module_Parameter_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Tower_Light_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Device_Information_Tower_Light_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Tower_Light_Type_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Tower_Light_Parameter_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Device_Information_Tower_Light_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Device_Information_Tower_Light_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Tower_Light_Type_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Tower_Light_Parameter_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Measure_Module_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Device_Information_Measure_Module_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Measure_Module_Type_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Device_Information_Measure_Module_Parameter_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Device_Information_Measure_Module_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Device_Information_Measure_Module_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Measure_Module_Type_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Device_Information_Measure_Module_Parameter_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RepositoryItemPopupContainerEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.Device_Information_PopupContainerControl = New DevExpress.XtraEditors.PopupContainerControl()
        Me.Device_Information_Tool_Task_ListBoxControl = New DevExpress.XtraEditors.ListBoxControl()
        Me.Device_Information_Tool_Task_ListBoxControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Login_User_SimpleButton_Panel = New Panel()
        Me.Login_User_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.User_List_SimpleButton_Panel = New Panel()
        Me.Device_Information_Tool_Current_Task_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Device_Information_Tool_Current_Task_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.User_List_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.User_List_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.User_List_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.User_List_Master_Signal_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.User_List_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.User_List_CN_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.User_List_Logout_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemPopupContainerEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.User_List_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.User_List_Role_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.User_List_Change_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Change_User_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Change_User_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Change_User_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Change_User_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Change_User_CN_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemPopupContainerEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.User_List_Card_NoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Message_AlertControl = New DevExpress.XtraBars.Alerter.AlertControl()
        Me.Job_ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Device_Connect_Status_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.First_Start_Job_Timer = New System.Timers.Timer()
        Me.Task_BackgroundWorker_1 = New System.ComponentModel.BackgroundWorker()
        Me.Task_BackgroundWorker_2 = New System.ComponentModel.BackgroundWorker()
        Me.Task_BackgroundWorker_3 = New System.ComponentModel.BackgroundWorker()
        Me.Task_BackgroundWorker_4 = New System.ComponentModel.BackgroundWorker()
        Me.FirstRun_Timer = New System.Timers.Timer()
        Me.Buzzer_Timer = New System.Timers.Timer()
        Me.Device_Status_Scanner = New System.Timers.Timer()
        Me.Update_Time_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Tool_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Barcode_Scanner_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Search_Barcode_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Card_Reader_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.IO_Box_Cycle_Output_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.IO_Box_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Position_Module_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Tower_Light_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Socket_Tray_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Audio_Start_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Local_DataBase_Upload_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Local_DataBase_Curve_Upload_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Local_DataBase_Upload_Timer = New System.Timers.Timer()
        Me.Exit_Timer = New System.Timers.Timer()
        Me.Task_1_Dispose_Delay = New System.Timers.Timer()
        Me.Task_2_Dispose_Delay = New System.Timers.Timer()
        Me.Task_3_Dispose_Delay = New System.Timers.Timer()
        Me.Task_4_Dispose_Delay = New System.Timers.Timer()
        Me.Task_Tool_Inpos_Cycle_Scanner_1 = New System.Timers.Timer()
        Me.Task_Tool_Inpos_Cycle_Scanner_2 = New System.Timers.Timer()
        Me.Task_Tool_Inpos_Cycle_Scanner_3 = New System.Timers.Timer()
        Me.Task_Tool_Inpos_Cycle_Scanner_4 = New System.Timers.Timer()
        Me.Store_Sqlite_Database_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.User_Add_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.User_Remove_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Change_Job_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.User_List_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Product_Data_Information_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Mode_Surcharge_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.System_Exit_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MES_UpLoad_SimpleButton_Panel = New Panel()
        Me.System_Exit_SimpleButton_Panel = New Panel()
        Me.Mode_Surcharge_SimpleButton_Panel = New Panel()
        Me.Histroy_SimpleButton_Panel = New Panel()
        Me.Send_Mail_SimpleButton_Panel = New Panel()
        Me.Runtime_Panel = New Panel()
        Me.User_Settings_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Outlook_Title_Label = New DevExpress.XtraEditors.LabelControl()
        Me.Function_Interface_Navbar_Control = New DevExpress.XtraNavBar.NavBarControl()
        Me.Change_Job_Navbar_Control = New DevExpress.XtraNavBar.NavBarControl()
        Me.Function_Button_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Barcode_Display_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Multi_Multi_Barcode_grid = New DevExpress.XtraGrid.GridControl()
        Me.Barcode_Main_Display_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FlyoutPanel_About = New DevExpress.Utils.FlyoutPanel()
        Me.Device_Information_Tool_Model_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.User_List_PopupListBoxControl = New DevExpress.XtraEditors.ListBoxControl()
        Me.User_Management_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.User_List_PopupContainerControl = New DevExpress.XtraEditors.PopupContainerControl()
        Me.Blink_Timer = New System.Timers.Timer()
        Me.Refresh_Timer = New System.Timers.Timer()
        Me.Task_2_Finish_Delay = New System.Timers.Timer()
        Me.SuspendLayout()
        Me.Device_Status_GridControl.Name = "Device_Status_GridControl"
        Me.RepositoryItemImageComboBox1.Name = "RepositoryItemImageComboBox1"
        Me.RepositoryItemImageComboBox2.Name = "RepositoryItemImageComboBox2"
        Me.RepositoryItemImageComboBox3.Name = "RepositoryItemImageComboBox3"
        Me.NavigationPage1.Name = "NavigationPage1"
        Me.Runtime_Order_NavigationPage.Name = "Runtime_Order_NavigationPage"
        Me.Runtime_NavigationFrame.Name = "Runtime_NavigationFrame"
        Me.Main_SidePanel.Name = "Main_SidePanel"
        Me.Logo_PictureEdit.Name = "Logo_PictureEdit"
        Me.User_LabelControl.Name = "User_LabelControl"
        Me.Station_Name_LabelControl.Name = "Station_Name_LabelControl"
        Me.Device_Status_PopupControlContainer.Name = "Device_Status_PopupControlContainer"
        Me.Title_Panel.Name = "Title_Panel"
        Me.Bottom_Panel.Name = "Bottom_Panel"
        Me.Datetime_LabelControl.Name = "Datetime_LabelControl"
        Me.System_Settings_DropDownButton_SidePanel.Name = "System_Settings_DropDownButton_SidePanel"
        Me.Select_Job_DropDownButton_SidePanel.Name = "Select_Job_DropDownButton_SidePanel"
        Me.Device_Status_DropDownButton_SidePanel.Name = "Device_Status_DropDownButton_SidePanel"
        Me.Product_Data_DropDownButton_SidePanel.Name = "Product_Data_DropDownButton_SidePanel"
        Me.Historical_Statistics_DropDownButton_SidePanel.Name = "Historical_Statistics_DropDownButton_SidePanel"
        Me.User_Management_DropDownButton_SidePanel.Name = "User_Management_DropDownButton_SidePanel"
        Me.Device_Status_DropDownButton.Name = "Device_Status_DropDownButton"
        Me.Product_Data_DropDownButton.Name = "Product_Data_DropDownButton"
        Me.Title_SidePanel.Name = "Title_SidePanel"
        Me.NavigationPage2.Name = "NavigationPage2"
        Me.Select_Job_PopupControlContainer.Name = "Select_Job_PopupControlContainer"
        Me.Select_Job_XtraTabControl.Name = "Select_Job_XtraTabControl"
        Me.New_Job_XtraTabPage.Name = "New_Job_XtraTabPage"
        Me.Finished_Job_XtraTabPage.Name = "Finished_Job_XtraTabPage"
        Me.Unfinished_Job_XtraTabPage.Name = "Unfinished_Job_XtraTabPage"
        Me.Select_Job_GridControl.Name = "Select_Job_GridControl"
        Me.Confirm_Select_Job_SimpleButton.Name = "Confirm_Select_Job_SimpleButton"
        Me.Select_Job_DropDownButton.Name = "Select_Job_DropDownButton"
        Me.User_Management_DropDownButton.Name = "User_Management_DropDownButton"
        Me.System_Settings_DropDownButton.Name = "System_Settings_DropDownButton"
        Me.System_Settings_PopupControlContainer.Name = "System_Settings_PopupControlContainer"
        Me.Parameter_Settings_SimpleButton.Name = "Parameter_Settings_SimpleButton"
        Me.Show_Desktop_SimpleButton.Name = "Show_Desktop_SimpleButton"
        Me.Close_System_SimpleButton.Name = "Close_System_SimpleButton"
        Me.About_SimpleButton.Name = "About_SimpleButton"
        Me.Historical_Statistics_DropDownButton.Name = "Historical_Statistics_DropDownButton"
        Me.User_Management_PopupControlContainer.Name = "User_Management_PopupControlContainer"
        Me.User_Settings_SimpleButton.Name = "User_Settings_SimpleButton"
        Me.Change_User_SimpleButton.Name = "Change_User_SimpleButton"
        Me.NavigationPage3.Name = "NavigationPage3"
        Me.Close_System_SimpleButton_Panel.Name = "Close_System_SimpleButton_Panel"
        Me.Show_Desktop_SimpleButton_Panel.Name = "Show_Desktop_SimpleButton_Panel"
        Me.About_SimpleButton_Panel.Name = "About_SimpleButton_Panel"
        Me.Parameter_Settings_SimpleButton_Panel.Name = "Parameter_Settings_SimpleButton_Panel"
        Me.User_Settings_SimpleButton_Panel.Name = "User_Settings_SimpleButton_Panel"
        Me.Change_User_SimpleButton_Panel.Name = "Change_User_SimpleButton_Panel"
        Me.Barcode_ButtonEdit.Name = "Barcode_ButtonEdit"
        Me.Barcode_Main_Display_XtraTabPage.Name = "Barcode_Main_Display_XtraTabPage"
        Me.Barcode_Main_Display_GroupControl.Name = "Barcode_Main_Display_GroupControl"
        Me.Barcode_Main_Display_GridControl.Name = "Barcode_Main_Display_GridControl"
        Me.Barcode_Main_Display_MemoEdit.Name = "Barcode_Main_Display_MemoEdit"
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        Me.Bottom_Message_FlyoutPanel.Name = "Bottom_Message_FlyoutPanel"
        Me.Bottom_Message_LabelControl.Name = "Bottom_Message_LabelControl"
        Me.Device_Information_NavigationFrame.Name = "Device_Information_NavigationFrame"
        Me.Device_Information_Tool_NavigationPage.Name = "Device_Information_Tool_NavigationPage"
        Me.Device_Information_Barcode_Scanner_NavigationPage.Name = "Device_Information_Barcode_Scanner_NavigationPage"
        Me.Device_Information_Card_Reader_NavigationPage.Name = "Device_Information_Card_Reader_NavigationPage"
        Me.Device_Information_IO_Box_NavigationPage.Name = "Device_Information_IO_Box_NavigationPage"
        Me.Device_Information_Position_Module_NavigationPage.Name = "Device_Information_Position_Module_NavigationPage"
        Me.Device_Information_Tower_Light_NavigationPage.Name = "Device_Information_Tower_Light_NavigationPage"
        Me.Device_Information_Measure_Module_NavigationPage.Name = "Device_Information_Measure_Module_NavigationPage"
        Me.Device_Information_General_Input_Serial_NavigationPage.Name = "Device_Information_General_Input_Serial_NavigationPage"
        Me.Device_Information_General_Output_Serial_NavigationPage.Name = "Device_Information_General_Output_Serial_NavigationPage"
        Me.Device_Information_Tool_ID_TextEdit.Name = "Device_Information_Tool_ID_TextEdit"
        Me.Device_Information_Tool_Type_TextEdit.Name = "Device_Information_Tool_Type_TextEdit"
        Me.Device_Information_Tool_Serial_TextEdit.Name = "Device_Information_Tool_Serial_TextEdit"
        Me.Device_Information_Tool_Communication_Parameter_TextEdit.Name = "Device_Information_Tool_Communication_Parameter_TextEdit"
        Me.Device_Information_Barcode_Scanner_Name_TextEdit.Name = "Device_Information_Barcode_Scanner_Name_TextEdit"
        Me.Device_Information_Barcode_Scanner_Type_TextEdit.Name = "Device_Information_Barcode_Scanner_Type_TextEdit"
        Me.Device_Information_Barcode_Scanner_Parameter_MemoEdit.Name = "Device_Information_Barcode_Scanner_Parameter_MemoEdit"
        Me.Device_Information_Card_Reader_Name_TextEdit.Name = "Device_Information_Card_Reader_Name_TextEdit"
        Me.Device_Information_Card_Reader_Parameter_MemoEdit.Name = "Device_Information_Card_Reader_Parameter_MemoEdit"
        Me.Device_Information_Tool_Name_TextEdit.Name = "Device_Information_Tool_Name_TextEdit"
        Me.Device_Information_IO_Box_Name_TextEdit.Name = "Device_Information_IO_Box_Name_TextEdit"
        Me.Device_Information_IO_Box_Type_TextEdit.Name = "Device_Information_IO_Box_Type_TextEdit"
        Me.Device_Information_IO_Box_Parameter_MemoEdit.Name = "Device_Information_IO_Box_Parameter_MemoEdit"
        Me.Device_Information_Position_Module_Name_TextEdit.Name = "Device_Information_Position_Module_Name_TextEdit"
        Me.Device_Information_Position_Module_Type_TextEdit.Name = "Device_Information_Position_Module_Type_TextEdit"
        Me.Device_Information_Position_Module_Parameter_MemoEdit.Name = "Device_Information_Position_Module_Parameter_MemoEdit"
        Me.Device_Information_Tower_Light_Name_TextEdit.Name = "Device_Information_Tower_Light_Name_TextEdit"
        Me.Device_Information_Tower_Light_Type_TextEdit.Name = "Device_Information_Tower_Light_Type_TextEdit"
        Me.Device_Information_Tower_Light_Parameter_MemoEdit.Name = "Device_Information_Tower_Light_Parameter_MemoEdit"
        Me.Device_Information_Measure_Module_Name_TextEdit.Name = "Device_Information_Measure_Module_Name_TextEdit"
        Me.Device_Information_Measure_Module_Type_TextEdit.Name = "Device_Information_Measure_Module_Type_TextEdit"
        Me.Device_Information_Measure_Module_Parameter_MemoEdit.Name = "Device_Information_Measure_Module_Parameter_MemoEdit"
        Me.RepositoryItemPopupContainerEdit1.Name = "RepositoryItemPopupContainerEdit1"
        Me.Device_Information_PopupContainerControl.Name = "Device_Information_PopupContainerControl"
        Me.Device_Information_Tool_Task_ListBoxControl.Name = "Device_Information_Tool_Task_ListBoxControl"
        Me.Login_User_SimpleButton_Panel.Name = "Login_User_SimpleButton_Panel"
        Me.Login_User_SimpleButton.Name = "Login_User_SimpleButton"
        Me.User_List_SimpleButton_Panel.Name = "User_List_SimpleButton_Panel"
        Me.Device_Information_Tool_Current_Task_ButtonEdit.Name = "Device_Information_Tool_Current_Task_ButtonEdit"
        Me.User_List_PopupControlContainer.Name = "User_List_PopupControlContainer"
        Me.User_List_GridControl.Name = "User_List_GridControl"
        Me.RepositoryItemPopupContainerEdit2.Name = "RepositoryItemPopupContainerEdit2"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.User_List_DropDownButton.Name = "User_List_DropDownButton"
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.Change_User_FlyoutPanel.Name = "Change_User_FlyoutPanel"
        Me.Change_User_GridControl.Name = "Change_User_GridControl"
        Me.RepositoryItemPopupContainerEdit3.Name = "RepositoryItemPopupContainerEdit3"
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        Me.First_Start_Job_Timer.Interval = 1000
        Me.First_Start_Job_Timer.SynchronizingObject = Me
        Me.Task_BackgroundWorker_1.WorkerReportsProgress = True
        Me.Task_BackgroundWorker_1.WorkerSupportsCancellation = True
        Me.Task_BackgroundWorker_2.WorkerReportsProgress = True
        Me.Task_BackgroundWorker_2.WorkerSupportsCancellation = True
        Me.Task_BackgroundWorker_3.WorkerReportsProgress = True
        Me.Task_BackgroundWorker_3.WorkerSupportsCancellation = True
        Me.Task_BackgroundWorker_4.WorkerReportsProgress = True
        Me.Task_BackgroundWorker_4.WorkerSupportsCancellation = True
        Me.FirstRun_Timer.Interval = 1000
        Me.FirstRun_Timer.SynchronizingObject = Me
        Me.Buzzer_Timer.Interval = 1000
        Me.Buzzer_Timer.SynchronizingObject = Me
        Me.Device_Status_Scanner.Interval = 1000
        Me.Device_Status_Scanner.SynchronizingObject = Me
        Me.Update_Time_BackgroundWorker.WorkerReportsProgress = True
        Me.Update_Time_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Tool_Start_BackgroundWorker.WorkerReportsProgress = True
        Me.Tool_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Barcode_Scanner_Start_BackgroundWorker.WorkerReportsProgress = True
        Me.Barcode_Scanner_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Search_Barcode_BackgroundWorker.WorkerReportsProgress = True
        Me.Search_Barcode_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Card_Reader_Start_BackgroundWorker.WorkerReportsProgress = True
        Me.Card_Reader_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.IO_Box_Cycle_Output_BackgroundWorker.WorkerReportsProgress = True
        Me.IO_Box_Cycle_Output_BackgroundWorker.WorkerSupportsCancellation = True
        Me.IO_Box_Start_BackgroundWorker.WorkerReportsProgress = True
        Me.IO_Box_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Position_Module_Start_BackgroundWorker.WorkerReportsProgress = True
        Me.Position_Module_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Tower_Light_Start_BackgroundWorker.WorkerReportsProgress = True
        Me.Tower_Light_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Socket_Tray_Start_BackgroundWorker.WorkerReportsProgress = True
        Me.Socket_Tray_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Audio_Start_BackgroundWorker.WorkerReportsProgress = True
        Me.Audio_Start_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Local_DataBase_Upload_BackgroundWorker.WorkerReportsProgress = True
        Me.Local_DataBase_Upload_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Local_DataBase_Curve_Upload_BackgroundWorker.WorkerReportsProgress = True
        Me.Local_DataBase_Curve_Upload_BackgroundWorker.WorkerSupportsCancellation = True
        Me.Local_DataBase_Upload_Timer.Interval = 1000
        Me.Local_DataBase_Upload_Timer.SynchronizingObject = Me
        Me.Exit_Timer.Interval = 1000
        Me.Exit_Timer.SynchronizingObject = Me
        Me.Task_1_Dispose_Delay.Interval = 1000
        Me.Task_1_Dispose_Delay.SynchronizingObject = Me
        Me.Task_2_Dispose_Delay.Interval = 1000
        Me.Task_2_Dispose_Delay.SynchronizingObject = Me
        Me.Task_3_Dispose_Delay.Interval = 1000
        Me.Task_3_Dispose_Delay.SynchronizingObject = Me
        Me.Task_4_Dispose_Delay.Interval = 1000
        Me.Task_4_Dispose_Delay.SynchronizingObject = Me
        Me.Task_Tool_Inpos_Cycle_Scanner_1.Interval = 1000
        Me.Task_Tool_Inpos_Cycle_Scanner_1.SynchronizingObject = Me
        Me.Task_Tool_Inpos_Cycle_Scanner_2.Interval = 1000
        Me.Task_Tool_Inpos_Cycle_Scanner_2.SynchronizingObject = Me
        Me.Task_Tool_Inpos_Cycle_Scanner_3.Interval = 1000
        Me.Task_Tool_Inpos_Cycle_Scanner_3.SynchronizingObject = Me
        Me.Task_Tool_Inpos_Cycle_Scanner_4.Interval = 1000
        Me.Task_Tool_Inpos_Cycle_Scanner_4.SynchronizingObject = Me
        Me.Store_Sqlite_Database_BackgroundWorker.WorkerReportsProgress = True
        Me.Store_Sqlite_Database_BackgroundWorker.WorkerSupportsCancellation = True
        Me.User_Add_SimpleButton.Name = "User_Add_SimpleButton"
        Me.User_Remove_SimpleButton.Name = "User_Remove_SimpleButton"
        Me.Change_Job_SimpleButton.Name = "Change_Job_SimpleButton"
        Me.User_List_SimpleButton.Name = "User_List_SimpleButton"
        Me.Product_Data_Information_SimpleButton.Name = "Product_Data_Information_SimpleButton"
        Me.Mode_Surcharge_SimpleButton.Name = "Mode_Surcharge_SimpleButton"
        Me.System_Exit_SimpleButton.Name = "System_Exit_SimpleButton"
        Me.MES_UpLoad_SimpleButton_Panel.Name = "MES_UpLoad_SimpleButton_Panel"
        Me.System_Exit_SimpleButton_Panel.Name = "System_Exit_SimpleButton_Panel"
        Me.Mode_Surcharge_SimpleButton_Panel.Name = "Mode_Surcharge_SimpleButton_Panel"
        Me.Histroy_SimpleButton_Panel.Name = "Histroy_SimpleButton_Panel"
        Me.Send_Mail_SimpleButton_Panel.Name = "Send_Mail_SimpleButton_Panel"
        Me.Runtime_Panel.Name = "Runtime_Panel"
        Me.User_Settings_PopupControlContainer.Name = "User_Settings_PopupControlContainer"
        Me.Outlook_Title_Label.Name = "Outlook_Title_Label"
        Me.Function_Interface_Navbar_Control.Name = "Function_Interface_Navbar_Control"
        Me.Change_Job_Navbar_Control.Name = "Change_Job_Navbar_Control"
        Me.Barcode_Display_LabelControl.Name = "Barcode_Display_LabelControl"
        Me.Multi_Multi_Barcode_grid.Name = "Multi_Multi_Barcode_grid"
        Me.FlyoutPanel_About.Name = "FlyoutPanel_About"
        Me.Device_Information_Tool_Model_TextEdit.Name = "Device_Information_Tool_Model_TextEdit"
        Me.User_List_PopupListBoxControl.Name = "User_List_PopupListBoxControl"
        Me.User_Management_FlyoutPanel.Name = "User_Management_FlyoutPanel"
        Me.User_List_PopupContainerControl.Name = "User_List_PopupContainerControl"
        Me.Blink_Timer.Interval = 1000
        Me.Blink_Timer.SynchronizingObject = Me
        Me.Refresh_Timer.Interval = 1000
        Me.Refresh_Timer.SynchronizingObject = Me
        Me.Task_2_Finish_Delay.Interval = 1000
        Me.Task_2_Finish_Delay.SynchronizingObject = Me
        '
        'Grids: each GridControl shows its GridView
        '
        Me.Device_Status_GridControl.MainView = Me.Device_Status_GridView
        Me.Device_Status_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Device_Status_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Device_Name_GridColumn, Me.Device_Type_GridColumn, Me.Device_Connect_Status_GridColumn, Me.Device_Enable_Status_GridColumn, Me.Device_Detail_GridColumn})
        Me.Select_Job_GridControl.MainView = Me.Select_Job_GridView
        Me.Select_Job_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Select_Job_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Job_ID_GridColumn, Me.Job_Name_GridColumn})
        Me.Barcode_Main_Display_GridControl.MainView = Me.Barcode_Main_Display_GridView
        Me.Barcode_Main_Display_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Barcode_Main_Display_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Barcode_Main_Display_Date_GridColumn, Me.Barcode_Main_Display_Detail_GridColumn})
        Me.User_List_GridControl.MainView = Me.User_List_GridView
        Me.User_List_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.User_List_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.User_List_Master_Signal_GridColumn, Me.User_List_Name_GridColumn, Me.User_List_CN_Name_GridColumn, Me.User_List_Role_GridColumn, Me.User_List_Card_NoGridColumn, Me.User_List_Change_GridColumn, Me.User_List_Logout_GridColumn})
        Me.Change_User_GridControl.MainView = Me.Change_User_GridView
        Me.Change_User_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Change_User_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Change_User_Name_GridColumn, Me.Change_User_CN_Name_GridColumn})
        Me.Multi_Multi_Barcode_grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Device_Name_GridColumn.FieldName = "Device_Name"
        Me.Device_Name_GridColumn.Visible = True
        Me.Device_Type_GridColumn.FieldName = "Device_Type"
        Me.Device_Type_GridColumn.Visible = True
        Me.Device_Connect_Status_GridColumn.FieldName = "Connect_Status"
        Me.Device_Connect_Status_GridColumn.Visible = True
        Me.Device_Enable_Status_GridColumn.FieldName = "Enable_Status"
        Me.Device_Enable_Status_GridColumn.Visible = True
        Me.Device_Detail_GridColumn.FieldName = "Detail"
        Me.Device_Detail_GridColumn.Visible = True
        Me.Job_ID_GridColumn.FieldName = "Job_ID"
        Me.Job_ID_GridColumn.Visible = True
        Me.Job_Name_GridColumn.FieldName = "Job_Name"
        Me.Job_Name_GridColumn.Visible = True
        Me.Barcode_Main_Display_Date_GridColumn.FieldName = "Date"
        Me.Barcode_Main_Display_Date_GridColumn.Visible = True
        Me.Barcode_Main_Display_Detail_GridColumn.FieldName = "Detail"
        Me.Barcode_Main_Display_Detail_GridColumn.Visible = True
        Me.User_List_Master_Signal_GridColumn.FieldName = "User_List_Master"
        Me.User_List_Master_Signal_GridColumn.Visible = True
        Me.User_List_Name_GridColumn.FieldName = "User_Name"
        Me.User_List_Name_GridColumn.Visible = True
        Me.User_List_CN_Name_GridColumn.FieldName = "Chinese Name"
        Me.User_List_CN_Name_GridColumn.Visible = True
        Me.User_List_Role_GridColumn.FieldName = "Role"
        Me.User_List_Role_GridColumn.Visible = True
        Me.User_List_Card_NoGridColumn.FieldName = "Card_No"
        Me.User_List_Card_NoGridColumn.Visible = True
        Me.Change_User_Name_GridColumn.FieldName = "User_Name"
        Me.Change_User_Name_GridColumn.Visible = True
        Me.Change_User_CN_Name_GridColumn.FieldName = "Chinese Name"
        Me.Change_User_CN_Name_GridColumn.Visible = True
        '
        'Title_Panel: logo, station, user and clock
        '
        Me.Title_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Title_Panel.Height = 56
        Me.Logo_PictureEdit.Dock = System.Windows.Forms.DockStyle.Left
        Me.Logo_PictureEdit.Width = 160
        Me.Station_Name_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Station_Name_LabelControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me.User_LabelControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.User_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.User_LabelControl.Width = 220
        Me.Datetime_LabelControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.Datetime_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Datetime_LabelControl.Width = 200
        Me.Title_Panel.Controls.Add(Me.Station_Name_LabelControl)
        Me.Title_Panel.Controls.Add(Me.User_LabelControl)
        Me.Title_Panel.Controls.Add(Me.Datetime_LabelControl)
        Me.Title_Panel.Controls.Add(Me.Logo_PictureEdit)
        '
        'Bottom_Panel: the drop-down buttons and the barcode box
        '
        Me.Bottom_Panel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bottom_Panel.Height = 64
        Me.Bottom_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bottom_Panel.Controls.Add(Me.Bottom_LayoutControl)
        Me.Barcode_ButtonEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Barcode_ButtonEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Bottom_LayoutControl.Controls.Add(Me.Barcode_ButtonEdit)
        ' Button tag 0 clears the barcode, tag 1 submits it (Barcode_ButtonEdit_ButtonClick).
        Me.Barcode_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {
            New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, True, False, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "", 0, Nothing, DevExpress.Utils.ToolTipAnchor.Default),
            New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK, "", -1, True, True, False, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "", 1, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.Select_Job_DropDownButton.Text = "Select_Job"
        Me.Device_Status_DropDownButton.Text = "Device_Status"
        Me.Product_Data_DropDownButton.Text = "Product_Data"
        Me.Historical_Statistics_DropDownButton.Text = "Historical_Statistics"
        Me.User_Management_DropDownButton.Text = "User_Management"
        Me.System_Settings_DropDownButton.Text = "System_Settings"
        Me.Select_Job_DropDownButton.DropDownControl = Me.Select_Job_PopupControlContainer
        Me.Device_Status_DropDownButton.DropDownControl = Me.Device_Status_PopupControlContainer
        Me.User_Management_DropDownButton.DropDownControl = Me.User_Management_PopupControlContainer
        Me.System_Settings_DropDownButton.DropDownControl = Me.System_Settings_PopupControlContainer
        Me.User_List_DropDownButton.DropDownControl = Me.User_List_PopupControlContainer
        For Each Side_Button As KeyValuePair(Of DevExpress.XtraEditors.SidePanel, Control) In New KeyValuePair(Of DevExpress.XtraEditors.SidePanel, Control)() {
            New KeyValuePair(Of DevExpress.XtraEditors.SidePanel, Control)(Me.System_Settings_DropDownButton_SidePanel, Me.System_Settings_DropDownButton),
            New KeyValuePair(Of DevExpress.XtraEditors.SidePanel, Control)(Me.User_Management_DropDownButton_SidePanel, Me.User_Management_DropDownButton),
            New KeyValuePair(Of DevExpress.XtraEditors.SidePanel, Control)(Me.Historical_Statistics_DropDownButton_SidePanel, Me.Historical_Statistics_DropDownButton),
            New KeyValuePair(Of DevExpress.XtraEditors.SidePanel, Control)(Me.Product_Data_DropDownButton_SidePanel, Me.Product_Data_DropDownButton),
            New KeyValuePair(Of DevExpress.XtraEditors.SidePanel, Control)(Me.Device_Status_DropDownButton_SidePanel, Me.Device_Status_DropDownButton),
            New KeyValuePair(Of DevExpress.XtraEditors.SidePanel, Control)(Me.Select_Job_DropDownButton_SidePanel, Me.Select_Job_DropDownButton)}
            Side_Button.Key.Dock = System.Windows.Forms.DockStyle.Left
            Side_Button.Key.Width = 150
            Side_Button.Value.Dock = System.Windows.Forms.DockStyle.Fill
            Side_Button.Key.Controls.Add(Side_Button.Value)
            Me.Bottom_LayoutControl.Controls.Add(Side_Button.Key)
        Next
        Me.Barcode_ButtonEdit.BringToFront()
        '
        'Barcode_Main_Display_GroupControl: the scanned barcodes
        '
        Me.Barcode_Main_Display_GroupControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.Barcode_Main_Display_GroupControl.Width = 260
        Me.Barcode_Main_Display_GroupControl.Text = "Barcode"
        ' Header button tags: 0 shows or hides the memo, 1 clears, 2 enters a barcode by hand (Barcode_Main_Display_GroupControl_CustomButtonClick).
        Me.Barcode_Main_Display_GroupControl.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {
            New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, Nothing, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, 0, -1),
            New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, Nothing, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, 1, -1),
            New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", False, Nothing, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, 2, -1)})
        Me.Barcode_Main_Display_MemoEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Barcode_Main_Display_GroupControl.Controls.Add(Me.Barcode_Main_Display_MemoEdit)
        Me.Barcode_Display_LabelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.Barcode_Main_Display_GroupControl.Controls.Add(Me.Barcode_Display_LabelControl)
        '
        'Runtime_NavigationFrame: the task dashboard (WidgetView, two by two)
        '
        Me.Runtime_NavigationFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Runtime_NavigationFrame.Pages.Add(Me.Runtime_Order_NavigationPage)
        Me.Runtime_NavigationFrame.Pages.Add(Me.NavigationPage1)
        Me.Runtime_NavigationFrame.Pages.Add(Me.NavigationPage2)
        Me.Runtime_NavigationFrame.Pages.Add(Me.NavigationPage3)
        Me.Runtime_NavigationFrame.SelectedPage = Me.Runtime_Order_NavigationPage
        Me.WidgetView.Columns.AddRange(New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition() {Me.ColumnDefinition1, Me.ColumnDefinition2})
        Me.WidgetView.Rows.AddRange(New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition() {Me.RowDefinition1, Me.RowDefinition2})
        Me.DocumentManager.ContainerControl = Me.Runtime_Order_NavigationPage
        Me.DocumentManager.View = Me.WidgetView
        '
        'Popups
        '
        Me.Device_Status_PopupControlContainer.Size = New System.Drawing.Size(600, 300)
        Me.Device_Status_PopupControlContainer.Controls.Add(Me.Device_Status_GridControl)
        Me.Select_Job_PopupControlContainer.Size = New System.Drawing.Size(500, 400)
        Me.Select_Job_XtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Select_Job_XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.New_Job_XtraTabPage, Me.Finished_Job_XtraTabPage, Me.Unfinished_Job_XtraTabPage})
        Me.New_Job_XtraTabPage.Controls.Add(Me.Select_Job_GridControl)
        Me.Confirm_Select_Job_SimpleButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Confirm_Select_Job_SimpleButton.Height = 40
        Me.Confirm_Select_Job_SimpleButton.Text = "OK"
        Me.Select_Job_PopupControlContainer.Controls.Add(Me.Select_Job_XtraTabControl)
        Me.Select_Job_PopupControlContainer.Controls.Add(Me.Confirm_Select_Job_SimpleButton)
        Me.User_List_PopupControlContainer.Size = New System.Drawing.Size(600, 300)
        Me.User_List_PopupControlContainer.Controls.Add(Me.User_List_GridControl)
        Me.User_List_PopupContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.User_List_PopupContainerControl.Visible = False
        Me.User_List_PopupListBoxControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.User_List_PopupContainerControl.Controls.Add(Me.User_List_PopupListBoxControl)
        Me.User_List_PopupControlContainer.Controls.Add(Me.User_List_PopupContainerControl)
        Dim Row_Top As Integer = 0
        For Each Panel_Button As KeyValuePair(Of Panel, Control) In New KeyValuePair(Of Panel, Control)() {
            New KeyValuePair(Of Panel, Control)(Me.Parameter_Settings_SimpleButton_Panel, Me.Parameter_Settings_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.Mode_Surcharge_SimpleButton_Panel, Me.Mode_Surcharge_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.About_SimpleButton_Panel, Me.About_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.Show_Desktop_SimpleButton_Panel, Me.Show_Desktop_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.MES_UpLoad_SimpleButton_Panel, Me.Product_Data_Information_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.Close_System_SimpleButton_Panel, Me.System_Exit_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.System_Exit_SimpleButton_Panel, Me.Close_System_SimpleButton)}
            Panel_Button.Key.SetBounds(0, Row_Top, 200, 46)
            Panel_Button.Value.Dock = System.Windows.Forms.DockStyle.Fill
            Panel_Button.Value.Text = Panel_Button.Value.Name.Replace("_SimpleButton", "")
            Panel_Button.Key.Controls.Add(Panel_Button.Value)
            Me.System_Settings_PopupControlContainer.Controls.Add(Panel_Button.Key)
            Row_Top += 46
        Next
        Me.System_Settings_PopupControlContainer.Size = New System.Drawing.Size(200, Row_Top)
        Row_Top = 0
        For Each Panel_Button As KeyValuePair(Of Panel, Control) In New KeyValuePair(Of Panel, Control)() {
            New KeyValuePair(Of Panel, Control)(Me.Change_User_SimpleButton_Panel, Me.Change_User_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.Login_User_SimpleButton_Panel, Me.Login_User_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.User_Settings_SimpleButton_Panel, Me.User_Settings_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.User_List_SimpleButton_Panel, Me.User_List_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.Histroy_SimpleButton_Panel, Me.User_Add_SimpleButton),
            New KeyValuePair(Of Panel, Control)(Me.Send_Mail_SimpleButton_Panel, Me.User_Remove_SimpleButton)}
            Panel_Button.Key.SetBounds(0, Row_Top, 200, 46)
            Panel_Button.Value.Dock = System.Windows.Forms.DockStyle.Fill
            Panel_Button.Value.Text = Panel_Button.Value.Name.Replace("_SimpleButton", "")
            Panel_Button.Key.Controls.Add(Panel_Button.Value)
            Me.User_Management_PopupControlContainer.Controls.Add(Panel_Button.Key)
            Row_Top += 46
        Next
        Me.User_Management_PopupControlContainer.Size = New System.Drawing.Size(200, Row_Top)
        Me.User_List_DropDownButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.User_List_DropDownButton.Text = "User_List"
        Me.User_Settings_PopupControlContainer.Size = New System.Drawing.Size(200, 46)
        Me.User_Settings_PopupControlContainer.Controls.Add(Me.User_List_DropDownButton)
        Me.Change_Job_SimpleButton.Size = New System.Drawing.Size(200, 46)
        '
        'Flyout panels shown over the form
        '
        Me.Bottom_Message_FlyoutPanel.OwnerControl = Me
        Me.Bottom_Message_FlyoutPanel.Size = New System.Drawing.Size(600, 80)
        Me.Bottom_Message_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bottom_Message_LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Bottom_Message_FlyoutPanel.Controls.Add(Me.Bottom_Message_LabelControl)
        Me.Change_User_FlyoutPanel.OwnerControl = Me
        Me.Change_User_FlyoutPanel.Size = New System.Drawing.Size(500, 320)
        Me.Change_User_FlyoutPanel.Controls.Add(Me.Change_User_GridControl)
        Me.FlyoutPanel_About.OwnerControl = Me
        Me.User_Management_FlyoutPanel.OwnerControl = Me
        Me.Function_Button_LayoutControl.Width = 200
        Me.LayoutControl1.Height = 480
        Me.bindsource = New System.Windows.Forms.BindingSource(Me.components)
        '
        'Timers
        '
        Me.Device_Status_Scanner.Interval = 1000
        Me.FirstRun_Timer.Interval = 500
        Me.Buzzer_Timer.Interval = 3000
        Me.Local_DataBase_Upload_Timer.Interval = 5000
        Me.Task_2_Finish_Delay.Interval = 1000
        '
        'Multi_Runtime
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.Runtime_NavigationFrame)
        Me.Controls.Add(Me.Barcode_Main_Display_GroupControl)
        Me.Controls.Add(Me.Bottom_Panel)
        Me.Controls.Add(Me.Title_Panel)
        Me.Runtime_NavigationFrame.BringToFront()
        Me.Name = "Multi_Runtime"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TELVIRIX"
        Me.ResumeLayout(False)
    End Sub
End Class
