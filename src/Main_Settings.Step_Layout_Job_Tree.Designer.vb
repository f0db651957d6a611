Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private WithEvents Step_Data_Export_Signal_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Step_Over_Time_Action_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Step_Detail_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Step_Screen_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Step_Work_Time_TimeSpanEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Step_Finish_Delay_TimeSpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Step_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Step_Data_Export_Signal_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Step_Over_Time_Action_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents Job_Overview_TreeList As DevExpress.XtraTreeList.TreeList
    Private WithEvents Name_TreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private WithEvents Job_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Job_Overview_TreeList_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_Detail_Data_NavigationFrame_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Add_Job_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Delete_Job_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Insert_Step_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Remote_Database_Settings_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Local_Database_Settings_GroupControl As DevExpress.XtraEditors.GroupControl
    Private WithEvents User_Data_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents User_Data_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents UID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
