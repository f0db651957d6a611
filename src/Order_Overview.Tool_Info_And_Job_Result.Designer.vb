Partial Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents Pset_Type01_Tool2_Connect_Status_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Tool2_Enable_Status_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Tool_Information_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Tool_Information_Tool_ID_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Tool_Information_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Tool_Information_Tool_ID_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Information_Tool_Type_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Tool_Information_Tool_Type_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Information_Tool_Serial_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Tool_Information_Tool_Serial_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Information_Tool_Communication_Parameter_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Tool_Information_Tool_Communication_Parameter_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Guidance_Back_Panel As Panel
    Friend WithEvents Pset_Type01_Guidance_Panel As Panel
    Friend WithEvents NavigationPage2 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Show_Job_Result_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Show_Job_Result_XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents Show_Job_Result_Pset_Type01_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Show_Job_Result_Pset_Type02_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Show_Job_Result_Pset_Type01_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents Show_Job_Result_Pset_Type01_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Bottom_Message_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents Bottom_Message_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NavigationPage3 As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Pset_Type01_Disable_Reason_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Pset_Type01_Disable_Reason_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Job_OK_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
End Class
