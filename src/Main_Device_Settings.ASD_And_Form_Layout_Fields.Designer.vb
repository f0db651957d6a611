Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ASD_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ASD_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ASD_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ASD_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ASD_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ASD_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ASD_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Tower_Light_Buzzer_Used_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_ControlPanel_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Confirm_Zero_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Position_Module_Confirm_Zero_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Work_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Socket_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Device_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Device_Settings_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Device_Settings_NavigationFrame_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
End Class
