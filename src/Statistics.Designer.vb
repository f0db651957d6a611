Partial Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents Export_Data_BarButtonItem As DevExpress.XtraBars.BarButtonItem

    Friend WithEvents Print_Data_BarButtonItem As DevExpress.XtraBars.BarButtonItem

    Friend WithEvents Show_Keyboard_BarButtonItem As DevExpress.XtraBars.BarButtonItem

    Friend WithEvents New_Page_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Start_Search_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents Normal_RibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents Statistics_View_NavBarControl As DevExpress.XtraNavBar.NavBarControl
    Private WithEvents Statistics_View_DataTable_NavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents Statistics_View_DataTable_NavBarGroupCon0trolContainer As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Private WithEvents Statistics_View_DataTable_AccordionControl As DevExpress.XtraBars.Navigation.AccordionControl
    Private WithEvents Statistics_View_DataTable_Date_AccordionContentContainer As DevExpress.XtraBars.Navigation.AccordionContentContainer
    Private WithEvents Statistics_View_DataTable_Date_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Statistics_View_DataTable_Date_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Statistics_View_DataTable_Start_DateEdit As DevExpress.XtraEditors.DateEdit
    Private WithEvents Statistics_View_DataTable_End_DateEdit As DevExpress.XtraEditors.DateEdit
    Private WithEvents Statistics_View_DataTable_Date_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Statistics_View_DataTable_Start_DateEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Statistics_View_DataTable_End_DateEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Statistics_View_DataTable_Date_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents AccordionContentContainer1 As DevExpress.XtraBars.Navigation.AccordionContentContainer
    Private WithEvents Statistics_View_DataTable_User_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Statistics_View_DataTable_User_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
End Class
