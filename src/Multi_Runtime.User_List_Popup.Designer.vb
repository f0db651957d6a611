Partial Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Device_Information_Measure_Module_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Device_Information_Measure_Module_Type_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Device_Information_Measure_Module_Parameter_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemPopupContainerEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents Device_Information_PopupContainerControl As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents Device_Information_Tool_Task_ListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents Device_Information_Tool_Task_ListBoxControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Login_User_SimpleButton_Panel As Panel
    Friend WithEvents Login_User_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents User_List_SimpleButton_Panel As Panel
    Friend WithEvents Device_Information_Tool_Current_Task_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Device_Information_Tool_Current_Task_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents User_List_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Private WithEvents User_List_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents User_List_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents User_List_Master_Signal_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents User_List_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents User_List_CN_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents User_List_Logout_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemPopupContainerEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents User_List_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents User_List_Role_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents User_List_Change_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Change_User_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Change_User_GridControl As DevExpress.XtraGrid.GridControl
End Class
