Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents Status_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents RepositoryItemPictureEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Private WithEvents Device_Status_GridControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Starting_Condition_Message_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Starting_Condition_Message_LabelControl As DevExpress.XtraEditors.LabelControl
    Private WithEvents Tool_Disable_Reason_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Tool_Disable_Reason_LabelControl As DevExpress.XtraEditors.LabelControl
    Private WithEvents Current_Error_Count_Display_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Private WithEvents Current_Angle_Display_SimpleLabelItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents Current_Batch_Count_Display_SimpleLabelItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents Help_Button_TileItem As DevExpress.XtraEditors.TileItem
    Private WithEvents History_Barcode_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents Data_Analysis_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents NavigationPage2 As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Pset_Type03_Data_Enter_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Pset_Type04_Result_View_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Pset_Type04_Operate_TileControl As DevExpress.XtraEditors.TileControl
    Private WithEvents Pset_Type04_Operate_TileGroup As DevExpress.XtraEditors.TileGroup
    Private WithEvents Pset_Type04_Show_Export_TileItem As DevExpress.XtraEditors.TileItem
    Private WithEvents Pset_Type04_Confirm_Export_TileItem As DevExpress.XtraEditors.TileItem
    Private WithEvents Pset_Type04_Result_View_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Pset_Type04_Operate_TileControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents Pset_Type06_Result_View_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Current_Pick_Light_Count_Display_GroupControl As DevExpress.XtraEditors.GroupControl
    Private WithEvents Current_Pick_Light_Count_Display_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Current_Pick_Light_Count_Display_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Pset_Type06_Result_View_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Current_Pick_Light_Count_Display_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
