Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Type01_NG_Action_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Hotspot_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Detail_Data_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Hotspot_Detail_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Hotspot_Pset_ID_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Index_No_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Threshold_Torque_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Target_Torque_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Max_Torque_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Min_Torque_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Target_Angle_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Max_Angle_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Min_Angle_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Torque_Control_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Angle_Control_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Torque_Rate_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Detail_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Hotspot_Index_No_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Threshold_Torque_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

End Class
