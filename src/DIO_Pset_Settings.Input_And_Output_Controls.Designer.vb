Partial Class DIO_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents DIO_Pset_Input_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents DIO_Pset_Input_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Input_Value_CheckedListBoxControl As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents Input_Value_CheckedListBoxControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input_Select_CheckedListBoxControl As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents Input_Select_CheckedListBoxControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DIO_Pset_Settings_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents DIO_Pset_Input_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents DIO_Pset_Output_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents DIO_Pset_Settings_NavigationFrame_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents DIO_Pset_Settings_NavigationFrame_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents DIO_Pset_Settings_NavigationFrame_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DIO_Pset_Output_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Output1_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output8_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output7_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output6_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output5_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output4_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output3_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output2_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output1_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents DIO_Pset_Output_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Output2_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output3_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
