Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

' The layout of the settings window: ribbon, accordion on the left, the pages of NavigationFrame
' (station, hardware, Pset, job with its job/step detail frame, user, local and remote database),
' the add/copy/delete flyouts and the two popups, with the controls the code uses.
Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Friend WithEvents ABI_Timer As System.Timers.Timer
    Friend WithEvents About_System_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem_time_notification As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents Barcode_Scanner_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Card_Reader_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Card_Reader_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CheckedListBoxControl1 As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents Close_Settings_Button As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ComboBox_Job_NO As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ComboBox_Model As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Communication_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Data_Matrix_Select_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Display_Timer As System.Timers.Timer
    Friend WithEvents Flash_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents General_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents HotSpotTimer As System.Timers.Timer
    Friend WithEvents IO_Box_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents IO_Box_Read_SerialPort_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Data_Reserve_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Job_End_Barcode_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_End_Barcode_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Settings_XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents Line_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents New_Job_Timer As System.Timers.Timer
    Friend WithEvents Remote_Addition_Data_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Remote_DataBase_Info_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Remote_Vision_Inspection_Label_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Settings_Timer As System.Timers.Timer
    Friend WithEvents Station_Alarm_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Backup_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Barcode_Device_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Station_Database_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Label_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Logo_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Station_Logout_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Logout_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Station_Number_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Operator_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_PLC_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Printer_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Report_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Scanner_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Screen_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Shift_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Station_Shift_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Sound_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Theme_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Timeout_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Tower_Light_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Station_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Vision_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Step_Audio_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Step_Choose_ListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents Step_Signals_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Step_Type_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Test_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Thickness_Data_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Tower_Light_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tower_Light_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents User_Admin_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents User_ID_Entry As DevExpress.XtraEditors.LabelControl

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ABI_Timer = New System.Timers.Timer()
        Me.About_System_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Add_Hardware_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Add_Hardware_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Add_Hardware_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Hardware_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Add_Hardware_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Hardware_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Add_Hardware_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Add_Hardware_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Add_Hardware_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Hardware_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Add_Hardware_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Add_Hardware_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Job_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Add_Job_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Add_Job_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Job_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Add_Job_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Job_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Add_Job_ID_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Add_Job_ID_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Job_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Add_Job_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Add_Job_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Job_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Add_Pset_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Add_Pset_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Add_Pset_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Pset_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Add_Pset_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Pset_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Add_Pset_ID_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Add_Pset_ID_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Pset_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Add_Pset_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Add_Pset_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Pset_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Add_Pset_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Add_Pset_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_User_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Add_User_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Add_User_FlyoutPanel_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Add_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_User_FlyoutPanel_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Add_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_User_FlyoutPanel_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Add_User_FlyoutPanel_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Add_User_FlyoutPanel_User_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Add_User_FlyoutPanel_User_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Audio_Mode_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Audio_Mode_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Audio_Selection_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Audio_Selection_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Audio_Selection_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Audio_Selection_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Audio_Selection_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Audio_Volume_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Audio_Volume_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BarStaticItem_time_notification = New DevExpress.XtraBars.BarStaticItem()
        Me.Barcode_Scanner_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Card_Reader_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Card_Reader_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CheckedListBoxControl1 = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Close_Settings_Button = New DevExpress.XtraBars.BarButtonItem()
        Me.ComboBox_Job_NO = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ComboBox_Model = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Communication_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Copy_Hardware_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Copy_Job_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Copy_Job_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Copy_Job_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Copy_Job_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Copy_Job_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Copy_Job_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Copy_Job_ID_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Copy_Job_ID_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Copy_Job_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Copy_Job_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Copy_Job_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Copy_Job_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Copy_Pset_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Copy_Pset_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Copy_Pset_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Copy_Pset_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Copy_Pset_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Copy_Pset_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Copy_Pset_ID_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Copy_Pset_ID_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Copy_Pset_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Copy_Pset_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Copy_Pset_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Copy_Pset_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Copy_Step_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Copy_User_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Data_Matrix_Select_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Delete_Hardware_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Delete_Job_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Delete_Pset_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Delete_Station_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Delete_Step_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Delete_User_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Delete_User_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Delete_User_FlyoutPanel_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Delete_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Delete_User_FlyoutPanel_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Delete_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Delete_User_FlyoutPanel_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Delete_User_FlyoutPanel_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Delete_User_FlyoutPanel_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Display_Delay_Timer = New System.Timers.Timer()
        Me.Display_Timer = New System.Timers.Timer()
        Me.Edit_Hardware_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Edit_Pset_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Edit_User_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Factory_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Factory_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Flash_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.FluentDesignFormControl1 = New DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl()
        Me.General_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Hardware_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Hardware_Data_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Hardware_Data_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Hardware_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Hardware_Name_RepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Hardware_RibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Hardware_Settings_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Hardware_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Hardware_Type_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HotSpotTimer = New System.Timers.Timer()
        Me.ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ID_TreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.IO_Box_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.IO_Box_Read_SerialPort_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Insert_Step_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Insert_Step_Type_BarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.Job_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Job_Barcode_Scan_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Job_Barcode_Scan_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Select_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Job_Barcode_Select_DropDownButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection10_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection10_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection10_Desc_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Barcode_Selection10_Desc_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection10_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection10_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection1_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection1_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection1_Desc_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Barcode_Selection1_Desc_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection1_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection1_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection2_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection2_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection2_Desc_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Barcode_Selection2_Desc_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection2_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection2_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection3_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection3_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection3_Desc_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Barcode_Selection3_Desc_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection3_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection3_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection4_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection4_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection4_Desc_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Barcode_Selection4_Desc_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection4_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection4_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection5_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection5_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection5_Desc_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Barcode_Selection5_Desc_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection5_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection5_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection6_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection6_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection6_Desc_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Barcode_Selection6_Desc_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection6_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection6_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection7_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection7_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection7_Desc_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Barcode_Selection7_Desc_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection7_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection7_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection8_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection8_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection8_Desc_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Barcode_Selection8_Desc_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection8_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection8_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection9_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection9_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection9_Desc_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Barcode_Selection9_Desc_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Selection9_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Barcode_Selection9_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Barcode_Settings_PopupControlContainer = New DevExpress.XtraBars.PopupControlContainer()
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Job_Barcode_Settings_PopupControlContainer_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Job_Barcode_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Job_Barcode_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Cycle_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Job_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Job_Data_Reserve_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Job_Description_TextEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Job_Description_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Detail_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Job_Detail_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Job_Detail_Data_NavigationFrame_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Detail_Data_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Job_Detail_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Job_Empty_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Job_End_Barcode_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_End_Barcode_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Excel_Ouput_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Excel_Ouput_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_External_Abort_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_External_Abort_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Identification_Code_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Identification_Code_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Identification_Code_Store_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Identification_Code_Store_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Job_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Node_Add_Delay_Timer = New System.Timers.Timer()
        Me.Job_Node_Change_Delay_Timer = New System.Timers.Timer()
        Me.Job_Overview_TreeList = New DevExpress.XtraTreeList.TreeList()
        Me.Job_Overview_TreeList_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Picture_Settings_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Job_Picture_Settings_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_RibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Job_Settings_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Job_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Job_Settings_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Job_Signal_Device_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Signal_Device_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Step_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Job_Step_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Step_Start_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Step_Start_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Line_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Local_Database_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Local_Database_Connect_Test_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Local_Database_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Local_Database_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Local_Database_Password_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Local_Database_Password_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Local_Database_Server_Address_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Local_Database_Server_Address_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Local_Database_Settings_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Local_Database_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Local_Database_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Local_Database_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Local_Database_TableName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Local_Database_TableName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Local_Database_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Local_Database_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Local_Database_User_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Local_Database_User_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Name_TreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.NavigationPage1 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.NavigationPage2 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.NavigationPage3 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.New_Job_Timer = New System.Timers.Timer()
        Me.New_Station_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Normal_RibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Overview_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Plant_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Plant_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pset_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Pset_Data_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Pset_Data_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Pset_ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Pset_List_Select_CheckedListBoxControl = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Pset_List_Select_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Pset_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Pset_RibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Pset_Settings_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Pset_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pset_Type_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Read_TableName_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Recover_Settings_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Reload_Timer = New System.Timers.Timer()
        Me.Remote_Addition_Data1_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Remote_Addition_Data1_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Addition_Data2_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Remote_Addition_Data2_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Addition_Data_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Barcode_Substring_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Barcode_Substring_Length_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Barcode_Substring_Start_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_DataBase_Info_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Database_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Remote_Database_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Remote_Database_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Database_Password_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Remote_Database_Password_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Database_Server_Address_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Remote_Database_Server_Address_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Database_Settings_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Remote_Database_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Remote_Database_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Remote_Database_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Remote_Database_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Remote_Database_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Database_User_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Remote_Database_User_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Vision_Inspection_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Vision_Inspection_Label_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Remote_Web_Address_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Remote_Web_Address_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.RibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.Save_All_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Save_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Save_Status_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Save_Status_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Save_User_Settings_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Settings_AccordionControl = New DevExpress.XtraBars.Navigation.AccordionControl()
        Me.Settings_Timer = New System.Timers.Timer()
        Me.Show_Keyboard_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Station_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Station_Alarm_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Backup_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Barcode_Check_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Barcode_Device_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Station_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Station_Data_Path_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Station_Data_Path_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Database_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Default_Job_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Default_Job_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Job_Information_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Job_Information_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Label_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Language_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Language_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Log_Path_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Station_Log_Path_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Login_Device_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Login_Device_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Login_Information_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Login_Information_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Login_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Login_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Logo_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Logout_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Logout_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Main_View_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Main_View_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Multi_User_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Multi_User_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Name_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Station_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Number_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Operator_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Order_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Order_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Overview_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Station_PLC_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Pic_Path_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Station_Pic_Path_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Printer_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Report_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Scanner_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Screen_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Screen_Protect_TimeSpanEdit = New DevExpress.XtraEditors.TimeSpanEdit()
        Me.Station_Screen_Protect_TimeSpanEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Settings_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Station_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Station_Settings_Path_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Station_Settings_Path_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Shift_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Shift_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Sound_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Start_Select_Device_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Start_Select_Device_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Start_Select_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Start_Select_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Startup_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Startup_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Theme_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Timeout_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Tower_Light_Device_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_Tower_Light_Device_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Tower_Light_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_TroubleShooting_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Vision_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Audio_Act_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Step_Audio_Act_DropDownButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Audio_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Step_Choose_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Step_Choose_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Choose_ListBoxControl = New DevExpress.XtraEditors.ListBoxControl()
        Me.Step_Data_Export_Signal_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Step_Data_Export_Signal_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Detail_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Step_Detail_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Step_Detail_Data_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Step_Finish_Delay_TimeSpinEdit = New DevExpress.XtraEditors.TimeSpanEdit()
        Me.Step_Finish_Delay_TimeSpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Insert_Type_RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Step_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Step_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Over_Time_Action_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Step_Over_Time_Action_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Screen_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Step_Screen_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Signals_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Step_Start_Signal_DropDownButton = New DevExpress.XtraEditors.DropDownButton()
        Me.Step_Start_Signal_DropDownButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Type_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Work_Time_TimeSpanEdit = New DevExpress.XtraEditors.TimeSpanEdit()
        Me.Step_Work_Time_TimeSpanEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Store_Database_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Test_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Thickness_Data_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.Tower_Light_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tower_Light_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.UID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.User_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.User_Admin_AccordionControlElement = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.User_Data_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.User_Data_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.User_ID_Entry = New DevExpress.XtraEditors.LabelControl()
        Me.User_Name_BarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.User_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.User_RibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.User_Role_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.User_Settings_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.User_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.SuspendLayout()
        'RibbonControl
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.About_System_BarButtonItem.Name = "About_System_BarButtonItem"
        Me.About_System_BarButtonItem.Caption = "About System"
        Me.Add_Hardware_BarButtonItem.Name = "Add_Hardware_BarButtonItem"
        Me.Add_Hardware_BarButtonItem.Caption = "Add Hardware"
        Me.Add_Job_BarButtonItem.Name = "Add_Job_BarButtonItem"
        Me.Add_Job_BarButtonItem.Caption = "Add Job"
        Me.Add_Pset_BarButtonItem.Name = "Add_Pset_BarButtonItem"
        Me.Add_Pset_BarButtonItem.Caption = "Add Pset"
        Me.Add_User_BarButtonItem.Name = "Add_User_BarButtonItem"
        Me.Add_User_BarButtonItem.Caption = "Add User"
        Me.BarStaticItem_time_notification.Name = "BarStaticItem_time_notification"
        Me.BarStaticItem_time_notification.Caption = "BarStaticItem time notification"
        Me.Close_Settings_Button.Name = "Close_Settings_Button"
        Me.Close_Settings_Button.Caption = "Close Settings Button"
        Me.Copy_Hardware_BarButtonItem.Name = "Copy_Hardware_BarButtonItem"
        Me.Copy_Hardware_BarButtonItem.Caption = "Copy Hardware"
        Me.Copy_Job_BarButtonItem.Name = "Copy_Job_BarButtonItem"
        Me.Copy_Job_BarButtonItem.Caption = "Copy Job"
        Me.Copy_Pset_BarButtonItem.Name = "Copy_Pset_BarButtonItem"
        Me.Copy_Pset_BarButtonItem.Caption = "Copy Pset"
        Me.Copy_Step_BarButtonItem.Name = "Copy_Step_BarButtonItem"
        Me.Copy_Step_BarButtonItem.Caption = "Copy Step"
        Me.Copy_User_BarButtonItem.Name = "Copy_User_BarButtonItem"
        Me.Copy_User_BarButtonItem.Caption = "Copy User"
        Me.Delete_Hardware_BarButtonItem.Name = "Delete_Hardware_BarButtonItem"
        Me.Delete_Hardware_BarButtonItem.Caption = "Delete Hardware"
        Me.Delete_Job_BarButtonItem.Name = "Delete_Job_BarButtonItem"
        Me.Delete_Job_BarButtonItem.Caption = "Delete Job"
        Me.Delete_Pset_BarButtonItem.Name = "Delete_Pset_BarButtonItem"
        Me.Delete_Pset_BarButtonItem.Caption = "Delete Pset"
        Me.Delete_Station_BarButtonItem.Name = "Delete_Station_BarButtonItem"
        Me.Delete_Station_BarButtonItem.Caption = "Delete Station"
        Me.Delete_Step_BarButtonItem.Name = "Delete_Step_BarButtonItem"
        Me.Delete_Step_BarButtonItem.Caption = "Delete Step"
        Me.Delete_User_BarButtonItem.Name = "Delete_User_BarButtonItem"
        Me.Delete_User_BarButtonItem.Caption = "Delete User"
        Me.Edit_Hardware_BarButtonItem.Name = "Edit_Hardware_BarButtonItem"
        Me.Edit_Hardware_BarButtonItem.Caption = "Edit Hardware"
        Me.Edit_Pset_BarButtonItem.Name = "Edit_Pset_BarButtonItem"
        Me.Edit_Pset_BarButtonItem.Caption = "Edit Pset"
        Me.Edit_User_BarButtonItem.Name = "Edit_User_BarButtonItem"
        Me.Edit_User_BarButtonItem.Caption = "Edit User"
        Me.Insert_Step_BarButtonItem.Name = "Insert_Step_BarButtonItem"
        Me.Insert_Step_BarButtonItem.Caption = "Insert Step"
        Me.Insert_Step_Type_BarEditItem.Name = "Insert_Step_Type_BarEditItem"
        Me.Insert_Step_Type_BarEditItem.Caption = "Insert Step Type"
        Me.New_Station_BarButtonItem.Name = "New_Station_BarButtonItem"
        Me.New_Station_BarButtonItem.Caption = "New Station"
        Me.Recover_Settings_BarButtonItem.Name = "Recover_Settings_BarButtonItem"
        Me.Recover_Settings_BarButtonItem.Caption = "Recover Settings"
        Me.Save_All_BarButtonItem.Name = "Save_All_BarButtonItem"
        Me.Save_All_BarButtonItem.Caption = "Save All"
        Me.Save_BarButtonItem.Name = "Save_BarButtonItem"
        Me.Save_BarButtonItem.Caption = "Save"
        Me.Save_User_Settings_BarButtonItem.Name = "Save_User_Settings_BarButtonItem"
        Me.Save_User_Settings_BarButtonItem.Caption = "Save User Settings"
        Me.Show_Keyboard_BarButtonItem.Name = "Show_Keyboard_BarButtonItem"
        Me.Show_Keyboard_BarButtonItem.Caption = "Show Keyboard"
        Me.User_Name_BarStaticItem.Name = "User_Name_BarStaticItem"
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.About_System_BarButtonItem, Me.Add_Hardware_BarButtonItem, Me.Add_Job_BarButtonItem, Me.Add_Pset_BarButtonItem, Me.Add_User_BarButtonItem, Me.BarStaticItem_time_notification, Me.Close_Settings_Button, Me.Copy_Hardware_BarButtonItem, Me.Copy_Job_BarButtonItem, Me.Copy_Pset_BarButtonItem, Me.Copy_Step_BarButtonItem, Me.Copy_User_BarButtonItem, Me.Delete_Hardware_BarButtonItem, Me.Delete_Job_BarButtonItem, Me.Delete_Pset_BarButtonItem, Me.Delete_Station_BarButtonItem, Me.Delete_Step_BarButtonItem, Me.Delete_User_BarButtonItem, Me.Edit_Hardware_BarButtonItem, Me.Edit_Pset_BarButtonItem, Me.Edit_User_BarButtonItem, Me.Insert_Step_BarButtonItem, Me.Insert_Step_Type_BarEditItem, Me.New_Station_BarButtonItem, Me.Recover_Settings_BarButtonItem, Me.Save_All_BarButtonItem, Me.Save_BarButtonItem, Me.Save_User_Settings_BarButtonItem, Me.Show_Keyboard_BarButtonItem, Me.User_Name_BarStaticItem})
        Me.Insert_Step_Type_BarEditItem.Edit = Me.Step_Insert_Type_RepositoryItemComboBox
        Me.RibbonPage.Name = "RibbonPage"
        Me.Normal_RibbonPageGroup.Name = "Normal_RibbonPageGroup"
        Me.Normal_RibbonPageGroup.Text = "Normal"
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Save_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Save_User_Settings_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Recover_Settings_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Show_Keyboard_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.About_System_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.User_Name_BarStaticItem)
        Me.RibbonPage.Groups.Add(Me.Normal_RibbonPageGroup)
        Me.Hardware_RibbonPageGroup.Name = "Hardware_RibbonPageGroup"
        Me.Hardware_RibbonPageGroup.Text = "Hardware"
        Me.Hardware_RibbonPageGroup.ItemLinks.Add(Me.Add_Hardware_BarButtonItem)
        Me.Hardware_RibbonPageGroup.ItemLinks.Add(Me.Edit_Hardware_BarButtonItem)
        Me.Hardware_RibbonPageGroup.ItemLinks.Add(Me.Copy_Hardware_BarButtonItem)
        Me.Hardware_RibbonPageGroup.ItemLinks.Add(Me.Delete_Hardware_BarButtonItem)
        Me.RibbonPage.Groups.Add(Me.Hardware_RibbonPageGroup)
        Me.Pset_RibbonPageGroup.Name = "Pset_RibbonPageGroup"
        Me.Pset_RibbonPageGroup.Text = "Pset"
        Me.Pset_RibbonPageGroup.ItemLinks.Add(Me.Add_Pset_BarButtonItem)
        Me.Pset_RibbonPageGroup.ItemLinks.Add(Me.Edit_Pset_BarButtonItem)
        Me.Pset_RibbonPageGroup.ItemLinks.Add(Me.Copy_Pset_BarButtonItem)
        Me.Pset_RibbonPageGroup.ItemLinks.Add(Me.Delete_Pset_BarButtonItem)
        Me.RibbonPage.Groups.Add(Me.Pset_RibbonPageGroup)
        Me.Job_RibbonPageGroup.Name = "Job_RibbonPageGroup"
        Me.Job_RibbonPageGroup.Text = "Job"
        Me.Job_RibbonPageGroup.ItemLinks.Add(Me.Add_Job_BarButtonItem)
        Me.Job_RibbonPageGroup.ItemLinks.Add(Me.Copy_Job_BarButtonItem)
        Me.Job_RibbonPageGroup.ItemLinks.Add(Me.Delete_Job_BarButtonItem)
        Me.Job_RibbonPageGroup.ItemLinks.Add(Me.Insert_Step_Type_BarEditItem)
        Me.Job_RibbonPageGroup.ItemLinks.Add(Me.Insert_Step_BarButtonItem)
        Me.Job_RibbonPageGroup.ItemLinks.Add(Me.Copy_Step_BarButtonItem)
        Me.Job_RibbonPageGroup.ItemLinks.Add(Me.Delete_Step_BarButtonItem)
        Me.RibbonPage.Groups.Add(Me.Job_RibbonPageGroup)
        Me.User_RibbonPageGroup.Name = "User_RibbonPageGroup"
        Me.User_RibbonPageGroup.Text = "User"
        Me.User_RibbonPageGroup.ItemLinks.Add(Me.Add_User_BarButtonItem)
        Me.User_RibbonPageGroup.ItemLinks.Add(Me.Edit_User_BarButtonItem)
        Me.User_RibbonPageGroup.ItemLinks.Add(Me.Copy_User_BarButtonItem)
        Me.User_RibbonPageGroup.ItemLinks.Add(Me.Delete_User_BarButtonItem)
        Me.RibbonPage.Groups.Add(Me.User_RibbonPageGroup)
        Me.RibbonControl.Pages.Add(Me.RibbonPage)
        Me.RibbonControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonControl.Name = "RibbonControl"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        'Settings_AccordionControl
        Me.Settings_AccordionControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Settings_AccordionControl.Width = 200
        Me.Settings_AccordionControl.Name = "Settings_AccordionControl"
        Me.Station_Overview_AccordionControlElement.Name = "Station_Overview_AccordionControlElement"
        Me.Station_Overview_AccordionControlElement.Text = "Settings"
        Me.Station_Overview_AccordionControlElement.Expanded = True
        Me.Station_AccordionControlElement.Name = "Station_AccordionControlElement"
        Me.Station_AccordionControlElement.Text = "Station"
        Me.Station_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.Hardware_AccordionControlElement.Name = "Hardware_AccordionControlElement"
        Me.Hardware_AccordionControlElement.Text = "Hardware"
        Me.Hardware_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.Pset_AccordionControlElement.Name = "Pset_AccordionControlElement"
        Me.Pset_AccordionControlElement.Text = "Pset"
        Me.Pset_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.Job_AccordionControlElement.Name = "Job_AccordionControlElement"
        Me.Job_AccordionControlElement.Text = "Job"
        Me.Job_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.User_AccordionControlElement.Name = "User_AccordionControlElement"
        Me.User_AccordionControlElement.Text = "User"
        Me.User_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.Local_Database_AccordionControlElement.Name = "Local_Database_AccordionControlElement"
        Me.Local_Database_AccordionControlElement.Text = "Local Database"
        Me.Local_Database_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.Remote_Database_AccordionControlElement.Name = "Remote_Database_AccordionControlElement"
        Me.Remote_Database_AccordionControlElement.Text = "Remote Database"
        Me.Remote_Database_AccordionControlElement.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.Station_Overview_AccordionControlElement.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.Station_AccordionControlElement, Me.Hardware_AccordionControlElement, Me.Pset_AccordionControlElement, Me.Job_AccordionControlElement, Me.User_AccordionControlElement, Me.Local_Database_AccordionControlElement, Me.Remote_Database_AccordionControlElement})
        Me.Settings_AccordionControl.Elements.Add(Me.Station_Overview_AccordionControlElement)
        Me.Communication_AccordionControlElement.Name = "Communication_AccordionControlElement"
        Me.Flash_AccordionControlElement.Name = "Flash_AccordionControlElement"
        Me.General_AccordionControlElement.Name = "General_AccordionControlElement"
        Me.Tool_AccordionControlElement.Name = "Tool_AccordionControlElement"
        Me.User_Admin_AccordionControlElement.Name = "User_Admin_AccordionControlElement"
        Me.Test_AccordionControlElement.Name = "Test_AccordionControlElement"
        'NavigationFrame
        Me.NavigationFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationFrame.Name = "NavigationFrame"
        Me.Station_Settings_NavigationPage.Name = "Station_Settings_NavigationPage"
        Me.Station_Settings_NavigationPage.Caption = "Station Settings"
        Me.Hardware_Settings_NavigationPage.Name = "Hardware_Settings_NavigationPage"
        Me.Hardware_Settings_NavigationPage.Caption = "Hardware Settings"
        Me.Pset_Settings_NavigationPage.Name = "Pset_Settings_NavigationPage"
        Me.Pset_Settings_NavigationPage.Caption = "Pset Settings"
        Me.Job_Settings_NavigationPage.Name = "Job_Settings_NavigationPage"
        Me.Job_Settings_NavigationPage.Caption = "Job Settings"
        Me.User_Settings_NavigationPage.Name = "User_Settings_NavigationPage"
        Me.User_Settings_NavigationPage.Caption = "User Settings"
        Me.Local_Database_Settings_NavigationPage.Name = "Local_Database_Settings_NavigationPage"
        Me.Local_Database_Settings_NavigationPage.Caption = "Local Database Settings"
        Me.Remote_Database_Settings_NavigationPage.Name = "Remote_Database_Settings_NavigationPage"
        Me.Remote_Database_Settings_NavigationPage.Caption = "Remote Database Settings"
        Me.Overview_NavigationPage.Name = "Overview_NavigationPage"
        Me.Overview_NavigationPage.Caption = "Overview"
        Me.NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.Station_Settings_NavigationPage, Me.Hardware_Settings_NavigationPage, Me.Pset_Settings_NavigationPage, Me.Job_Settings_NavigationPage, Me.User_Settings_NavigationPage, Me.Local_Database_Settings_NavigationPage, Me.Remote_Database_Settings_NavigationPage, Me.Overview_NavigationPage})
        Me.Station_Settings_GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Station_Settings_GroupControl.Name = "Station_Settings_GroupControl"
        Me.Station_Settings_GroupControl.Text = "Station"
        Me.Station_Settings_NavigationPage.Controls.Add(Me.Station_Settings_GroupControl)
        Me.Station_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Station_Data_LayoutControl.Name = "Station_Data_LayoutControl"
        Me.Station_Settings_GroupControl.Controls.Add(Me.Station_Data_LayoutControl)
        Me.Station_Data_LayoutControl.AutoScroll = True
        'Station_Data_LayoutControl
        Me.Station_Data_LayoutControl.Root = Me.Station_Data_LayoutControlGroup
        Me.Station_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Station_Data_LayoutControlGroup.TextVisible = False
        Me.Station_Data_LayoutControl.Controls.Add(Me.Factory_Name_TextEdit)
        Me.Factory_Name_TextEdit_LayoutControlItem.Control = Me.Factory_Name_TextEdit
        Me.Factory_Name_TextEdit_LayoutControlItem.Name = "Factory_Name_TextEdit_LayoutControlItem"
        Me.Factory_Name_TextEdit_LayoutControlItem.Text = "Factory Name"
        Me.Factory_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Factory_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Factory_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Factory_Name_TextEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Plant_Name_TextEdit)
        Me.Plant_Name_TextEdit_LayoutControlItem.Control = Me.Plant_Name_TextEdit
        Me.Plant_Name_TextEdit_LayoutControlItem.Name = "Plant_Name_TextEdit_LayoutControlItem"
        Me.Plant_Name_TextEdit_LayoutControlItem.Text = "Plant Name"
        Me.Plant_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Plant_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 0)
        Me.Plant_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Plant_Name_TextEdit_LayoutControlItem)
        Dim Item_1 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Name_ButtonEdit)
        Item_1.Control = Me.Station_Name_ButtonEdit
        Item_1.Name = "Item_1"
        Item_1.Text = "Station Name"
        Item_1.TextSize = New System.Drawing.Size(150, 20)
        Item_1.Location = New System.Drawing.Point(0, 30)
        Item_1.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_1)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Barcode_Check_Mode_ComboBoxEdit)
        Me.Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Barcode_Check_Mode_ComboBoxEdit
        Me.Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem.Name = "Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem.Text = "Station Barcode Check Mode"
        Me.Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 30)
        Me.Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem)
        Dim Item_2 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Barcode_Device_ComboBoxEdit)
        Item_2.Control = Me.Station_Barcode_Device_ComboBoxEdit
        Item_2.Name = "Item_2"
        Item_2.Text = "Station Barcode Device"
        Item_2.TextSize = New System.Drawing.Size(150, 20)
        Item_2.Location = New System.Drawing.Point(0, 60)
        Item_2.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_2)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Default_Job_ComboBoxEdit)
        Me.Station_Default_Job_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Default_Job_ComboBoxEdit
        Me.Station_Default_Job_ComboBoxEdit_LayoutControlItem.Name = "Station_Default_Job_ComboBoxEdit_LayoutControlItem"
        Me.Station_Default_Job_ComboBoxEdit_LayoutControlItem.Text = "Station Default Job"
        Me.Station_Default_Job_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Default_Job_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 60)
        Me.Station_Default_Job_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Default_Job_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Job_Information_ComboBoxEdit)
        Me.Station_Job_Information_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Job_Information_ComboBoxEdit
        Me.Station_Job_Information_ComboBoxEdit_LayoutControlItem.Name = "Station_Job_Information_ComboBoxEdit_LayoutControlItem"
        Me.Station_Job_Information_ComboBoxEdit_LayoutControlItem.Text = "Station Job Information"
        Me.Station_Job_Information_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Job_Information_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Station_Job_Information_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Job_Information_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Language_ComboBoxEdit)
        Me.Station_Language_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Language_ComboBoxEdit
        Me.Station_Language_ComboBoxEdit_LayoutControlItem.Name = "Station_Language_ComboBoxEdit_LayoutControlItem"
        Me.Station_Language_ComboBoxEdit_LayoutControlItem.Text = "Station Language"
        Me.Station_Language_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Language_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 90)
        Me.Station_Language_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Language_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Login_Device_ComboBoxEdit)
        Me.Station_Login_Device_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Login_Device_ComboBoxEdit
        Me.Station_Login_Device_ComboBoxEdit_LayoutControlItem.Name = "Station_Login_Device_ComboBoxEdit_LayoutControlItem"
        Me.Station_Login_Device_ComboBoxEdit_LayoutControlItem.Text = "Station Login Device"
        Me.Station_Login_Device_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Login_Device_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Station_Login_Device_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Login_Device_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Login_Information_ComboBoxEdit)
        Me.Station_Login_Information_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Login_Information_ComboBoxEdit
        Me.Station_Login_Information_ComboBoxEdit_LayoutControlItem.Name = "Station_Login_Information_ComboBoxEdit_LayoutControlItem"
        Me.Station_Login_Information_ComboBoxEdit_LayoutControlItem.Text = "Station Login Information"
        Me.Station_Login_Information_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Login_Information_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 120)
        Me.Station_Login_Information_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Login_Information_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Login_Mode_ComboBoxEdit)
        Me.Station_Login_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Login_Mode_ComboBoxEdit
        Me.Station_Login_Mode_ComboBoxEdit_LayoutControlItem.Name = "Station_Login_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Station_Login_Mode_ComboBoxEdit_LayoutControlItem.Text = "Station Login Mode"
        Me.Station_Login_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Login_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Station_Login_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Login_Mode_ComboBoxEdit_LayoutControlItem)
        Dim Item_3 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Logo_Mode_ComboBoxEdit)
        Item_3.Control = Me.Station_Logo_Mode_ComboBoxEdit
        Item_3.Name = "Item_3"
        Item_3.Text = "Station Logo Mode"
        Item_3.TextSize = New System.Drawing.Size(150, 20)
        Item_3.Location = New System.Drawing.Point(390, 150)
        Item_3.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_3)
        Dim Item_4 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Logout_Mode_ComboBoxEdit)
        Item_4.Control = Me.Station_Logout_Mode_ComboBoxEdit
        Item_4.Name = "Item_4"
        Item_4.Text = "Station Logout Mode"
        Item_4.TextSize = New System.Drawing.Size(150, 20)
        Item_4.Location = New System.Drawing.Point(0, 180)
        Item_4.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_4)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Main_View_ComboBoxEdit)
        Me.Station_Main_View_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Main_View_ComboBoxEdit
        Me.Station_Main_View_ComboBoxEdit_LayoutControlItem.Name = "Station_Main_View_ComboBoxEdit_LayoutControlItem"
        Me.Station_Main_View_ComboBoxEdit_LayoutControlItem.Text = "Station Main View"
        Me.Station_Main_View_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Main_View_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 180)
        Me.Station_Main_View_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Main_View_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Multi_User_ComboBoxEdit)
        Me.Station_Multi_User_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Multi_User_ComboBoxEdit
        Me.Station_Multi_User_ComboBoxEdit_LayoutControlItem.Name = "Station_Multi_User_ComboBoxEdit_LayoutControlItem"
        Me.Station_Multi_User_ComboBoxEdit_LayoutControlItem.Text = "Station Multi User"
        Me.Station_Multi_User_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Multi_User_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.Station_Multi_User_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Multi_User_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Order_Mode_ComboBoxEdit)
        Me.Station_Order_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Order_Mode_ComboBoxEdit
        Me.Station_Order_Mode_ComboBoxEdit_LayoutControlItem.Name = "Station_Order_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Station_Order_Mode_ComboBoxEdit_LayoutControlItem.Text = "Station Order Mode"
        Me.Station_Order_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Order_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 210)
        Me.Station_Order_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Order_Mode_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Screen_Protect_TimeSpanEdit)
        Me.Station_Screen_Protect_TimeSpanEdit_LayoutControlItem.Control = Me.Station_Screen_Protect_TimeSpanEdit
        Me.Station_Screen_Protect_TimeSpanEdit_LayoutControlItem.Name = "Station_Screen_Protect_TimeSpanEdit_LayoutControlItem"
        Me.Station_Screen_Protect_TimeSpanEdit_LayoutControlItem.Text = "Station Screen Protect"
        Me.Station_Screen_Protect_TimeSpanEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Screen_Protect_TimeSpanEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 240)
        Me.Station_Screen_Protect_TimeSpanEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Screen_Protect_TimeSpanEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Shift_ComboBoxEdit)
        Me.Station_Shift_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Shift_ComboBoxEdit
        Me.Station_Shift_ComboBoxEdit_LayoutControlItem.Name = "Station_Shift_ComboBoxEdit_LayoutControlItem"
        Me.Station_Shift_ComboBoxEdit_LayoutControlItem.Text = "Station Shift"
        Me.Station_Shift_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Shift_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 240)
        Me.Station_Shift_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Shift_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Start_Select_Device_ComboBoxEdit)
        Me.Station_Start_Select_Device_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Start_Select_Device_ComboBoxEdit
        Me.Station_Start_Select_Device_ComboBoxEdit_LayoutControlItem.Name = "Station_Start_Select_Device_ComboBoxEdit_LayoutControlItem"
        Me.Station_Start_Select_Device_ComboBoxEdit_LayoutControlItem.Text = "Station Start Select Device"
        Me.Station_Start_Select_Device_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Start_Select_Device_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 270)
        Me.Station_Start_Select_Device_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Start_Select_Device_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Start_Select_Mode_ComboBoxEdit)
        Me.Station_Start_Select_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Start_Select_Mode_ComboBoxEdit
        Me.Station_Start_Select_Mode_ComboBoxEdit_LayoutControlItem.Name = "Station_Start_Select_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Station_Start_Select_Mode_ComboBoxEdit_LayoutControlItem.Text = "Station Start Select Mode"
        Me.Station_Start_Select_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Start_Select_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 270)
        Me.Station_Start_Select_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Start_Select_Mode_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Startup_ComboBoxEdit)
        Me.Station_Startup_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Startup_ComboBoxEdit
        Me.Station_Startup_ComboBoxEdit_LayoutControlItem.Name = "Station_Startup_ComboBoxEdit_LayoutControlItem"
        Me.Station_Startup_ComboBoxEdit_LayoutControlItem.Text = "Station Startup"
        Me.Station_Startup_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Startup_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 300)
        Me.Station_Startup_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Startup_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Tower_Light_Device_ComboBoxEdit)
        Me.Station_Tower_Light_Device_ComboBoxEdit_LayoutControlItem.Control = Me.Station_Tower_Light_Device_ComboBoxEdit
        Me.Station_Tower_Light_Device_ComboBoxEdit_LayoutControlItem.Name = "Station_Tower_Light_Device_ComboBoxEdit_LayoutControlItem"
        Me.Station_Tower_Light_Device_ComboBoxEdit_LayoutControlItem.Text = "Station Tower Light Device"
        Me.Station_Tower_Light_Device_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Tower_Light_Device_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 300)
        Me.Station_Tower_Light_Device_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Tower_Light_Device_ComboBoxEdit_LayoutControlItem)
        Dim Item_5 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Tower_Light_Mode_ComboBoxEdit)
        Item_5.Control = Me.Station_Tower_Light_Mode_ComboBoxEdit
        Item_5.Name = "Item_5"
        Item_5.Text = "Station Tower Light Mode"
        Item_5.TextSize = New System.Drawing.Size(150, 20)
        Item_5.Location = New System.Drawing.Point(0, 330)
        Item_5.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_5)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_TroubleShooting_Mode_ComboBoxEdit)
        Me.Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Station_TroubleShooting_Mode_ComboBoxEdit
        Me.Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem.Name = "Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem.Text = "Station TroubleShooting Mode"
        Me.Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 330)
        Me.Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Settings_Path_ButtonEdit)
        Me.Station_Settings_Path_ButtonEdit_LayoutControlItem.Control = Me.Station_Settings_Path_ButtonEdit
        Me.Station_Settings_Path_ButtonEdit_LayoutControlItem.Name = "Station_Settings_Path_ButtonEdit_LayoutControlItem"
        Me.Station_Settings_Path_ButtonEdit_LayoutControlItem.Text = "Station Settings Path"
        Me.Station_Settings_Path_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Settings_Path_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 360)
        Me.Station_Settings_Path_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Settings_Path_ButtonEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Data_Path_ButtonEdit)
        Me.Station_Data_Path_ButtonEdit_LayoutControlItem.Control = Me.Station_Data_Path_ButtonEdit
        Me.Station_Data_Path_ButtonEdit_LayoutControlItem.Name = "Station_Data_Path_ButtonEdit_LayoutControlItem"
        Me.Station_Data_Path_ButtonEdit_LayoutControlItem.Text = "Station Data Path"
        Me.Station_Data_Path_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Data_Path_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 360)
        Me.Station_Data_Path_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Data_Path_ButtonEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Pic_Path_ButtonEdit)
        Me.Station_Pic_Path_ButtonEdit_LayoutControlItem.Control = Me.Station_Pic_Path_ButtonEdit
        Me.Station_Pic_Path_ButtonEdit_LayoutControlItem.Name = "Station_Pic_Path_ButtonEdit_LayoutControlItem"
        Me.Station_Pic_Path_ButtonEdit_LayoutControlItem.Text = "Station Pic Path"
        Me.Station_Pic_Path_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Pic_Path_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 390)
        Me.Station_Pic_Path_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Pic_Path_ButtonEdit_LayoutControlItem)
        Me.Station_Data_LayoutControl.Controls.Add(Me.Station_Log_Path_ButtonEdit)
        Me.Station_Log_Path_ButtonEdit_LayoutControlItem.Control = Me.Station_Log_Path_ButtonEdit
        Me.Station_Log_Path_ButtonEdit_LayoutControlItem.Name = "Station_Log_Path_ButtonEdit_LayoutControlItem"
        Me.Station_Log_Path_ButtonEdit_LayoutControlItem.Text = "Station Log Path"
        Me.Station_Log_Path_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(150, 20)
        Me.Station_Log_Path_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(390, 390)
        Me.Station_Log_Path_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Me.Station_Log_Path_ButtonEdit_LayoutControlItem)
        Dim Item_7 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.Barcode_Scanner_ComboBoxEdit)
        Item_7.Control = Me.Barcode_Scanner_ComboBoxEdit
        Item_7.Name = "Item_7"
        Item_7.Text = "Barcode Scanner"
        Item_7.TextSize = New System.Drawing.Size(150, 20)
        Item_7.Location = New System.Drawing.Point(390, 420)
        Item_7.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_7)
        Dim Item_8 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.Card_Reader_ComboBoxEdit)
        Item_8.Control = Me.Card_Reader_ComboBoxEdit
        Item_8.Name = "Item_8"
        Item_8.Text = "Card Reader"
        Item_8.TextSize = New System.Drawing.Size(150, 20)
        Item_8.Location = New System.Drawing.Point(0, 450)
        Item_8.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_8)
        Dim Item_9 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.IO_Box_ComboBoxEdit)
        Item_9.Control = Me.IO_Box_ComboBoxEdit
        Item_9.Name = "Item_9"
        Item_9.Text = "IO Box"
        Item_9.TextSize = New System.Drawing.Size(150, 20)
        Item_9.Location = New System.Drawing.Point(390, 450)
        Item_9.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_9)
        Dim Item_10 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.Tower_Light_ComboBoxEdit)
        Item_10.Control = Me.Tower_Light_ComboBoxEdit
        Item_10.Name = "Item_10"
        Item_10.Text = "Tower Light"
        Item_10.TextSize = New System.Drawing.Size(150, 20)
        Item_10.Location = New System.Drawing.Point(0, 480)
        Item_10.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_10)
        Dim Item_11 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.Card_Reader_Select_ComboBoxEdit)
        Item_11.Control = Me.Card_Reader_Select_ComboBoxEdit
        Item_11.Name = "Item_11"
        Item_11.Text = "Card Reader Select"
        Item_11.TextSize = New System.Drawing.Size(150, 20)
        Item_11.Location = New System.Drawing.Point(390, 480)
        Item_11.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_11)
        Dim Item_12 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.IO_Box_Read_SerialPort_ComboBoxEdit)
        Item_12.Control = Me.IO_Box_Read_SerialPort_ComboBoxEdit
        Item_12.Name = "Item_12"
        Item_12.Text = "IO Box Read SerialPort"
        Item_12.TextSize = New System.Drawing.Size(150, 20)
        Item_12.Location = New System.Drawing.Point(0, 510)
        Item_12.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_12)
        Dim Item_13 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Station_Data_LayoutControl.Controls.Add(Me.Tower_Light_Select_ComboBoxEdit)
        Item_13.Control = Me.Tower_Light_Select_ComboBoxEdit
        Item_13.Name = "Item_13"
        Item_13.Text = "Tower Light Select"
        Item_13.TextSize = New System.Drawing.Size(150, 20)
        Item_13.Location = New System.Drawing.Point(390, 510)
        Item_13.Size = New System.Drawing.Size(390, 30)
        Me.Station_Data_LayoutControlGroup.Items.Add(Item_13)
        Me.Hardware_Settings_GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Hardware_Settings_GroupControl.Name = "Hardware_Settings_GroupControl"
        Me.Hardware_Settings_GroupControl.Text = "Hardware"
        Me.Hardware_Settings_NavigationPage.Controls.Add(Me.Hardware_Settings_GroupControl)
        Me.Hardware_Data_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Hardware_Data_GridControl.Name = "Hardware_Data_GridControl"
        Me.Hardware_Settings_GroupControl.Controls.Add(Me.Hardware_Data_GridControl)
        Me.Hardware_Data_GridControl.MainView = Me.Hardware_Data_GridView
        Me.Hardware_Data_GridView.GridControl = Me.Hardware_Data_GridControl
        Me.Hardware_Data_GridView.Name = "Hardware_Data_GridView"
        Me.ID_GridColumn.FieldName = "Device_ID"
        Me.ID_GridColumn.Caption = "ID"
        Me.ID_GridColumn.Name = "ID_GridColumn"
        Me.ID_GridColumn.Visible = True
        Me.ID_GridColumn.VisibleIndex = 0
        Me.Hardware_Type_GridColumn.FieldName = "Device_Type"
        Me.Hardware_Type_GridColumn.Caption = "Settings Device Type"
        Me.Hardware_Type_GridColumn.Name = "Hardware_Type_GridColumn"
        Me.Hardware_Type_GridColumn.Visible = True
        Me.Hardware_Type_GridColumn.VisibleIndex = 1
        Me.Hardware_Name_GridColumn.FieldName = "Device_Name"
        Me.Hardware_Name_GridColumn.Caption = "Name"
        Me.Hardware_Name_GridColumn.Name = "Hardware_Name_GridColumn"
        Me.Hardware_Name_GridColumn.Visible = True
        Me.Hardware_Name_GridColumn.VisibleIndex = 2
        Me.Hardware_Data_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ID_GridColumn, Me.Hardware_Type_GridColumn, Me.Hardware_Name_GridColumn})
        ' Only the name is edited in the grid; a double-click on the ID or type opens the device window (Hardware_Data_GridView_DoubleClick).
        Me.ID_GridColumn.OptionsColumn.AllowEdit = False
        Me.Hardware_Type_GridColumn.OptionsColumn.AllowEdit = False
        Me.Hardware_Name_GridColumn.ColumnEdit = Me.Hardware_Name_RepositoryItemTextEdit
        Me.Pset_Settings_GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Settings_GroupControl.Name = "Pset_Settings_GroupControl"
        Me.Pset_Settings_GroupControl.Text = "Pset"
        Me.Pset_Settings_NavigationPage.Controls.Add(Me.Pset_Settings_GroupControl)
        Me.Pset_Data_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_Data_GridControl.Name = "Pset_Data_GridControl"
        Me.Pset_Settings_GroupControl.Controls.Add(Me.Pset_Data_GridControl)
        Me.Pset_Data_GridControl.MainView = Me.Pset_Data_GridView
        Me.Pset_Data_GridView.GridControl = Me.Pset_Data_GridControl
        Me.Pset_Data_GridView.Name = "Pset_Data_GridView"
        Me.Pset_ID_GridColumn.FieldName = "Pset_ID"
        Me.Pset_ID_GridColumn.Caption = "ID"
        Me.Pset_ID_GridColumn.Name = "Pset_ID_GridColumn"
        Me.Pset_ID_GridColumn.Visible = True
        Me.Pset_ID_GridColumn.VisibleIndex = 0
        Me.Pset_Type_GridColumn.FieldName = "Pset_Type"
        Me.Pset_Type_GridColumn.Caption = "Type"
        Me.Pset_Type_GridColumn.Name = "Pset_Type_GridColumn"
        Me.Pset_Type_GridColumn.Visible = True
        Me.Pset_Type_GridColumn.VisibleIndex = 1
        Me.Pset_Name_GridColumn.FieldName = "Pset_Name"
        Me.Pset_Name_GridColumn.Caption = "Name"
        Me.Pset_Name_GridColumn.Name = "Pset_Name_GridColumn"
        Me.Pset_Name_GridColumn.Visible = True
        Me.Pset_Name_GridColumn.VisibleIndex = 2
        ' Tag 2 marks the name column for Pset_Data_GridView_CellValueChanging, which keeps the old name.
        Me.Pset_Name_GridColumn.Tag = 2
        Me.Pset_Data_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Pset_ID_GridColumn, Me.Pset_Type_GridColumn, Me.Pset_Name_GridColumn})
        Me.User_Settings_GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.User_Settings_GroupControl.Name = "User_Settings_GroupControl"
        Me.User_Settings_GroupControl.Text = "User"
        Me.User_Settings_NavigationPage.Controls.Add(Me.User_Settings_GroupControl)
        Me.User_Data_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.User_Data_GridControl.Name = "User_Data_GridControl"
        Me.User_Settings_GroupControl.Controls.Add(Me.User_Data_GridControl)
        Me.User_Data_GridControl.MainView = Me.User_Data_GridView
        Me.User_Data_GridView.GridControl = Me.User_Data_GridControl
        Me.User_Data_GridView.Name = "User_Data_GridView"
        Me.UID_GridColumn.FieldName = "User_ID"
        Me.UID_GridColumn.Caption = "ID"
        Me.UID_GridColumn.Name = "UID_GridColumn"
        Me.UID_GridColumn.Visible = True
        Me.UID_GridColumn.VisibleIndex = 0
        Me.User_Name_GridColumn.FieldName = "User_Name"
        Me.User_Name_GridColumn.Caption = "Name"
        Me.User_Name_GridColumn.Name = "User_Name_GridColumn"
        Me.User_Name_GridColumn.Visible = True
        Me.User_Name_GridColumn.VisibleIndex = 1
        Me.User_Role_GridColumn.FieldName = "User_Role"
        Me.User_Role_GridColumn.Caption = "Role"
        Me.User_Role_GridColumn.Name = "User_Role_GridColumn"
        Me.User_Role_GridColumn.Visible = True
        Me.User_Role_GridColumn.VisibleIndex = 2
        Me.User_Data_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.UID_GridColumn, Me.User_Name_GridColumn, Me.User_Role_GridColumn})
        Me.Job_Settings_GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Job_Settings_GroupControl.Name = "Job_Settings_GroupControl"
        Me.Job_Settings_GroupControl.Text = "Job"
        Me.Job_Settings_NavigationPage.Controls.Add(Me.Job_Settings_GroupControl)
        Me.Job_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Job_Data_LayoutControl.Name = "Job_Data_LayoutControl"
        Me.Job_Settings_GroupControl.Controls.Add(Me.Job_Data_LayoutControl)
        Me.Job_Data_LayoutControl.Root = Me.Job_Data_LayoutControlGroup
        Me.Job_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Job_Data_LayoutControlGroup.TextVisible = False
        Me.Job_Overview_TreeList.Name = "Job_Overview_TreeList"
        Me.ID_TreeListColumn.FieldName = "UniqueIdentifier"
        Me.ID_TreeListColumn.Caption = "ID"
        Me.ID_TreeListColumn.Visible = True
        Me.ID_TreeListColumn.VisibleIndex = 0
        Me.Name_TreeListColumn.FieldName = "Description"
        Me.Name_TreeListColumn.Caption = "Name"
        Me.Name_TreeListColumn.Visible = True
        Me.Name_TreeListColumn.VisibleIndex = 1
        Me.Job_Overview_TreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.ID_TreeListColumn, Me.Name_TreeListColumn})
        Me.Job_Data_LayoutControl.Controls.Add(Me.Job_Overview_TreeList)
        Me.Job_Overview_TreeList_LayoutControlItem.Control = Me.Job_Overview_TreeList
        Me.Job_Overview_TreeList_LayoutControlItem.TextVisible = False
        Me.Job_Overview_TreeList_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Job_Overview_TreeList_LayoutControlItem.Size = New System.Drawing.Size(260, 560)
        Me.Job_Data_LayoutControlGroup.Items.Add(Me.Job_Overview_TreeList_LayoutControlItem)
        Me.Job_Data_LayoutControl.Controls.Add(Me.Job_Detail_NavigationFrame)
        Me.Job_Detail_Data_NavigationFrame_LayoutControlItem.Control = Me.Job_Detail_NavigationFrame
        Me.Job_Detail_Data_NavigationFrame_LayoutControlItem.TextVisible = False
        Me.Job_Detail_Data_NavigationFrame_LayoutControlItem.Location = New System.Drawing.Point(260, 0)
        Me.Job_Detail_Data_NavigationFrame_LayoutControlItem.Size = New System.Drawing.Size(640, 560)
        Me.Job_Data_LayoutControlGroup.Items.Add(Me.Job_Detail_Data_NavigationFrame_LayoutControlItem)
        Me.Job_Detail_NavigationFrame.Name = "Job_Detail_NavigationFrame"
        Me.Job_Detail_Data_NavigationPage.Name = "Job_Detail_Data_NavigationPage"
        Me.Step_Detail_Data_NavigationPage.Name = "Step_Detail_Data_NavigationPage"
        Me.Job_Empty_NavigationPage.Name = "Job_Empty_NavigationPage"
        Me.Job_Detail_NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.Job_Detail_Data_NavigationPage, Me.Step_Detail_Data_NavigationPage, Me.Job_Empty_NavigationPage})
        Me.Job_Detail_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Job_Detail_Data_LayoutControl.Name = "Job_Detail_Data_LayoutControl"
        Me.Job_Detail_Data_NavigationPage.Controls.Add(Me.Job_Detail_Data_LayoutControl)
        Me.Job_Detail_Data_LayoutControl.AutoScroll = True
        'Job_Detail_Data_LayoutControl
        Me.Job_Detail_Data_LayoutControl.Root = Me.Job_Detail_Data_LayoutControlGroup
        Me.Job_Detail_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Job_Detail_Data_LayoutControlGroup.TextVisible = False
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Name_TextEdit)
        Me.Job_Name_TextEdit_LayoutControlItem.Control = Me.Job_Name_TextEdit
        Me.Job_Name_TextEdit_LayoutControlItem.Name = "Job_Name_TextEdit_LayoutControlItem"
        Me.Job_Name_TextEdit_LayoutControlItem.Text = "Job Name"
        Me.Job_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Job_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Name_TextEdit_LayoutControlItem)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Step_Count_SpinEdit)
        Me.Job_Step_Count_SpinEdit_LayoutControlItem.Control = Me.Job_Step_Count_SpinEdit
        Me.Job_Step_Count_SpinEdit_LayoutControlItem.Name = "Job_Step_Count_SpinEdit_LayoutControlItem"
        Me.Job_Step_Count_SpinEdit_LayoutControlItem.Text = "Job Step Count"
        Me.Job_Step_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Step_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Job_Step_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Step_Count_SpinEdit_LayoutControlItem)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Cycle_Mode_ComboBoxEdit)
        Me.Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Cycle_Mode_ComboBoxEdit
        Me.Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem.Name = "Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem.Text = "Job Cycle Mode"
        Me.Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Type_ComboBoxEdit)
        Me.Job_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Type_ComboBoxEdit
        Me.Job_Type_ComboBoxEdit_LayoutControlItem.Name = "Job_Type_ComboBoxEdit_LayoutControlItem"
        Me.Job_Type_ComboBoxEdit_LayoutControlItem.Text = "Job Type"
        Me.Job_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Job_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Type_ComboBoxEdit_LayoutControlItem)
        Dim Item_14 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_End_Barcode_TextEdit)
        Item_14.Control = Me.Job_End_Barcode_TextEdit
        Item_14.Name = "Item_14"
        Item_14.Text = "Job End Barcode"
        Item_14.TextSize = New System.Drawing.Size(130, 20)
        Item_14.Location = New System.Drawing.Point(0, 120)
        Item_14.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Item_14)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Signal_Device_ComboBoxEdit)
        Me.Job_Signal_Device_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Signal_Device_ComboBoxEdit
        Me.Job_Signal_Device_ComboBoxEdit_LayoutControlItem.Name = "Job_Signal_Device_ComboBoxEdit_LayoutControlItem"
        Me.Job_Signal_Device_ComboBoxEdit_LayoutControlItem.Text = "Job Signal Device"
        Me.Job_Signal_Device_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Signal_Device_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Job_Signal_Device_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Signal_Device_ComboBoxEdit_LayoutControlItem)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Step_Start_ComboBoxEdit)
        Me.Job_Step_Start_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Step_Start_ComboBoxEdit
        Me.Job_Step_Start_ComboBoxEdit_LayoutControlItem.Name = "Job_Step_Start_ComboBoxEdit_LayoutControlItem"
        Me.Job_Step_Start_ComboBoxEdit_LayoutControlItem.Text = "Job Step Start"
        Me.Job_Step_Start_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Step_Start_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.Job_Step_Start_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Step_Start_ComboBoxEdit_LayoutControlItem)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Excel_Ouput_ComboBoxEdit)
        Me.Job_Excel_Ouput_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Excel_Ouput_ComboBoxEdit
        Me.Job_Excel_Ouput_ComboBoxEdit_LayoutControlItem.Name = "Job_Excel_Ouput_ComboBoxEdit_LayoutControlItem"
        Me.Job_Excel_Ouput_ComboBoxEdit_LayoutControlItem.Text = "Job Excel Ouput"
        Me.Job_Excel_Ouput_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Excel_Ouput_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 240)
        Me.Job_Excel_Ouput_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Excel_Ouput_ComboBoxEdit_LayoutControlItem)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_External_Abort_ComboBoxEdit)
        Me.Job_External_Abort_ComboBoxEdit_LayoutControlItem.Control = Me.Job_External_Abort_ComboBoxEdit
        Me.Job_External_Abort_ComboBoxEdit_LayoutControlItem.Name = "Job_External_Abort_ComboBoxEdit_LayoutControlItem"
        Me.Job_External_Abort_ComboBoxEdit_LayoutControlItem.Text = "Job External Abort"
        Me.Job_External_Abort_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_External_Abort_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 270)
        Me.Job_External_Abort_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_External_Abort_ComboBoxEdit_LayoutControlItem)
        Dim Item_16 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Data_Reserve_SpinEdit)
        Item_16.Control = Me.Job_Data_Reserve_SpinEdit
        Item_16.Name = "Item_16"
        Item_16.Text = "Job Data Reserve"
        Item_16.TextSize = New System.Drawing.Size(130, 20)
        Item_16.Location = New System.Drawing.Point(0, 300)
        Item_16.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Item_16)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Barcode_Settings_SimpleButton)
        Me.Job_Barcode_Settings_SimpleButton_LayoutControlItem.Control = Me.Job_Barcode_Settings_SimpleButton
        Me.Job_Barcode_Settings_SimpleButton_LayoutControlItem.Name = "Job_Barcode_Settings_SimpleButton_LayoutControlItem"
        Me.Job_Barcode_Settings_SimpleButton.Text = "Job Barcode Settings"
        Me.Job_Barcode_Settings_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Job_Barcode_Settings_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Settings_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 330)
        Me.Job_Barcode_Settings_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Barcode_Settings_SimpleButton_LayoutControlItem)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Barcode_Select_DropDownButton)
        Me.Job_Barcode_Select_DropDownButton_LayoutControlItem.Control = Me.Job_Barcode_Select_DropDownButton
        Me.Job_Barcode_Select_DropDownButton_LayoutControlItem.Name = "Job_Barcode_Select_DropDownButton_LayoutControlItem"
        Me.Job_Barcode_Select_DropDownButton.Text = "Job Barcode Select"
        Me.Job_Barcode_Select_DropDownButton_LayoutControlItem.TextVisible = False
        Me.Job_Barcode_Select_DropDownButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Select_DropDownButton_LayoutControlItem.Location = New System.Drawing.Point(0, 360)
        Me.Job_Barcode_Select_DropDownButton_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Barcode_Select_DropDownButton_LayoutControlItem)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Picture_Settings_SimpleButton)
        Me.Job_Picture_Settings_SimpleButton_LayoutControlItem.Control = Me.Job_Picture_Settings_SimpleButton
        Me.Job_Picture_Settings_SimpleButton_LayoutControlItem.Name = "Job_Picture_Settings_SimpleButton_LayoutControlItem"
        Me.Job_Picture_Settings_SimpleButton.Text = "Job Picture Settings"
        Me.Job_Picture_Settings_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Job_Picture_Settings_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Picture_Settings_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 390)
        Me.Job_Picture_Settings_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Picture_Settings_SimpleButton_LayoutControlItem)
        Me.Job_Detail_Data_LayoutControl.Controls.Add(Me.Job_Description_TextEdit)
        Me.Job_Description_TextEdit_LayoutControlItem.Control = Me.Job_Description_TextEdit
        Me.Job_Description_TextEdit_LayoutControlItem.Name = "Job_Description_TextEdit_LayoutControlItem"
        Me.Job_Description_TextEdit_LayoutControlItem.Text = "Job Description"
        Me.Job_Description_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Description_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 420)
        Me.Job_Description_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 80)
        Me.Job_Detail_Data_LayoutControlGroup.Items.Add(Me.Job_Description_TextEdit_LayoutControlItem)
        Me.Step_Detail_Data_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Step_Detail_Data_LayoutControl.Name = "Step_Detail_Data_LayoutControl"
        Me.Step_Detail_Data_NavigationPage.Controls.Add(Me.Step_Detail_Data_LayoutControl)
        Me.Step_Detail_Data_LayoutControl.AutoScroll = True
        'Step_Detail_Data_LayoutControl
        Me.Step_Detail_Data_LayoutControl.Root = Me.Step_Detail_Data_LayoutControlGroup
        Me.Step_Detail_Data_LayoutControlGroup.GroupBordersVisible = False
        Me.Step_Detail_Data_LayoutControlGroup.TextVisible = False
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Name_TextEdit)
        Me.Step_Name_TextEdit_LayoutControlItem.Control = Me.Step_Name_TextEdit
        Me.Step_Name_TextEdit_LayoutControlItem.Name = "Step_Name_TextEdit_LayoutControlItem"
        Me.Step_Name_TextEdit_LayoutControlItem.Text = "Step Name"
        Me.Step_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Step_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Step_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Me.Step_Name_TextEdit_LayoutControlItem)
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Choose_ButtonEdit)
        Me.Step_Choose_ButtonEdit_LayoutControlItem.Control = Me.Step_Choose_ButtonEdit
        Me.Step_Choose_ButtonEdit_LayoutControlItem.Name = "Step_Choose_ButtonEdit_LayoutControlItem"
        Me.Step_Choose_ButtonEdit_LayoutControlItem.Text = "Step Choose"
        Me.Step_Choose_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Step_Choose_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Step_Choose_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Me.Step_Choose_ButtonEdit_LayoutControlItem)
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Work_Time_TimeSpanEdit)
        Me.Step_Work_Time_TimeSpanEdit_LayoutControlItem.Control = Me.Step_Work_Time_TimeSpanEdit
        Me.Step_Work_Time_TimeSpanEdit_LayoutControlItem.Name = "Step_Work_Time_TimeSpanEdit_LayoutControlItem"
        Me.Step_Work_Time_TimeSpanEdit_LayoutControlItem.Text = "Step Work Time"
        Me.Step_Work_Time_TimeSpanEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Step_Work_Time_TimeSpanEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Step_Work_Time_TimeSpanEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Me.Step_Work_Time_TimeSpanEdit_LayoutControlItem)
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Over_Time_Action_ComboBoxEdit)
        Me.Step_Over_Time_Action_ComboBoxEdit_LayoutControlItem.Control = Me.Step_Over_Time_Action_ComboBoxEdit
        Me.Step_Over_Time_Action_ComboBoxEdit_LayoutControlItem.Name = "Step_Over_Time_Action_ComboBoxEdit_LayoutControlItem"
        Me.Step_Over_Time_Action_ComboBoxEdit_LayoutControlItem.Text = "Step Over Time Action"
        Me.Step_Over_Time_Action_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Step_Over_Time_Action_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.Step_Over_Time_Action_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Me.Step_Over_Time_Action_ComboBoxEdit_LayoutControlItem)
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Finish_Delay_TimeSpinEdit)
        Me.Step_Finish_Delay_TimeSpinEdit_LayoutControlItem.Control = Me.Step_Finish_Delay_TimeSpinEdit
        Me.Step_Finish_Delay_TimeSpinEdit_LayoutControlItem.Name = "Step_Finish_Delay_TimeSpinEdit_LayoutControlItem"
        Me.Step_Finish_Delay_TimeSpinEdit_LayoutControlItem.Text = "Step Finish Delay"
        Me.Step_Finish_Delay_TimeSpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Step_Finish_Delay_TimeSpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 240)
        Me.Step_Finish_Delay_TimeSpinEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Me.Step_Finish_Delay_TimeSpinEdit_LayoutControlItem)
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Data_Export_Signal_ComboBoxEdit)
        Me.Step_Data_Export_Signal_ComboBoxEdit_LayoutControlItem.Control = Me.Step_Data_Export_Signal_ComboBoxEdit
        Me.Step_Data_Export_Signal_ComboBoxEdit_LayoutControlItem.Name = "Step_Data_Export_Signal_ComboBoxEdit_LayoutControlItem"
        Me.Step_Data_Export_Signal_ComboBoxEdit_LayoutControlItem.Text = "Step Data Export Signal"
        Me.Step_Data_Export_Signal_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Step_Data_Export_Signal_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 270)
        Me.Step_Data_Export_Signal_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Me.Step_Data_Export_Signal_ComboBoxEdit_LayoutControlItem)
        Dim Item_22 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Signals_TextEdit)
        Item_22.Control = Me.Step_Signals_TextEdit
        Item_22.Name = "Item_22"
        Item_22.Text = "Step Signals"
        Item_22.TextSize = New System.Drawing.Size(130, 20)
        Item_22.Location = New System.Drawing.Point(0, 330)
        Item_22.Size = New System.Drawing.Size(600, 30)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Item_22)
        Dim Item_25 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Audio_ButtonEdit)
        Item_25.Control = Me.Step_Audio_ButtonEdit
        Item_25.Name = "Item_25"
        Item_25.Text = "Step Audio"
        Item_25.TextSize = New System.Drawing.Size(130, 20)
        Item_25.Location = New System.Drawing.Point(0, 420)
        Item_25.Size = New System.Drawing.Size(600, 30)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Item_25)
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Start_Signal_DropDownButton)
        Me.Step_Start_Signal_DropDownButton_LayoutControlItem.Control = Me.Step_Start_Signal_DropDownButton
        Me.Step_Start_Signal_DropDownButton_LayoutControlItem.Name = "Step_Start_Signal_DropDownButton_LayoutControlItem"
        Me.Step_Start_Signal_DropDownButton.Text = "Step Start Signal"
        Me.Step_Start_Signal_DropDownButton_LayoutControlItem.TextVisible = False
        Me.Step_Start_Signal_DropDownButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Step_Start_Signal_DropDownButton_LayoutControlItem.Location = New System.Drawing.Point(0, 450)
        Me.Step_Start_Signal_DropDownButton_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Me.Step_Start_Signal_DropDownButton_LayoutControlItem)
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Audio_Act_DropDownButton)
        Me.Step_Audio_Act_DropDownButton_LayoutControlItem.Control = Me.Step_Audio_Act_DropDownButton
        Me.Step_Audio_Act_DropDownButton_LayoutControlItem.Name = "Step_Audio_Act_DropDownButton_LayoutControlItem"
        Me.Step_Audio_Act_DropDownButton.Text = "Step Audio Act"
        Me.Step_Audio_Act_DropDownButton_LayoutControlItem.TextVisible = False
        Me.Step_Audio_Act_DropDownButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Step_Audio_Act_DropDownButton_LayoutControlItem.Location = New System.Drawing.Point(0, 480)
        Me.Step_Audio_Act_DropDownButton_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Me.Step_Audio_Act_DropDownButton_LayoutControlItem)
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Screen_Message_MemoEdit)
        Me.Step_Screen_Message_MemoEdit_LayoutControlItem.Control = Me.Step_Screen_Message_MemoEdit
        Me.Step_Screen_Message_MemoEdit_LayoutControlItem.Name = "Step_Screen_Message_MemoEdit_LayoutControlItem"
        Me.Step_Screen_Message_MemoEdit_LayoutControlItem.Text = "Step Screen Message"
        Me.Step_Screen_Message_MemoEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Step_Screen_Message_MemoEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 510)
        Me.Step_Screen_Message_MemoEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 80)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Me.Step_Screen_Message_MemoEdit_LayoutControlItem)
        Dim Item_26 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Step_Detail_Data_LayoutControl.Controls.Add(Me.Step_Choose_ListBoxControl)
        Item_26.Control = Me.Step_Choose_ListBoxControl
        Item_26.Name = "Item_26"
        Item_26.Text = "Step Choose"
        Item_26.TextSize = New System.Drawing.Size(130, 20)
        Item_26.Location = New System.Drawing.Point(0, 590)
        Item_26.Size = New System.Drawing.Size(600, 120)
        Me.Step_Detail_Data_LayoutControlGroup.Items.Add(Item_26)
        Me.Local_Database_Settings_GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Local_Database_Settings_GroupControl.Name = "Local_Database_Settings_GroupControl"
        Me.Local_Database_Settings_GroupControl.Text = "Local Database"
        Me.Local_Database_Settings_NavigationPage.Controls.Add(Me.Local_Database_Settings_GroupControl)
        Me.Local_Database_Settings_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Local_Database_Settings_LayoutControl.Name = "Local_Database_Settings_LayoutControl"
        Me.Local_Database_Settings_GroupControl.Controls.Add(Me.Local_Database_Settings_LayoutControl)
        'Local_Database_Settings_LayoutControl
        Me.Local_Database_Settings_LayoutControl.Root = Me.Local_Database_Settings_LayoutControlGroup
        Me.Local_Database_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Local_Database_Settings_LayoutControlGroup.TextVisible = False
        Me.Local_Database_Settings_LayoutControl.Controls.Add(Me.Local_Database_Type_ComboBoxEdit)
        Me.Local_Database_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Local_Database_Type_ComboBoxEdit
        Me.Local_Database_Type_ComboBoxEdit_LayoutControlItem.Name = "Local_Database_Type_ComboBoxEdit_LayoutControlItem"
        Me.Local_Database_Type_ComboBoxEdit_LayoutControlItem.Text = "Local Database Type"
        Me.Local_Database_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Local_Database_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Local_Database_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Local_Database_Settings_LayoutControlGroup.Items.Add(Me.Local_Database_Type_ComboBoxEdit_LayoutControlItem)
        Me.Local_Database_Settings_LayoutControl.Controls.Add(Me.Local_Database_Server_Address_ButtonEdit)
        Me.Local_Database_Server_Address_ButtonEdit_LayoutControlItem.Control = Me.Local_Database_Server_Address_ButtonEdit
        Me.Local_Database_Server_Address_ButtonEdit_LayoutControlItem.Name = "Local_Database_Server_Address_ButtonEdit_LayoutControlItem"
        Me.Local_Database_Server_Address_ButtonEdit_LayoutControlItem.Text = "Local Database Server Address"
        Me.Local_Database_Server_Address_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Local_Database_Server_Address_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Local_Database_Server_Address_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Local_Database_Settings_LayoutControlGroup.Items.Add(Me.Local_Database_Server_Address_ButtonEdit_LayoutControlItem)
        Me.Local_Database_Settings_LayoutControl.Controls.Add(Me.Local_Database_Name_TextEdit)
        Me.Local_Database_Name_TextEdit_LayoutControlItem.Control = Me.Local_Database_Name_TextEdit
        Me.Local_Database_Name_TextEdit_LayoutControlItem.Name = "Local_Database_Name_TextEdit_LayoutControlItem"
        Me.Local_Database_Name_TextEdit_LayoutControlItem.Text = "Local Database Name"
        Me.Local_Database_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Local_Database_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Local_Database_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Local_Database_Settings_LayoutControlGroup.Items.Add(Me.Local_Database_Name_TextEdit_LayoutControlItem)
        Me.Local_Database_Settings_LayoutControl.Controls.Add(Me.Local_Database_User_Name_TextEdit)
        Me.Local_Database_User_Name_TextEdit_LayoutControlItem.Control = Me.Local_Database_User_Name_TextEdit
        Me.Local_Database_User_Name_TextEdit_LayoutControlItem.Name = "Local_Database_User_Name_TextEdit_LayoutControlItem"
        Me.Local_Database_User_Name_TextEdit_LayoutControlItem.Text = "Local Database User Name"
        Me.Local_Database_User_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Local_Database_User_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Local_Database_User_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Local_Database_Settings_LayoutControlGroup.Items.Add(Me.Local_Database_User_Name_TextEdit_LayoutControlItem)
        Me.Local_Database_Settings_LayoutControl.Controls.Add(Me.Local_Database_Password_TextEdit)
        Me.Local_Database_Password_TextEdit_LayoutControlItem.Control = Me.Local_Database_Password_TextEdit
        Me.Local_Database_Password_TextEdit_LayoutControlItem.Name = "Local_Database_Password_TextEdit_LayoutControlItem"
        Me.Local_Database_Password_TextEdit_LayoutControlItem.Text = "Local Database Password"
        Me.Local_Database_Password_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Local_Database_Password_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Local_Database_Password_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Local_Database_Settings_LayoutControlGroup.Items.Add(Me.Local_Database_Password_TextEdit_LayoutControlItem)
        Me.Local_Database_Settings_LayoutControl.Controls.Add(Me.Local_Database_TableName_ComboBoxEdit)
        Me.Local_Database_TableName_ComboBoxEdit_LayoutControlItem.Control = Me.Local_Database_TableName_ComboBoxEdit
        Me.Local_Database_TableName_ComboBoxEdit_LayoutControlItem.Name = "Local_Database_TableName_ComboBoxEdit_LayoutControlItem"
        Me.Local_Database_TableName_ComboBoxEdit_LayoutControlItem.Text = "Local Database TableName"
        Me.Local_Database_TableName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Local_Database_TableName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Local_Database_TableName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Local_Database_Settings_LayoutControlGroup.Items.Add(Me.Local_Database_TableName_ComboBoxEdit_LayoutControlItem)
        Me.Remote_Database_Settings_GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Remote_Database_Settings_GroupControl.Name = "Remote_Database_Settings_GroupControl"
        Me.Remote_Database_Settings_GroupControl.Text = "Remote Database"
        Me.Remote_Database_Settings_NavigationPage.Controls.Add(Me.Remote_Database_Settings_GroupControl)
        Me.Remote_Database_Settings_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Remote_Database_Settings_LayoutControl.Name = "Remote_Database_Settings_LayoutControl"
        Me.Remote_Database_Settings_GroupControl.Controls.Add(Me.Remote_Database_Settings_LayoutControl)
        'Remote_Database_Settings_LayoutControl
        Me.Remote_Database_Settings_LayoutControl.Root = Me.Remote_Database_Settings_LayoutControlGroup
        Me.Remote_Database_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Remote_Database_Settings_LayoutControlGroup.TextVisible = False
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Database_Type_ComboBoxEdit)
        Me.Remote_Database_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Remote_Database_Type_ComboBoxEdit
        Me.Remote_Database_Type_ComboBoxEdit_LayoutControlItem.Name = "Remote_Database_Type_ComboBoxEdit_LayoutControlItem"
        Me.Remote_Database_Type_ComboBoxEdit_LayoutControlItem.Text = "Remote Database Type"
        Me.Remote_Database_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Database_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Remote_Database_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Database_Type_ComboBoxEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Database_Server_Address_TextEdit)
        Me.Remote_Database_Server_Address_TextEdit_LayoutControlItem.Control = Me.Remote_Database_Server_Address_TextEdit
        Me.Remote_Database_Server_Address_TextEdit_LayoutControlItem.Name = "Remote_Database_Server_Address_TextEdit_LayoutControlItem"
        Me.Remote_Database_Server_Address_TextEdit_LayoutControlItem.Text = "Remote Database Server Address"
        Me.Remote_Database_Server_Address_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Database_Server_Address_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Remote_Database_Server_Address_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Database_Server_Address_TextEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Database_Name_TextEdit)
        Me.Remote_Database_Name_TextEdit_LayoutControlItem.Control = Me.Remote_Database_Name_TextEdit
        Me.Remote_Database_Name_TextEdit_LayoutControlItem.Name = "Remote_Database_Name_TextEdit_LayoutControlItem"
        Me.Remote_Database_Name_TextEdit_LayoutControlItem.Text = "Remote Database Name"
        Me.Remote_Database_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Database_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Remote_Database_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Database_Name_TextEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Database_User_Name_TextEdit)
        Me.Remote_Database_User_Name_TextEdit_LayoutControlItem.Control = Me.Remote_Database_User_Name_TextEdit
        Me.Remote_Database_User_Name_TextEdit_LayoutControlItem.Name = "Remote_Database_User_Name_TextEdit_LayoutControlItem"
        Me.Remote_Database_User_Name_TextEdit_LayoutControlItem.Text = "Remote Database User Name"
        Me.Remote_Database_User_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Database_User_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Remote_Database_User_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Database_User_Name_TextEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Database_Password_TextEdit)
        Me.Remote_Database_Password_TextEdit_LayoutControlItem.Control = Me.Remote_Database_Password_TextEdit
        Me.Remote_Database_Password_TextEdit_LayoutControlItem.Name = "Remote_Database_Password_TextEdit_LayoutControlItem"
        Me.Remote_Database_Password_TextEdit_LayoutControlItem.Text = "Remote Database Password"
        Me.Remote_Database_Password_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Database_Password_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Remote_Database_Password_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Database_Password_TextEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Addition_Data1_TextEdit)
        Me.Remote_Addition_Data1_TextEdit_LayoutControlItem.Control = Me.Remote_Addition_Data1_TextEdit
        Me.Remote_Addition_Data1_TextEdit_LayoutControlItem.Name = "Remote_Addition_Data1_TextEdit_LayoutControlItem"
        Me.Remote_Addition_Data1_TextEdit_LayoutControlItem.Text = "Remote Addition Data1"
        Me.Remote_Addition_Data1_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Addition_Data1_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Remote_Addition_Data1_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Addition_Data1_TextEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Addition_Data2_TextEdit)
        Me.Remote_Addition_Data2_TextEdit_LayoutControlItem.Control = Me.Remote_Addition_Data2_TextEdit
        Me.Remote_Addition_Data2_TextEdit_LayoutControlItem.Name = "Remote_Addition_Data2_TextEdit_LayoutControlItem"
        Me.Remote_Addition_Data2_TextEdit_LayoutControlItem.Text = "Remote Addition Data2"
        Me.Remote_Addition_Data2_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Addition_Data2_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 180)
        Me.Remote_Addition_Data2_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Addition_Data2_TextEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Barcode_Substring_ComboBoxEdit)
        Me.Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.Control = Me.Remote_Barcode_Substring_ComboBoxEdit
        Me.Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.Name = "Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem"
        Me.Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.Text = "Remote Barcode Substring"
        Me.Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Barcode_Substring_Start_SpinEdit)
        Me.Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Control = Me.Remote_Barcode_Substring_Start_SpinEdit
        Me.Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Name = "Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem"
        Me.Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Text = "Remote Barcode Substring Start"
        Me.Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 240)
        Me.Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Barcode_Substring_Length_SpinEdit)
        Me.Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.Control = Me.Remote_Barcode_Substring_Length_SpinEdit
        Me.Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.Name = "Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem"
        Me.Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.Text = "Remote Barcode Substring Length"
        Me.Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 270)
        Me.Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Web_Address_TextEdit)
        Me.Remote_Web_Address_TextEdit_LayoutControlItem.Control = Me.Remote_Web_Address_TextEdit
        Me.Remote_Web_Address_TextEdit_LayoutControlItem.Name = "Remote_Web_Address_TextEdit_LayoutControlItem"
        Me.Remote_Web_Address_TextEdit_LayoutControlItem.Text = "Remote Web Address"
        Me.Remote_Web_Address_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Web_Address_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 300)
        Me.Remote_Web_Address_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Web_Address_TextEdit_LayoutControlItem)
        Me.Remote_Database_Settings_LayoutControl.Controls.Add(Me.Remote_Vision_Inspection_ComboBoxEdit)
        Me.Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Control = Me.Remote_Vision_Inspection_ComboBoxEdit
        Me.Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Name = "Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem"
        Me.Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Text = "Remote Vision Inspection"
        Me.Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 360)
        Me.Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(600, 30)
        Me.Remote_Database_Settings_LayoutControlGroup.Items.Add(Me.Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem)
        'Overview_NavigationPage
        Me.ComboBox_Job_NO.Name = "ComboBox_Job_NO"
        Me.ComboBox_Job_NO.Location = New System.Drawing.Point(10, 10)
        Me.ComboBox_Job_NO.Size = New System.Drawing.Size(400, 24)
        Me.Overview_NavigationPage.Controls.Add(Me.ComboBox_Job_NO)
        Me.ComboBox_Model.Name = "ComboBox_Model"
        Me.ComboBox_Model.Location = New System.Drawing.Point(10, 44)
        Me.ComboBox_Model.Size = New System.Drawing.Size(400, 24)
        Me.Overview_NavigationPage.Controls.Add(Me.ComboBox_Model)
        Me.CheckedListBoxControl1.Name = "CheckedListBoxControl1"
        Me.CheckedListBoxControl1.Location = New System.Drawing.Point(10, 78)
        Me.CheckedListBoxControl1.Size = New System.Drawing.Size(400, 300)
        Me.Overview_NavigationPage.Controls.Add(Me.CheckedListBoxControl1)
        'Add_Hardware_FlyoutPanel
        Me.Add_Hardware_FlyoutPanel.Name = "Add_Hardware_FlyoutPanel"
        Me.Add_Hardware_FlyoutPanel.OwnerControl = Me.NavigationFrame
        Me.Add_Hardware_FlyoutPanel.Size = New System.Drawing.Size(360, 220)
        Me.Add_Hardware_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Add_Hardware_LayoutControl.Name = "Add_Hardware_LayoutControl"
        Me.Add_Hardware_FlyoutPanel.Controls.Add(Me.Add_Hardware_LayoutControl)
        'Add_Hardware_LayoutControl
        Me.Add_Hardware_LayoutControl.Root = Me.Add_Hardware_Root
        Me.Add_Hardware_Root.GroupBordersVisible = False
        Me.Add_Hardware_Root.TextVisible = False
        ' The device types in the order of the Add_Hardware_Confirm cases (0 tool ... 11 audio).
        Me.Add_Hardware_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"Tool", "Barcode Scanner", "Card Reader", "IO Box", "Protocol Module", "位置模组", "Tower Light", "Measure Module", "Socket Tray", "ASD", "Vision", "播放器"})
        ' The Pset types in the order of Pset_Type (0 tightening ... 6 vision).
        Me.Add_Pset_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"Tightening", "Confirm", "Data Input", "Data Output", "IO", "Pick To Light", "Vision"})
        Me.Add_Hardware_LayoutControl.Controls.Add(Me.Add_Hardware_Type_ComboBoxEdit)
        Me.Add_Hardware_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Add_Hardware_Type_ComboBoxEdit
        Me.Add_Hardware_Type_ComboBoxEdit_LayoutControlItem.Name = "Add_Hardware_Type_ComboBoxEdit_LayoutControlItem"
        Me.Add_Hardware_Type_ComboBoxEdit_LayoutControlItem.Text = "Add Hardware Type"
        Me.Add_Hardware_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Hardware_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Add_Hardware_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Hardware_Root.Items.Add(Me.Add_Hardware_Type_ComboBoxEdit_LayoutControlItem)
        Me.Add_Hardware_LayoutControl.Controls.Add(Me.Add_Hardware_Name_TextEdit)
        Me.Add_Hardware_Name_TextEdit_LayoutControlItem.Control = Me.Add_Hardware_Name_TextEdit
        Me.Add_Hardware_Name_TextEdit_LayoutControlItem.Name = "Add_Hardware_Name_TextEdit_LayoutControlItem"
        Me.Add_Hardware_Name_TextEdit_LayoutControlItem.Text = "Add Hardware Name"
        Me.Add_Hardware_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Hardware_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Add_Hardware_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Hardware_Root.Items.Add(Me.Add_Hardware_Name_TextEdit_LayoutControlItem)
        Me.Add_Hardware_LayoutControl.Controls.Add(Me.Add_Hardware_Confirm_SimpleButton)
        Me.Add_Hardware_Confirm_SimpleButton_LayoutControlItem.Control = Me.Add_Hardware_Confirm_SimpleButton
        Me.Add_Hardware_Confirm_SimpleButton_LayoutControlItem.Name = "Add_Hardware_Confirm_SimpleButton_LayoutControlItem"
        Me.Add_Hardware_Confirm_SimpleButton.Text = "Confirm"
        Me.Add_Hardware_Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Add_Hardware_Confirm_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Hardware_Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Add_Hardware_Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Hardware_Root.Items.Add(Me.Add_Hardware_Confirm_SimpleButton_LayoutControlItem)
        Me.Add_Hardware_LayoutControl.Controls.Add(Me.Add_Hardware_Cancel_SimpleButton)
        Me.Add_Hardware_Cancel_SimpleButton_LayoutControlItem.Control = Me.Add_Hardware_Cancel_SimpleButton
        Me.Add_Hardware_Cancel_SimpleButton_LayoutControlItem.Name = "Add_Hardware_Cancel_SimpleButton_LayoutControlItem"
        Me.Add_Hardware_Cancel_SimpleButton.Text = "Cancel"
        Me.Add_Hardware_Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Add_Hardware_Cancel_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Hardware_Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 102)
        Me.Add_Hardware_Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Hardware_Root.Items.Add(Me.Add_Hardware_Cancel_SimpleButton_LayoutControlItem)
        'Add_Pset_FlyoutPanel
        Me.Add_Pset_FlyoutPanel.Name = "Add_Pset_FlyoutPanel"
        Me.Add_Pset_FlyoutPanel.OwnerControl = Me.NavigationFrame
        Me.Add_Pset_FlyoutPanel.Size = New System.Drawing.Size(360, 220)
        Me.Add_Pset_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Add_Pset_LayoutControl.Name = "Add_Pset_LayoutControl"
        Me.Add_Pset_FlyoutPanel.Controls.Add(Me.Add_Pset_LayoutControl)
        'Add_Pset_LayoutControl
        Me.Add_Pset_LayoutControl.Root = Me.Add_Pset_Root
        Me.Add_Pset_Root.GroupBordersVisible = False
        Me.Add_Pset_Root.TextVisible = False
        Me.Add_Pset_LayoutControl.Controls.Add(Me.Add_Pset_ID_ComboBoxEdit)
        Me.Add_Pset_ID_ComboBoxEdit_LayoutControlItem.Control = Me.Add_Pset_ID_ComboBoxEdit
        Me.Add_Pset_ID_ComboBoxEdit_LayoutControlItem.Name = "Add_Pset_ID_ComboBoxEdit_LayoutControlItem"
        Me.Add_Pset_ID_ComboBoxEdit_LayoutControlItem.Text = "Add Pset ID"
        Me.Add_Pset_ID_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Pset_ID_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Add_Pset_ID_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Pset_Root.Items.Add(Me.Add_Pset_ID_ComboBoxEdit_LayoutControlItem)
        Me.Add_Pset_LayoutControl.Controls.Add(Me.Add_Pset_Type_ComboBoxEdit)
        Me.Add_Pset_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Add_Pset_Type_ComboBoxEdit
        Me.Add_Pset_Type_ComboBoxEdit_LayoutControlItem.Name = "Add_Pset_Type_ComboBoxEdit_LayoutControlItem"
        Me.Add_Pset_Type_ComboBoxEdit_LayoutControlItem.Text = "Add Pset Type"
        Me.Add_Pset_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Pset_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Add_Pset_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Pset_Root.Items.Add(Me.Add_Pset_Type_ComboBoxEdit_LayoutControlItem)
        Me.Add_Pset_LayoutControl.Controls.Add(Me.Add_Pset_Name_TextEdit)
        Me.Add_Pset_Name_TextEdit_LayoutControlItem.Control = Me.Add_Pset_Name_TextEdit
        Me.Add_Pset_Name_TextEdit_LayoutControlItem.Name = "Add_Pset_Name_TextEdit_LayoutControlItem"
        Me.Add_Pset_Name_TextEdit_LayoutControlItem.Text = "Add Pset Name"
        Me.Add_Pset_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Pset_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Add_Pset_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Pset_Root.Items.Add(Me.Add_Pset_Name_TextEdit_LayoutControlItem)
        Me.Add_Pset_LayoutControl.Controls.Add(Me.Add_Pset_Confirm_SimpleButton)
        Me.Add_Pset_Confirm_SimpleButton_LayoutControlItem.Control = Me.Add_Pset_Confirm_SimpleButton
        Me.Add_Pset_Confirm_SimpleButton_LayoutControlItem.Name = "Add_Pset_Confirm_SimpleButton_LayoutControlItem"
        Me.Add_Pset_Confirm_SimpleButton.Text = "Confirm"
        Me.Add_Pset_Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Add_Pset_Confirm_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Pset_Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 102)
        Me.Add_Pset_Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Pset_Root.Items.Add(Me.Add_Pset_Confirm_SimpleButton_LayoutControlItem)
        Me.Add_Pset_LayoutControl.Controls.Add(Me.Add_Pset_Cancel_SimpleButton)
        Me.Add_Pset_Cancel_SimpleButton_LayoutControlItem.Control = Me.Add_Pset_Cancel_SimpleButton
        Me.Add_Pset_Cancel_SimpleButton_LayoutControlItem.Name = "Add_Pset_Cancel_SimpleButton_LayoutControlItem"
        Me.Add_Pset_Cancel_SimpleButton.Text = "Cancel"
        Me.Add_Pset_Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Add_Pset_Cancel_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Pset_Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 136)
        Me.Add_Pset_Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Pset_Root.Items.Add(Me.Add_Pset_Cancel_SimpleButton_LayoutControlItem)
        'Add_User_FlyoutPanel
        Me.Add_User_FlyoutPanel.Name = "Add_User_FlyoutPanel"
        Me.Add_User_FlyoutPanel.OwnerControl = Me.NavigationFrame
        Me.Add_User_FlyoutPanel.Size = New System.Drawing.Size(360, 220)
        Me.Add_User_FlyoutPanel_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Add_User_FlyoutPanel_LayoutControl.Name = "Add_User_FlyoutPanel_LayoutControl"
        Me.Add_User_FlyoutPanel.Controls.Add(Me.Add_User_FlyoutPanel_LayoutControl)
        'Add_User_FlyoutPanel_LayoutControl
        Me.Add_User_FlyoutPanel_LayoutControl.Root = Me.Add_User_FlyoutPanel_LayoutControlGroup
        Me.Add_User_FlyoutPanel_LayoutControlGroup.GroupBordersVisible = False
        Me.Add_User_FlyoutPanel_LayoutControlGroup.TextVisible = False
        Dim Item_28 As New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_User_FlyoutPanel_LayoutControl.Controls.Add(Me.User_ID_Entry)
        Item_28.Control = Me.User_ID_Entry
        Item_28.Name = "Item_28"
        Item_28.TextVisible = False
        Item_28.TextSize = New System.Drawing.Size(130, 20)
        Item_28.Location = New System.Drawing.Point(0, 0)
        Item_28.Size = New System.Drawing.Size(330, 34)
        Me.Add_User_FlyoutPanel_LayoutControlGroup.Items.Add(Item_28)
        Me.Add_User_FlyoutPanel_LayoutControl.Controls.Add(Me.Add_User_FlyoutPanel_User_Name_TextEdit)
        Me.Add_User_FlyoutPanel_User_Name_TextEdit_LayoutControlItem.Control = Me.Add_User_FlyoutPanel_User_Name_TextEdit
        Me.Add_User_FlyoutPanel_User_Name_TextEdit_LayoutControlItem.Name = "Add_User_FlyoutPanel_User_Name_TextEdit_LayoutControlItem"
        Me.Add_User_FlyoutPanel_User_Name_TextEdit_LayoutControlItem.Text = "Add User FlyoutPanel User Name"
        Me.Add_User_FlyoutPanel_User_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_User_FlyoutPanel_User_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Add_User_FlyoutPanel_User_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_User_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Add_User_FlyoutPanel_User_Name_TextEdit_LayoutControlItem)
        Me.Add_User_FlyoutPanel_LayoutControl.Controls.Add(Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit)
        Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit_LayoutControlItem.Control = Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit
        Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit_LayoutControlItem.Name = "Add_User_FlyoutPanel_User_Role_ComboBoxEdit_LayoutControlItem"
        Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit_LayoutControlItem.Text = "Add User FlyoutPanel User Role"
        Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_User_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit_LayoutControlItem)
        Me.Add_User_FlyoutPanel_LayoutControl.Controls.Add(Me.Add_User_FlyoutPanel_Confirm_SimpleButton)
        Me.Add_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.Control = Me.Add_User_FlyoutPanel_Confirm_SimpleButton
        Me.Add_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.Name = "Add_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem"
        Me.Add_User_FlyoutPanel_Confirm_SimpleButton.Text = "Confirm"
        Me.Add_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Add_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 102)
        Me.Add_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_User_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Add_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem)
        Me.Add_User_FlyoutPanel_LayoutControl.Controls.Add(Me.Add_User_FlyoutPanel_Cancel_SimpleButton)
        Me.Add_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.Control = Me.Add_User_FlyoutPanel_Cancel_SimpleButton
        Me.Add_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.Name = "Add_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem"
        Me.Add_User_FlyoutPanel_Cancel_SimpleButton.Text = "Cancel"
        Me.Add_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Add_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 136)
        Me.Add_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_User_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Add_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem)
        'Delete_User_FlyoutPanel
        Me.Delete_User_FlyoutPanel.Name = "Delete_User_FlyoutPanel"
        Me.Delete_User_FlyoutPanel.OwnerControl = Me.NavigationFrame
        Me.Delete_User_FlyoutPanel.Size = New System.Drawing.Size(360, 220)
        Me.Delete_User_FlyoutPanel_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Delete_User_FlyoutPanel_LayoutControl.Name = "Delete_User_FlyoutPanel_LayoutControl"
        Me.Delete_User_FlyoutPanel.Controls.Add(Me.Delete_User_FlyoutPanel_LayoutControl)
        'Delete_User_FlyoutPanel_LayoutControl
        Me.Delete_User_FlyoutPanel_LayoutControl.Root = Me.Delete_User_FlyoutPanel_LayoutControlGroup
        Me.Delete_User_FlyoutPanel_LayoutControlGroup.GroupBordersVisible = False
        Me.Delete_User_FlyoutPanel_LayoutControlGroup.TextVisible = False
        Me.Delete_User_FlyoutPanel_LayoutControl.Controls.Add(Me.Delete_User_FlyoutPanel_Confirm_SimpleButton)
        Me.Delete_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.Control = Me.Delete_User_FlyoutPanel_Confirm_SimpleButton
        Me.Delete_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.Name = "Delete_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem"
        Me.Delete_User_FlyoutPanel_Confirm_SimpleButton.Text = "Confirm"
        Me.Delete_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Delete_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Delete_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Delete_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Delete_User_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Delete_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem)
        Me.Delete_User_FlyoutPanel_LayoutControl.Controls.Add(Me.Delete_User_FlyoutPanel_Cancel_SimpleButton)
        Me.Delete_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.Control = Me.Delete_User_FlyoutPanel_Cancel_SimpleButton
        Me.Delete_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.Name = "Delete_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem"
        Me.Delete_User_FlyoutPanel_Cancel_SimpleButton.Text = "Cancel"
        Me.Delete_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Delete_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Delete_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Delete_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Delete_User_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Delete_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem)
        'Add_Job_FlyoutPanel
        Me.Add_Job_FlyoutPanel.Name = "Add_Job_FlyoutPanel"
        Me.Add_Job_FlyoutPanel.OwnerControl = Me.NavigationFrame
        Me.Add_Job_FlyoutPanel.Size = New System.Drawing.Size(360, 220)
        Me.Add_Job_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Add_Job_LayoutControl.Name = "Add_Job_LayoutControl"
        Me.Add_Job_FlyoutPanel.Controls.Add(Me.Add_Job_LayoutControl)
        'Add_Job_LayoutControl
        Me.Add_Job_LayoutControl.Root = Me.Add_Job_Root
        Me.Add_Job_Root.GroupBordersVisible = False
        Me.Add_Job_Root.TextVisible = False
        Me.Add_Job_LayoutControl.Controls.Add(Me.Add_Job_ID_ComboBoxEdit)
        Me.Add_Job_ID_ComboBoxEdit_LayoutControlItem.Control = Me.Add_Job_ID_ComboBoxEdit
        Me.Add_Job_ID_ComboBoxEdit_LayoutControlItem.Name = "Add_Job_ID_ComboBoxEdit_LayoutControlItem"
        Me.Add_Job_ID_ComboBoxEdit_LayoutControlItem.Text = "Add Job ID"
        Me.Add_Job_ID_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Job_ID_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Add_Job_ID_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Job_Root.Items.Add(Me.Add_Job_ID_ComboBoxEdit_LayoutControlItem)
        Me.Add_Job_LayoutControl.Controls.Add(Me.Add_Job_Name_TextEdit)
        Me.Add_Job_Name_TextEdit_LayoutControlItem.Control = Me.Add_Job_Name_TextEdit
        Me.Add_Job_Name_TextEdit_LayoutControlItem.Name = "Add_Job_Name_TextEdit_LayoutControlItem"
        Me.Add_Job_Name_TextEdit_LayoutControlItem.Text = "Add Job Name"
        Me.Add_Job_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Job_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Add_Job_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Job_Root.Items.Add(Me.Add_Job_Name_TextEdit_LayoutControlItem)
        Me.Add_Job_LayoutControl.Controls.Add(Me.Add_Job_Confirm_SimpleButton)
        Me.Add_Job_Confirm_SimpleButton_LayoutControlItem.Control = Me.Add_Job_Confirm_SimpleButton
        Me.Add_Job_Confirm_SimpleButton_LayoutControlItem.Name = "Add_Job_Confirm_SimpleButton_LayoutControlItem"
        Me.Add_Job_Confirm_SimpleButton.Text = "Confirm"
        Me.Add_Job_Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Add_Job_Confirm_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Job_Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Add_Job_Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Job_Root.Items.Add(Me.Add_Job_Confirm_SimpleButton_LayoutControlItem)
        Me.Add_Job_LayoutControl.Controls.Add(Me.Add_Job_Cancel_SimpleButton)
        Me.Add_Job_Cancel_SimpleButton_LayoutControlItem.Control = Me.Add_Job_Cancel_SimpleButton
        Me.Add_Job_Cancel_SimpleButton_LayoutControlItem.Name = "Add_Job_Cancel_SimpleButton_LayoutControlItem"
        Me.Add_Job_Cancel_SimpleButton.Text = "Cancel"
        Me.Add_Job_Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Add_Job_Cancel_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Add_Job_Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 102)
        Me.Add_Job_Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Add_Job_Root.Items.Add(Me.Add_Job_Cancel_SimpleButton_LayoutControlItem)
        'Copy_Pset_FlyoutPanel
        Me.Copy_Pset_FlyoutPanel.Name = "Copy_Pset_FlyoutPanel"
        Me.Copy_Pset_FlyoutPanel.OwnerControl = Me.NavigationFrame
        Me.Copy_Pset_FlyoutPanel.Size = New System.Drawing.Size(360, 220)
        Me.Copy_Pset_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Copy_Pset_LayoutControl.Name = "Copy_Pset_LayoutControl"
        Me.Copy_Pset_FlyoutPanel.Controls.Add(Me.Copy_Pset_LayoutControl)
        'Copy_Pset_LayoutControl
        Me.Copy_Pset_LayoutControl.Root = Me.Copy_Pset_Root
        Me.Copy_Pset_Root.GroupBordersVisible = False
        Me.Copy_Pset_Root.TextVisible = False
        Me.Copy_Pset_LayoutControl.Controls.Add(Me.Copy_Pset_ID_ComboBoxEdit)
        Me.Copy_Pset_ID_ComboBoxEdit_LayoutControlItem.Control = Me.Copy_Pset_ID_ComboBoxEdit
        Me.Copy_Pset_ID_ComboBoxEdit_LayoutControlItem.Name = "Copy_Pset_ID_ComboBoxEdit_LayoutControlItem"
        Me.Copy_Pset_ID_ComboBoxEdit_LayoutControlItem.Text = "Copy Pset ID"
        Me.Copy_Pset_ID_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Copy_Pset_ID_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Copy_Pset_ID_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Copy_Pset_Root.Items.Add(Me.Copy_Pset_ID_ComboBoxEdit_LayoutControlItem)
        Me.Copy_Pset_LayoutControl.Controls.Add(Me.Copy_Pset_Name_TextEdit)
        Me.Copy_Pset_Name_TextEdit_LayoutControlItem.Control = Me.Copy_Pset_Name_TextEdit
        Me.Copy_Pset_Name_TextEdit_LayoutControlItem.Name = "Copy_Pset_Name_TextEdit_LayoutControlItem"
        Me.Copy_Pset_Name_TextEdit_LayoutControlItem.Text = "Copy Pset Name"
        Me.Copy_Pset_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Copy_Pset_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Copy_Pset_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Copy_Pset_Root.Items.Add(Me.Copy_Pset_Name_TextEdit_LayoutControlItem)
        Me.Copy_Pset_LayoutControl.Controls.Add(Me.Copy_Pset_Confirm_SimpleButton)
        Me.Copy_Pset_Confirm_SimpleButton_LayoutControlItem.Control = Me.Copy_Pset_Confirm_SimpleButton
        Me.Copy_Pset_Confirm_SimpleButton_LayoutControlItem.Name = "Copy_Pset_Confirm_SimpleButton_LayoutControlItem"
        Me.Copy_Pset_Confirm_SimpleButton.Text = "Confirm"
        Me.Copy_Pset_Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Copy_Pset_Confirm_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Copy_Pset_Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Copy_Pset_Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Copy_Pset_Root.Items.Add(Me.Copy_Pset_Confirm_SimpleButton_LayoutControlItem)
        Me.Copy_Pset_LayoutControl.Controls.Add(Me.Copy_Pset_Cancel_SimpleButton)
        Me.Copy_Pset_Cancel_SimpleButton_LayoutControlItem.Control = Me.Copy_Pset_Cancel_SimpleButton
        Me.Copy_Pset_Cancel_SimpleButton_LayoutControlItem.Name = "Copy_Pset_Cancel_SimpleButton_LayoutControlItem"
        Me.Copy_Pset_Cancel_SimpleButton.Text = "Cancel"
        Me.Copy_Pset_Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Copy_Pset_Cancel_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Copy_Pset_Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 102)
        Me.Copy_Pset_Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Copy_Pset_Root.Items.Add(Me.Copy_Pset_Cancel_SimpleButton_LayoutControlItem)
        'Copy_Job_FlyoutPanel
        Me.Copy_Job_FlyoutPanel.Name = "Copy_Job_FlyoutPanel"
        Me.Copy_Job_FlyoutPanel.OwnerControl = Me.NavigationFrame
        Me.Copy_Job_FlyoutPanel.Size = New System.Drawing.Size(360, 220)
        Me.Copy_Job_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Copy_Job_LayoutControl.Name = "Copy_Job_LayoutControl"
        Me.Copy_Job_FlyoutPanel.Controls.Add(Me.Copy_Job_LayoutControl)
        'Copy_Job_LayoutControl
        Me.Copy_Job_LayoutControl.Root = Me.Copy_Job_Root
        Me.Copy_Job_Root.GroupBordersVisible = False
        Me.Copy_Job_Root.TextVisible = False
        Me.Copy_Job_LayoutControl.Controls.Add(Me.Copy_Job_ID_ComboBoxEdit)
        Me.Copy_Job_ID_ComboBoxEdit_LayoutControlItem.Control = Me.Copy_Job_ID_ComboBoxEdit
        Me.Copy_Job_ID_ComboBoxEdit_LayoutControlItem.Name = "Copy_Job_ID_ComboBoxEdit_LayoutControlItem"
        Me.Copy_Job_ID_ComboBoxEdit_LayoutControlItem.Text = "Copy Job ID"
        Me.Copy_Job_ID_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Copy_Job_ID_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Copy_Job_ID_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Copy_Job_Root.Items.Add(Me.Copy_Job_ID_ComboBoxEdit_LayoutControlItem)
        Me.Copy_Job_LayoutControl.Controls.Add(Me.Copy_Job_Name_TextEdit)
        Me.Copy_Job_Name_TextEdit_LayoutControlItem.Control = Me.Copy_Job_Name_TextEdit
        Me.Copy_Job_Name_TextEdit_LayoutControlItem.Name = "Copy_Job_Name_TextEdit_LayoutControlItem"
        Me.Copy_Job_Name_TextEdit_LayoutControlItem.Text = "Copy Job Name"
        Me.Copy_Job_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Copy_Job_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Copy_Job_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Copy_Job_Root.Items.Add(Me.Copy_Job_Name_TextEdit_LayoutControlItem)
        Me.Copy_Job_LayoutControl.Controls.Add(Me.Copy_Job_Confirm_SimpleButton)
        Me.Copy_Job_Confirm_SimpleButton_LayoutControlItem.Control = Me.Copy_Job_Confirm_SimpleButton
        Me.Copy_Job_Confirm_SimpleButton_LayoutControlItem.Name = "Copy_Job_Confirm_SimpleButton_LayoutControlItem"
        Me.Copy_Job_Confirm_SimpleButton.Text = "Confirm"
        Me.Copy_Job_Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Copy_Job_Confirm_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Copy_Job_Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Copy_Job_Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Copy_Job_Root.Items.Add(Me.Copy_Job_Confirm_SimpleButton_LayoutControlItem)
        Me.Copy_Job_LayoutControl.Controls.Add(Me.Copy_Job_Cancel_SimpleButton)
        Me.Copy_Job_Cancel_SimpleButton_LayoutControlItem.Control = Me.Copy_Job_Cancel_SimpleButton
        Me.Copy_Job_Cancel_SimpleButton_LayoutControlItem.Name = "Copy_Job_Cancel_SimpleButton_LayoutControlItem"
        Me.Copy_Job_Cancel_SimpleButton.Text = "Cancel"
        Me.Copy_Job_Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Copy_Job_Cancel_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Copy_Job_Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 102)
        Me.Copy_Job_Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 34)
        Me.Copy_Job_Root.Items.Add(Me.Copy_Job_Cancel_SimpleButton_LayoutControlItem)
        Me.Delete_User_FlyoutPanel_SimpleLabelItem.Location = New System.Drawing.Point(0, 68)
        Me.Delete_User_FlyoutPanel_SimpleLabelItem.Size = New System.Drawing.Size(330, 30)
        Me.Delete_User_FlyoutPanel_LayoutControlGroup.Items.Add(Me.Delete_User_FlyoutPanel_SimpleLabelItem)
        Me.Save_Status_FlyoutPanel.Name = "Save_Status_FlyoutPanel"
        Me.Save_Status_FlyoutPanel.OwnerControl = Me.NavigationFrame
        Me.Save_Status_FlyoutPanel.Size = New System.Drawing.Size(360, 80)
        Me.Save_Status_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Save_Status_LabelControl.Name = "Save_Status_LabelControl"
        Me.Save_Status_FlyoutPanel.Controls.Add(Me.Save_Status_LabelControl)
        Me.Pset_List_Select_FlyoutPanel.Name = "Pset_List_Select_FlyoutPanel"
        Me.Pset_List_Select_FlyoutPanel.OwnerControl = Me.NavigationFrame
        Me.Pset_List_Select_FlyoutPanel.Size = New System.Drawing.Size(360, 320)
        Me.Pset_List_Select_CheckedListBoxControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pset_List_Select_CheckedListBoxControl.Name = "Pset_List_Select_CheckedListBoxControl"
        Me.Pset_List_Select_FlyoutPanel.Controls.Add(Me.Pset_List_Select_CheckedListBoxControl)
        'Job_Barcode_Settings_PopupControlContainer
        Me.Job_Barcode_Settings_PopupControlContainer.Name = "Job_Barcode_Settings_PopupControlContainer"
        Me.Job_Barcode_Settings_PopupControlContainer.Size = New System.Drawing.Size(900, 470)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Name = "Job_Barcode_Settings_PopupControlContainer_LayoutControl"
        Me.Job_Barcode_Settings_PopupControlContainer.Controls.Add(Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl)
        'Job_Barcode_Settings_PopupControlContainer_LayoutControl
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Root = Me.Job_Barcode_Settings_PopupControlContainer_Root
        Me.Job_Barcode_Settings_PopupControlContainer_Root.GroupBordersVisible = False
        Me.Job_Barcode_Settings_PopupControlContainer_Root.TextVisible = False
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Scan_Count_SpinEdit)
        Me.Job_Barcode_Scan_Count_SpinEdit_LayoutControlItem.Control = Me.Job_Barcode_Scan_Count_SpinEdit
        Me.Job_Barcode_Scan_Count_SpinEdit_LayoutControlItem.Text = "Scan Count"
        Me.Job_Barcode_Scan_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Scan_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Job_Barcode_Scan_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Scan_Count_SpinEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Identification_Code_ComboBoxEdit)
        Me.Job_Identification_Code_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Identification_Code_ComboBoxEdit
        Me.Job_Identification_Code_ComboBoxEdit_LayoutControlItem.Text = "Job Identification Code"
        Me.Job_Identification_Code_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Identification_Code_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 0)
        Me.Job_Identification_Code_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Identification_Code_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Identification_Code_Store_ComboBoxEdit)
        Me.Job_Identification_Code_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Identification_Code_Store_ComboBoxEdit
        Me.Job_Identification_Code_Store_ComboBoxEdit_LayoutControlItem.Text = "Job Identification Code Store"
        Me.Job_Identification_Code_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Identification_Code_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 0)
        Me.Job_Identification_Code_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Identification_Code_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection1_ComboBoxEdit)
        Me.Job_Barcode_Selection1_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection1_ComboBoxEdit
        Me.Job_Barcode_Selection1_ComboBoxEdit_LayoutControlItem.Text = "Selection1"
        Me.Job_Barcode_Selection1_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection1_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Job_Barcode_Selection1_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection1_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection1_Store_ComboBoxEdit)
        Me.Job_Barcode_Selection1_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection1_Store_ComboBoxEdit
        Me.Job_Barcode_Selection1_Store_ComboBoxEdit_LayoutControlItem.Text = "Selection1 Store"
        Me.Job_Barcode_Selection1_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection1_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 34)
        Me.Job_Barcode_Selection1_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection1_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection1_Desc_TextEdit)
        Me.Job_Barcode_Selection1_Desc_TextEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection1_Desc_TextEdit
        Me.Job_Barcode_Selection1_Desc_TextEdit_LayoutControlItem.Text = "Selection1 Desc"
        Me.Job_Barcode_Selection1_Desc_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection1_Desc_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 34)
        Me.Job_Barcode_Selection1_Desc_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection1_Desc_TextEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection2_ComboBoxEdit)
        Me.Job_Barcode_Selection2_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection2_ComboBoxEdit
        Me.Job_Barcode_Selection2_ComboBoxEdit_LayoutControlItem.Text = "Selection2"
        Me.Job_Barcode_Selection2_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection2_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Job_Barcode_Selection2_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection2_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection2_Store_ComboBoxEdit)
        Me.Job_Barcode_Selection2_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection2_Store_ComboBoxEdit
        Me.Job_Barcode_Selection2_Store_ComboBoxEdit_LayoutControlItem.Text = "Selection2 Store"
        Me.Job_Barcode_Selection2_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection2_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 68)
        Me.Job_Barcode_Selection2_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection2_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection2_Desc_TextEdit)
        Me.Job_Barcode_Selection2_Desc_TextEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection2_Desc_TextEdit
        Me.Job_Barcode_Selection2_Desc_TextEdit_LayoutControlItem.Text = "Selection2 Desc"
        Me.Job_Barcode_Selection2_Desc_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection2_Desc_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 68)
        Me.Job_Barcode_Selection2_Desc_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection2_Desc_TextEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection3_ComboBoxEdit)
        Me.Job_Barcode_Selection3_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection3_ComboBoxEdit
        Me.Job_Barcode_Selection3_ComboBoxEdit_LayoutControlItem.Text = "Selection3"
        Me.Job_Barcode_Selection3_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection3_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 102)
        Me.Job_Barcode_Selection3_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection3_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection3_Store_ComboBoxEdit)
        Me.Job_Barcode_Selection3_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection3_Store_ComboBoxEdit
        Me.Job_Barcode_Selection3_Store_ComboBoxEdit_LayoutControlItem.Text = "Selection3 Store"
        Me.Job_Barcode_Selection3_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection3_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 102)
        Me.Job_Barcode_Selection3_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection3_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection3_Desc_TextEdit)
        Me.Job_Barcode_Selection3_Desc_TextEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection3_Desc_TextEdit
        Me.Job_Barcode_Selection3_Desc_TextEdit_LayoutControlItem.Text = "Selection3 Desc"
        Me.Job_Barcode_Selection3_Desc_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection3_Desc_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 102)
        Me.Job_Barcode_Selection3_Desc_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection3_Desc_TextEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection4_ComboBoxEdit)
        Me.Job_Barcode_Selection4_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection4_ComboBoxEdit
        Me.Job_Barcode_Selection4_ComboBoxEdit_LayoutControlItem.Text = "Selection4"
        Me.Job_Barcode_Selection4_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection4_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 136)
        Me.Job_Barcode_Selection4_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection4_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection4_Store_ComboBoxEdit)
        Me.Job_Barcode_Selection4_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection4_Store_ComboBoxEdit
        Me.Job_Barcode_Selection4_Store_ComboBoxEdit_LayoutControlItem.Text = "Selection4 Store"
        Me.Job_Barcode_Selection4_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection4_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 136)
        Me.Job_Barcode_Selection4_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection4_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection4_Desc_TextEdit)
        Me.Job_Barcode_Selection4_Desc_TextEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection4_Desc_TextEdit
        Me.Job_Barcode_Selection4_Desc_TextEdit_LayoutControlItem.Text = "Selection4 Desc"
        Me.Job_Barcode_Selection4_Desc_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection4_Desc_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 136)
        Me.Job_Barcode_Selection4_Desc_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection4_Desc_TextEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection5_ComboBoxEdit)
        Me.Job_Barcode_Selection5_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection5_ComboBoxEdit
        Me.Job_Barcode_Selection5_ComboBoxEdit_LayoutControlItem.Text = "Selection5"
        Me.Job_Barcode_Selection5_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection5_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 170)
        Me.Job_Barcode_Selection5_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection5_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection5_Store_ComboBoxEdit)
        Me.Job_Barcode_Selection5_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection5_Store_ComboBoxEdit
        Me.Job_Barcode_Selection5_Store_ComboBoxEdit_LayoutControlItem.Text = "Selection5 Store"
        Me.Job_Barcode_Selection5_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection5_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 170)
        Me.Job_Barcode_Selection5_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection5_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection5_Desc_TextEdit)
        Me.Job_Barcode_Selection5_Desc_TextEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection5_Desc_TextEdit
        Me.Job_Barcode_Selection5_Desc_TextEdit_LayoutControlItem.Text = "Selection5 Desc"
        Me.Job_Barcode_Selection5_Desc_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection5_Desc_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 170)
        Me.Job_Barcode_Selection5_Desc_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection5_Desc_TextEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection6_ComboBoxEdit)
        Me.Job_Barcode_Selection6_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection6_ComboBoxEdit
        Me.Job_Barcode_Selection6_ComboBoxEdit_LayoutControlItem.Text = "Selection6"
        Me.Job_Barcode_Selection6_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection6_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 204)
        Me.Job_Barcode_Selection6_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection6_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection6_Store_ComboBoxEdit)
        Me.Job_Barcode_Selection6_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection6_Store_ComboBoxEdit
        Me.Job_Barcode_Selection6_Store_ComboBoxEdit_LayoutControlItem.Text = "Selection6 Store"
        Me.Job_Barcode_Selection6_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection6_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 204)
        Me.Job_Barcode_Selection6_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection6_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection6_Desc_TextEdit)
        Me.Job_Barcode_Selection6_Desc_TextEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection6_Desc_TextEdit
        Me.Job_Barcode_Selection6_Desc_TextEdit_LayoutControlItem.Text = "Selection6 Desc"
        Me.Job_Barcode_Selection6_Desc_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection6_Desc_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 204)
        Me.Job_Barcode_Selection6_Desc_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection6_Desc_TextEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection7_ComboBoxEdit)
        Me.Job_Barcode_Selection7_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection7_ComboBoxEdit
        Me.Job_Barcode_Selection7_ComboBoxEdit_LayoutControlItem.Text = "Selection7"
        Me.Job_Barcode_Selection7_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection7_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 238)
        Me.Job_Barcode_Selection7_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection7_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection7_Store_ComboBoxEdit)
        Me.Job_Barcode_Selection7_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection7_Store_ComboBoxEdit
        Me.Job_Barcode_Selection7_Store_ComboBoxEdit_LayoutControlItem.Text = "Selection7 Store"
        Me.Job_Barcode_Selection7_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection7_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 238)
        Me.Job_Barcode_Selection7_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection7_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection7_Desc_TextEdit)
        Me.Job_Barcode_Selection7_Desc_TextEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection7_Desc_TextEdit
        Me.Job_Barcode_Selection7_Desc_TextEdit_LayoutControlItem.Text = "Selection7 Desc"
        Me.Job_Barcode_Selection7_Desc_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection7_Desc_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 238)
        Me.Job_Barcode_Selection7_Desc_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection7_Desc_TextEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection8_ComboBoxEdit)
        Me.Job_Barcode_Selection8_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection8_ComboBoxEdit
        Me.Job_Barcode_Selection8_ComboBoxEdit_LayoutControlItem.Text = "Selection8"
        Me.Job_Barcode_Selection8_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection8_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 272)
        Me.Job_Barcode_Selection8_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection8_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection8_Store_ComboBoxEdit)
        Me.Job_Barcode_Selection8_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection8_Store_ComboBoxEdit
        Me.Job_Barcode_Selection8_Store_ComboBoxEdit_LayoutControlItem.Text = "Selection8 Store"
        Me.Job_Barcode_Selection8_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection8_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 272)
        Me.Job_Barcode_Selection8_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection8_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection8_Desc_TextEdit)
        Me.Job_Barcode_Selection8_Desc_TextEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection8_Desc_TextEdit
        Me.Job_Barcode_Selection8_Desc_TextEdit_LayoutControlItem.Text = "Selection8 Desc"
        Me.Job_Barcode_Selection8_Desc_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection8_Desc_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 272)
        Me.Job_Barcode_Selection8_Desc_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection8_Desc_TextEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection9_ComboBoxEdit)
        Me.Job_Barcode_Selection9_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection9_ComboBoxEdit
        Me.Job_Barcode_Selection9_ComboBoxEdit_LayoutControlItem.Text = "Selection9"
        Me.Job_Barcode_Selection9_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection9_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 306)
        Me.Job_Barcode_Selection9_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection9_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection9_Store_ComboBoxEdit)
        Me.Job_Barcode_Selection9_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection9_Store_ComboBoxEdit
        Me.Job_Barcode_Selection9_Store_ComboBoxEdit_LayoutControlItem.Text = "Selection9 Store"
        Me.Job_Barcode_Selection9_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection9_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 306)
        Me.Job_Barcode_Selection9_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection9_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection9_Desc_TextEdit)
        Me.Job_Barcode_Selection9_Desc_TextEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection9_Desc_TextEdit
        Me.Job_Barcode_Selection9_Desc_TextEdit_LayoutControlItem.Text = "Selection9 Desc"
        Me.Job_Barcode_Selection9_Desc_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection9_Desc_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 306)
        Me.Job_Barcode_Selection9_Desc_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection9_Desc_TextEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection10_ComboBoxEdit)
        Me.Job_Barcode_Selection10_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection10_ComboBoxEdit
        Me.Job_Barcode_Selection10_ComboBoxEdit_LayoutControlItem.Text = "Selection10"
        Me.Job_Barcode_Selection10_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection10_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 340)
        Me.Job_Barcode_Selection10_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection10_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection10_Store_ComboBoxEdit)
        Me.Job_Barcode_Selection10_Store_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection10_Store_ComboBoxEdit
        Me.Job_Barcode_Selection10_Store_ComboBoxEdit_LayoutControlItem.Text = "Selection10 Store"
        Me.Job_Barcode_Selection10_Store_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection10_Store_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 340)
        Me.Job_Barcode_Selection10_Store_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection10_Store_ComboBoxEdit_LayoutControlItem)
        Me.Job_Barcode_Settings_PopupControlContainer_LayoutControl.Controls.Add(Me.Job_Barcode_Selection10_Desc_TextEdit)
        Me.Job_Barcode_Selection10_Desc_TextEdit_LayoutControlItem.Control = Me.Job_Barcode_Selection10_Desc_TextEdit
        Me.Job_Barcode_Selection10_Desc_TextEdit_LayoutControlItem.Text = "Selection10 Desc"
        Me.Job_Barcode_Selection10_Desc_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Job_Barcode_Selection10_Desc_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(580, 340)
        Me.Job_Barcode_Selection10_Desc_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(290, 34)
        Me.Job_Barcode_Settings_PopupControlContainer_Root.Items.Add(Me.Job_Barcode_Selection10_Desc_TextEdit_LayoutControlItem)
        'Audio_Selection_PopupControlContainer
        Me.Audio_Selection_PopupControlContainer.Name = "Audio_Selection_PopupControlContainer"
        Me.Audio_Selection_PopupControlContainer.Size = New System.Drawing.Size(360, 140)
        Me.Audio_Selection_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Audio_Selection_LayoutControl.Name = "Audio_Selection_LayoutControl"
        Me.Audio_Selection_PopupControlContainer.Controls.Add(Me.Audio_Selection_LayoutControl)
        'Audio_Selection_LayoutControl
        Me.Audio_Selection_LayoutControl.Root = Me.Audio_Selection_Root
        Me.Audio_Selection_Root.GroupBordersVisible = False
        Me.Audio_Selection_Root.TextVisible = False
        Me.Audio_Selection_LayoutControl.Controls.Add(Me.Audio_Selection_ComboBoxEdit)
        Me.Audio_Selection_ComboBoxEdit_LayoutControlItem.Control = Me.Audio_Selection_ComboBoxEdit
        Me.Audio_Selection_ComboBoxEdit_LayoutControlItem.Name = "Audio_Selection_ComboBoxEdit_LayoutControlItem"
        Me.Audio_Selection_ComboBoxEdit_LayoutControlItem.Text = "Audio Selection"
        Me.Audio_Selection_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Audio_Selection_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Audio_Selection_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 30)
        Me.Audio_Selection_Root.Items.Add(Me.Audio_Selection_ComboBoxEdit_LayoutControlItem)
        Me.Audio_Selection_LayoutControl.Controls.Add(Me.Audio_Mode_CheckedComboBoxEdit)
        Me.Audio_Mode_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Audio_Mode_CheckedComboBoxEdit
        Me.Audio_Mode_CheckedComboBoxEdit_LayoutControlItem.Name = "Audio_Mode_CheckedComboBoxEdit_LayoutControlItem"
        Me.Audio_Mode_CheckedComboBoxEdit_LayoutControlItem.Text = "Audio Mode"
        Me.Audio_Mode_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Audio_Mode_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Audio_Mode_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 30)
        Me.Audio_Selection_Root.Items.Add(Me.Audio_Mode_CheckedComboBoxEdit_LayoutControlItem)
        Me.Audio_Selection_LayoutControl.Controls.Add(Me.Audio_Volume_SpinEdit)
        Me.Audio_Volume_SpinEdit_LayoutControlItem.Control = Me.Audio_Volume_SpinEdit
        Me.Audio_Volume_SpinEdit_LayoutControlItem.Name = "Audio_Volume_SpinEdit_LayoutControlItem"
        Me.Audio_Volume_SpinEdit_LayoutControlItem.Text = "Audio Volume"
        Me.Audio_Volume_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 20)
        Me.Audio_Volume_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Audio_Volume_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 30)
        Me.Audio_Selection_Root.Items.Add(Me.Audio_Volume_SpinEdit_LayoutControlItem)
        Me.Job_Barcode_Select_DropDownButton.DropDownControl = Me.Job_Barcode_Settings_PopupControlContainer
        Me.Step_Audio_Act_DropDownButton.DropDownControl = Me.Audio_Selection_PopupControlContainer
        Me.Controls.Add(Me.Job_Barcode_Settings_PopupControlContainer)
        Me.Controls.Add(Me.Audio_Selection_PopupControlContainer)
        Me.Station_Settings_Path_ButtonEdit.Properties.Buttons.Clear()
        Me.Station_Settings_Path_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 1})
        Me.Station_Pic_Path_ButtonEdit.Properties.Buttons.Clear()
        Me.Station_Pic_Path_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 1})
        Me.Station_Data_Path_ButtonEdit.Properties.Buttons.Clear()
        Me.Station_Data_Path_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 1})
        Me.Station_Data_Path_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Glyph) With {.Tag = 2})
        Me.Station_Log_Path_ButtonEdit.Properties.Buttons.Clear()
        Me.Station_Log_Path_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 1})
        Me.Station_Log_Path_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Glyph) With {.Tag = 2})
        Me.Station_Start_Select_Device_ComboBoxEdit.Properties.Buttons.Clear()
        Me.Station_Start_Select_Device_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo) With {.Tag = 1})
        Me.Station_Start_Select_Device_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 2})
        Me.Station_Start_Select_Mode_ComboBoxEdit.Properties.Buttons.Clear()
        Me.Station_Start_Select_Mode_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo) With {.Tag = 1})
        Me.Station_Start_Select_Mode_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 2})
        ' The start modes by the index the station row stores (1 part barcode, 4 route, 5 multi barcode).
        Me.Station_Start_Select_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.Station_Login_Mode_ComboBoxEdit.Properties.Buttons.Clear()
        Me.Station_Login_Mode_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo) With {.Tag = 1})
        Me.Station_Login_Mode_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 2})
        ' The station name's button opens the logo dialog (Station_Name_ButtonEdit_ButtonPressed).
        Me.Station_Name_ButtonEdit.Properties.Buttons.Clear()
        Me.Station_Name_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis))
        ' Start with Windows by the index Auto_StartUp and Read_Startup take (1 on, 0 off).
        Me.Station_Startup_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        ' The station languages by the index the station row stores (0 zh-CN, 1 en-US).
        Me.Station_Language_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Job_Type_ComboBoxEdit.Properties.Buttons.Clear()
        Me.Job_Type_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo) With {.Tag = 1})
        Me.Job_Type_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 2})
        ' The job types by the index the job row stores (1 end barcode; 0, 2 and 3 start step 1 at once).
        Me.Job_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Job_Signal_Device_ComboBoxEdit.Properties.Buttons.Clear()
        Me.Job_Signal_Device_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo) With {.Tag = 1})
        Me.Job_Signal_Device_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 2})
        Me.Job_Excel_Ouput_ComboBoxEdit.Properties.Buttons.Clear()
        Me.Job_Excel_Ouput_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo) With {.Tag = 1})
        Me.Job_Excel_Ouput_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 2})
        Me.Job_External_Abort_ComboBoxEdit.Properties.Buttons.Clear()
        Me.Job_External_Abort_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo) With {.Tag = 1})
        Me.Job_External_Abort_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 2})
        ' The abort types by the index the job row stores (2 serial message, 3 txt folder, 4 and 5 timer open the abort dialog).
        Me.Job_External_Abort_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.Local_Database_TableName_ComboBoxEdit.Properties.Buttons.Clear()
        Me.Local_Database_TableName_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo) With {.Tag = 1})
        Me.Local_Database_TableName_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 2})
        Me.Remote_Database_Type_ComboBoxEdit.Properties.Buttons.Clear()
        Me.Remote_Database_Type_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Combo) With {.Tag = 1})
        Me.Remote_Database_Type_ComboBoxEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 2})
        ' The remote types by the index Remote_DataBase.Database_Type stores (1 remote mode: the Open Protocol server on 4545).
        Me.Remote_Database_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        ' The local types by the index Local_DataBase.Type stores (1 SQL Server: the runtime's upload).
        Me.Local_Database_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Step_Choose_ButtonEdit.Properties.Buttons.Clear()
        Me.Step_Choose_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Ellipsis) With {.Tag = 0})
        Me.Step_Choose_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Glyph) With {.Tag = 1})
        Me.Step_Choose_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Delete) With {.Tag = 2})
        Me.Local_Database_Server_Address_ButtonEdit.Properties.Buttons.Clear()
        Me.Local_Database_Server_Address_ButtonEdit.Properties.Buttons.Add(New EditorButton(ButtonPredefines.Search) With {.Tag = 1})
        Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit.Properties.Items.AddRange(New Object() {"管理者", "一般使用者", "admin"})
        Me.Add_User_FlyoutPanel_User_Role_ComboBoxEdit.SelectedIndex = 1
        Me.Display_Delay_Timer.SynchronizingObject = Me
        Me.Job_Node_Add_Delay_Timer.SynchronizingObject = Me
        Me.Job_Node_Add_Delay_Timer.AutoReset = False
        Me.Job_Node_Change_Delay_Timer.SynchronizingObject = Me
        Me.Job_Node_Change_Delay_Timer.AutoReset = False
        Me.Reload_Timer.SynchronizingObject = Me
        Me.ABI_Timer.SynchronizingObject = Me
        Me.Display_Timer.SynchronizingObject = Me
        Me.New_Job_Timer.SynchronizingObject = Me
        Me.Settings_Timer.SynchronizingObject = Me
        Me.HotSpotTimer.SynchronizingObject = Me
        Me.Store_Database_BackgroundWorker.WorkerReportsProgress = True
        Me.Local_Database_Connect_Test_BackgroundWorker.WorkerReportsProgress = True
        Me.Read_TableName_BackgroundWorker.WorkerReportsProgress = True
        'Main_Settings
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1014, 760)
        Me.Controls.Add(Me.NavigationFrame)
        Me.Controls.Add(Me.Settings_AccordionControl)
        Me.Controls.Add(Me.RibbonControl)
        Me.Controls.Add(Me.FluentDesignFormControl1)
        Me.Name = "Main_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.ResumeLayout(False)
    End Sub

End Class
