Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Hotspot_Torque_Value_Unit_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Torque_Value_Unit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Multi_Tool_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type01_Multi_Tool_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Tool_Name_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Tool_Name_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NavigationPage1 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Tool_Select_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Tool_Select_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Tool_Selection_1_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Selection_2_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Selection_3_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Selection_4_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
End Class
