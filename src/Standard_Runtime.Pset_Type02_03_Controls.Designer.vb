Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents Screen_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Private WithEvents Step_Device_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents RepositoryItemPictureEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Private WithEvents Pset_Type02_Confirm_TileControl As DevExpress.XtraEditors.TileControl
    Private WithEvents Pset_Type02_Confirm_TileGroup As DevExpress.XtraEditors.TileGroup
    Private WithEvents Pset_Type02_Confirm_TileItem As DevExpress.XtraEditors.TileItem
    Private WithEvents Pset_Type02_Confirm_TileControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents Current_Work_Time_Display_GroupControl As DevExpress.XtraEditors.GroupControl
    Private WithEvents Current_Work_Time_Display_SimpleLabelItem_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Current_Work_Time_Display_SimpleLabelItem_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Current_Work_Time_Display_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Private WithEvents Current_Work_Time_Display_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Private WithEvents Current_Max_Angle_Display_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Private WithEvents Pset_Type04_Result_View_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Pset_Type05_Result_View_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Pset_Type06_Result_View_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Pset_Empty_Result_View_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Pset_Type03_Result_View_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Pset_Type03_Result_View_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Pset_Type03_Data_GroupControl As DevExpress.XtraEditors.GroupControl
    Private WithEvents Pset_Type03_Data_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Private WithEvents Pset_Type03_Data_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Pset_Type03_Operate_TileControl As DevExpress.XtraEditors.TileControl
    Private WithEvents Pset_Type03_Operate_TileItem As DevExpress.XtraEditors.TileGroup
    Private WithEvents Pset_Type03_Show_Keyboard_TileItem As DevExpress.XtraEditors.TileItem
    Private WithEvents Pset_Type03_Confirm_Enter_TileItem As DevExpress.XtraEditors.TileItem
    Private WithEvents Pset_Type03_Operate_TileControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Device_Status_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Device_Status_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
