Partial Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents NavigationPage1 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents IO_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Input_Select_CheckedListBoxControl As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents Input_Value_CheckedListBoxControl As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents IO_Device_Name_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents IO_Settings_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Starting_Condition_Settings_Link_IO_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Starting_Condition_Settings_Enable_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents IO_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents IO_Device_Name_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Settings_Display_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input_Select_CheckedListBoxControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input_Value_CheckedListBoxControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NavigationPage2 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Output_Value_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Input_Output_OK_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Input01_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input02_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input03_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input04_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input05_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input06_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input07_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input08_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input09_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input10_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input11_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input12_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input13_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input14_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Input15_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
End Class
