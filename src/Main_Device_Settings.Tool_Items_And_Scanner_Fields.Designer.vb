Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Tool_Tightening_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Tool_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_IP_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Port_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Parity_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_StopBits_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Serial_No_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_DataBits_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_BaudRate_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Barcode_Scanner_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Barcode_Scanner_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Barcode_Scanner_BaudRate_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Barcode_Scanner_Parity_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Barcode_Scanner_DataBits_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Barcode_Scanner_StopBits_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Barcode_Scanner_ReadLine_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Barcode_Scanner_Custom_ReadLine_TextEdit As DevExpress.XtraEditors.TextEdit
End Class
