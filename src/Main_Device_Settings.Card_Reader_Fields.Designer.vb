Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Barcode_Scanner_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Barcode_Scanner_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Card_Reader_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Card_Reader_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Card_Reader_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Card_Reader_BaudRate_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Card_Reader_Parity_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Card_Reader_DataBits_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Card_Reader_StopBits_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Card_Reader_ReadLine_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Card_Reader_Custom_ReadLine_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Card_Reader_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Card_Reader_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Card_Reader_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_Parity_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_StopBits_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
