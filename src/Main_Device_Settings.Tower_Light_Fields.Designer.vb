Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Position_Module_IP_TextEdit As DevExpress.XtraEditors.TextEdit

    Friend WithEvents Position_Module_Port_SpinEdit As DevExpress.XtraEditors.SpinEdit

    Friend WithEvents Position_Module_IP_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Position_Module_Port_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Position_Module_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Position_Module_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents DIO_Input_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit

    Friend WithEvents DIO_Input_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Tower_Light_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage

    Friend WithEvents Tower_Light_LayoutControl As DevExpress.XtraLayout.LayoutControl

    Friend WithEvents Tower_Light_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Tower_Light_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Tower_Light_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup

    Friend WithEvents Tower_Light_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents EmptySpaceItem12 As DevExpress.XtraLayout.EmptySpaceItem

    Friend WithEvents Tower_Light_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Tower_Light_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents Tower_Light_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Tool_Bluetooth_Address_ButtonEdit As DevExpress.XtraEditors.ButtonEdit

    Friend WithEvents Tool_Bluetooth_Address_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Position_Module_Sensor_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
End Class
