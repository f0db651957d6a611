Partial Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Device_SvgImageCollection As DevExpress.Utils.SvgImageCollection
    Friend WithEvents Device_Status_SvgImageCollection As DevExpress.Utils.SvgImageCollection
    Private WithEvents Device_Status_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Device_Status_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents Device_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Device_Type_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents RepositoryItemImageComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents Device_Enable_Status_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemImageComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents NavigationPage1 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Runtime_Order_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Order_View_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Order_View_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Runtime_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Main_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Logo_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Main_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents User_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Station_Name_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Device_Status_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Title_Panel As Panel
    Friend WithEvents Bottom_Panel As Panel
    Friend WithEvents Datetime_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Bottom_Panel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Bottom_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents System_Settings_DropDownButton_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Select_Job_DropDownButton_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Device_Status_DropDownButton_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Product_Data_DropDownButton_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Historical_Statistics_DropDownButton_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents User_Management_DropDownButton_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Bottom_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents User_Management_DropDownButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Historical_Statistics_DropDownButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Product_Data_DropDownButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Device_Status_DropDownButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Select_Job_DropDownButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
