Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Card_Reader_BaudRate_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_DataBits_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_ReadLine_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_Custom_ReadLine_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents DIO_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents DIO_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents DIO_IP_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DIO_Port_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents DIO_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DIO_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents DIO_IP_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DIO_Port_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents DIO_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Module_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Protocol_Module_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Protocol_Module_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Protocol_Module_BaudRate_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Protocol_Module_Parity_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Protocol_Module_DataBits_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Protocol_Module_StopBits_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
End Class
