Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Barcode_Scanner_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Socket_Tray_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Socket_Tray_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Socket_Tray_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Socket_Tray_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Socket_Tray_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Socket_Tray_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Socket_Tray_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_Read_Start_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_Scanner_Read_Length_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Card_Reader_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_IP_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Card_Reader_IP_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_Reader_Port_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Card_Reader_Port_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ASD_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents ASD_LayoutControl As DevExpress.XtraLayout.LayoutControl
End Class
