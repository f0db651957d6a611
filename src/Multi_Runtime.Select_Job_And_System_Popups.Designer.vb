Partial Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents System_Settings_DropDownButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Device_Status_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Product_Data_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Title_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Title_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NavigationPage2 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Select_Job_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Select_Job_XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents New_Job_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Finished_Job_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Unfinished_Job_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents Select_Job_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Select_Job_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents Job_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Confirm_Select_Job_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Select_Job_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents User_Management_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents System_Settings_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents System_Settings_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Parameter_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Show_Desktop_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Close_System_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
