Partial Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Input16_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Input01_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input02_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input03_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input04_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input05_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input06_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input07_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input08_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input09_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input10_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input11_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input12_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input13_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input14_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input15_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input16_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output_Value_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Starting_Condition_Settings_XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents IO_Settings_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Socket_Tray_Settings_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Socket_Tray_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Socket_Tray_Device_Name_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Socket_Tray_Settings_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Socket_Tray_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Socket_Tray_Device_Name_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_02_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Socket_Tray_05_CheckEdit As DevExpress.XtraEditors.CheckEdit
End Class
