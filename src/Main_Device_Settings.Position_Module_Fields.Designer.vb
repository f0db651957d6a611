Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Protocol_Module_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Protocol_Module_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Protocol_Module_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Module_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Position_Module_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Position_Module_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Position_Module_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Module_BaudRate_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Module_Parity_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Module_DataBits_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Module_StopBits_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Module_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Position_Module_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Position_Module_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Parity_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_StopBits_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_DataBits_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
End Class
