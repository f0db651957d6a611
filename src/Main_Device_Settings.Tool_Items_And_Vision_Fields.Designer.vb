Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents EmptySpaceItem15 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Tool_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Tool_ID_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Enable_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Tightening_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Torque_Curve_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Socket_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Calibration_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_Settings_DropDownButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Starting_Conditions_DropDownButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Test_Connect_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Vision_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Vision_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Vision_IP_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Vision_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Vision_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Vision_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Vision_IP_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Vision_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Vision_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Audio_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Audio_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Audio_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Audio_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Audio_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
End Class
