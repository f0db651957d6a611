Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Audio_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Audio_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Audio_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem16 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Audio_Test_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Position_Module_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem21 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Barcode_Scanner_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Card_Reader_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents DIO_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Protocol_Module_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Position_Module_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Tower_Light_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Measure_Module_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Socket_Tray_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ASD_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Vision_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Audio_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator3 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator2 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator4 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents Barcode_Scanner_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Card_Reader_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator5 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator7 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator8 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator9 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator10 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator11 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator12 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator13 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents EmptySpaceItem17 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ASD_IP_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ASD_IP_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
