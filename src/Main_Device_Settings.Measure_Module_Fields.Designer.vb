Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Tool_Starting_Conditions_Add_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tool_Starting_Conditions_Delete_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem13 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Tool_Starting_Conditions_Delete_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Starting_Conditions_Add_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Display_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_IP_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Barcode_Scanner_Port_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Barcode_Scanner_Port_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_IP_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Measure_Module_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Measure_Module_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Measure_Module_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Measure_Module_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Measure_Module_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Measure_Module_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Measure_Module_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Measure_Module_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Measure_Module_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem14 As DevExpress.XtraLayout.EmptySpaceItem
End Class
