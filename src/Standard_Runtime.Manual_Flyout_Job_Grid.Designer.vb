Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents Logo_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Private WithEvents Manual_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Manual_FlyoutPanel_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Runtime_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents System_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Exit_System_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Manual_FlyoutPanel_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Manual_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Picture_Display_NavigationPage_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Picture_Display_NavigationPage_SidePanel As DevExpress.XtraEditors.SidePanel
    Private WithEvents Picture_Display_NavigationPage_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Picture_Display_NavigationPage_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_Status_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Job_Status_LabelControl As DevExpress.XtraEditors.LabelControl
    Private WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents Show_Desktop_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Job_Display_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Job_Display_GridControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Step_Status_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Step_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents RepositoryItemPictureEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
End Class
