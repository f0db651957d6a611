Partial Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents Pset_Type01_Device_Status_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_PdfViewer As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents Pset_Type01_Result_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents Pset_Type01_Result_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Bolt_No_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Tool_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Torque_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Pset_Type01_Curve_Data_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Angle_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Tightening_Status_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Job_Name_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Private WithEvents AccordionControlSeparator1 As DevExpress.XtraBars.Navigation.AccordionControlSeparator
    Friend WithEvents Start_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Show_Job_Result_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavigationPage1 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Curve_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Redo_Step_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Step_Message_Panel As Panel
    Friend WithEvents Current_Step_Message_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents App_ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Pset_Type01_Tool1_Connect_Status_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Tool1_Enable_Status_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_App_Display_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type01_App_Display_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type01_App_Display_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type01_App_Name_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_App_ID_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_App_Display_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Information_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
End Class
