Partial Class Socket_Tray_Test
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Socket_Tray_Test_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Socket_Tray_Test_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Socket_Tray_Test_Input1_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input1_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input2_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input3_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input4_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input5_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input6_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input7_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input8_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input2_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input3_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input4_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input5_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input6_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input7_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input8_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Connect_Status_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input9_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input9_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input10_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input11_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input12_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input13_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input14_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input15_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input16_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Test_Input10_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input11_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input12_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input13_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input14_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input15_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Test_Input16_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
