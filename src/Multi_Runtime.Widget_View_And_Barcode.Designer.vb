Partial Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents About_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Historical_Statistics_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents User_Management_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents User_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Change_User_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DocumentManager As DevExpress.XtraBars.Docking2010.DocumentManager
    Friend WithEvents WidgetView As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents NavigationPage3 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents ColumnDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents RowDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents Close_System_SimpleButton_Panel As Panel
    Friend WithEvents Show_Desktop_SimpleButton_Panel As Panel
    Friend WithEvents About_SimpleButton_Panel As Panel
    Friend WithEvents Parameter_Settings_SimpleButton_Panel As Panel
    Friend WithEvents User_Settings_SimpleButton_Panel As Panel
    Friend WithEvents Change_User_SimpleButton_Panel As Panel
    Friend WithEvents Barcode_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Barcode_Main_Display_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Barcode_Main_Display_GroupControl As DevExpress.XtraEditors.GroupControl
    Private WithEvents Barcode_Main_Display_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Barcode_Main_Display_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents Barcode_Main_Display_Date_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
