Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents DIO_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DIO_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Module_IP_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Protocol_Module_Port_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Protocol_Module_IP_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Module_Port_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Module_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
End Class
