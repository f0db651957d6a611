Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Device_Settings_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Tool_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Barcode_Scanner_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tool_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Tool_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_BaudRate_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Parity_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_DataBits_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_StopBits_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_IP_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Tool_Port_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Tool_Serial_No_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Tool_ID_SpinEdit As DevExpress.XtraEditors.SpinEdit
End Class
