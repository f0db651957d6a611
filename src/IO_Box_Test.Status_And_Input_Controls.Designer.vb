Partial Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents IO_Box_Test_Output5_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents IO_Box_Test_Output2_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output6_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output3_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output8_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output4_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output7_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output5_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_All_Output_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents IO_Box_Test_All_Output_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Connect_Status_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IO_Box_Test_Connect_Status_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input9_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IO_Box_Test_Input9_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input10_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IO_Box_Test_Input11_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IO_Box_Test_Input12_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IO_Box_Test_Input13_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IO_Box_Test_Input14_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IO_Box_Test_Input15_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IO_Box_Test_Input16_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IO_Box_Test_Input10_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input11_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input12_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input13_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input14_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input15_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input16_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output9_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents IO_Box_Test_Output11_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
