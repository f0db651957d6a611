Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Hotspot_Target_Torque_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Max_Torque_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Min_Torque_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Torque_Control_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Angle_Control_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Target_Angle_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Max_Angle_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Min_Angle_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Pset_ID_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Torque_Rate_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Overview_TreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents Pset_Type01_Overview_TreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents Pset_Type01_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type01_Overview_TreeList_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Detail_NavigationFrame_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type02_Detail_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type02_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type02_Background_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type02_Confirm_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type02_Detail_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type02_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type02_Confirm_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type02_Background_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type03_Detail_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type03_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type03_Background_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
