Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents About_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents NavigationPage1 As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Private WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Private WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Private WithEvents XtraTabPage6 As DevExpress.XtraTab.XtraTabPage
    Private WithEvents XtraTabPage7 As DevExpress.XtraTab.XtraTabPage
    Private WithEvents Job_List_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Job_List_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Job_List_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents Job_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Pset_Type_Result_View_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Private WithEvents Pset_Type01_Result_View_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Pset_Type01_Result_View_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Current_Angle_Display_GroupControl As DevExpress.XtraEditors.GroupControl
    Private WithEvents Current_Angle_Display_GroupControl_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Current_Angle_Display_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Current_Batch_Count_Display_GroupControl As DevExpress.XtraEditors.GroupControl
    Private WithEvents Current_Batch_Count_Display_GroupControl_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Current_Batch_Count_Display_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Pset_Type01_Result_View_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Current_Angle_Display_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Current_Batch_Count_Display_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Pset_Type02_Result_View_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Pset_Type03_Result_View_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Pset_Type_Result_View_NavigationFrame_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Current_Min_Angle_Display_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Private WithEvents Pset_Type02_Result_View_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Pset_Type02_Result_View_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Bottom_XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Private WithEvents Screen_Message_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents Production_Data_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents Bottom_XtraTabControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
