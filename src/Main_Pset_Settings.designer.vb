Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Settings_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Pset_Type01_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type02_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type03_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type04_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type05_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type06_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type01_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type01_Detail_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Pset_Type01_Detail_Data_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type01_Detail_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type01_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type01_Hotspot_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Pset_Type01_Hotspot_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type01_NG_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Pset_Type01_NG_Action_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type01_Position_Control_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type01_Detail_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type01_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Position_Control_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_Hotspot_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_NG_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
