Partial Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents Pset_Type01_Max_Torque_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Torque_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Angle_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type01_Angle_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type01_Real_Angle_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Pset_Type01_Real_Angle_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Pset_Type01_Angle_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type01_Real_Angle_Status_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Real_Angle_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Min_Angle_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Angle_Dash_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Max_Angle_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Batch_Count_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type01_Batch_Count_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type01_Batch_Count_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Pset_Type01_Batch_Count_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Pset_Type01_Batch_Count_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type01_Batch_Count_Status_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Batch_Count_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Error_Count_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator3 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator2 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents Work_Time_BarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents Step_Title_Panel As Panel
    Friend WithEvents Current_Step_Name_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Current_Step_No_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents Pset_Type01_Batch_Count_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Angle_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Real_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type01_Device_Status_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type01_Device_Status_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type01_Device_Status_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type01_Data_XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents Pset_Type01_Result_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Pset_Type01_Position_Data_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Pset_Type01_Data_XtraTabControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
