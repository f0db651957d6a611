Partial Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Next_Bolt_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Next_Step_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Last_Step_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Pset_Type01_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type02_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type03_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type04_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type05_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type06_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Pset_Type01_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type01_Guide_XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents Pset_Type01_Guidance_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Pset_Type01_Pdf_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Pset_Type01_Video_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Pset_Type01_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type01_Guide_XtraTabControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Torque_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents AccordionControl As DevExpress.XtraBars.Navigation.AccordionControl
    Friend WithEvents Pset_Type01_Torque_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type01_Torque_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type01_Real_Torque_LabelControl_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Pset_Type01_Real_Torque_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Pset_Type01_Real_Torque_Status_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Real_Torque_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Min_Torque_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Torque_Dash_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
End Class
