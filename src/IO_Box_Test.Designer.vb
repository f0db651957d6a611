Partial Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents IO_Box_Test_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents IO_Box_Test_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents IO_Box_Test_Output1_SimpleButton As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents IO_Box_Test_Input1_TextEdit As DevExpress.XtraEditors.TextEdit

    Friend WithEvents IO_Box_Test_Output1_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input1_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input2_TextEdit As DevExpress.XtraEditors.TextEdit

    Friend WithEvents IO_Box_Test_Input3_TextEdit As DevExpress.XtraEditors.TextEdit

    Friend WithEvents IO_Box_Test_Input4_TextEdit As DevExpress.XtraEditors.TextEdit

    Friend WithEvents IO_Box_Test_Input5_TextEdit As DevExpress.XtraEditors.TextEdit

    Friend WithEvents IO_Box_Test_Input6_TextEdit As DevExpress.XtraEditors.TextEdit

    Friend WithEvents IO_Box_Test_Input7_TextEdit As DevExpress.XtraEditors.TextEdit

    Friend WithEvents IO_Box_Test_Input8_TextEdit As DevExpress.XtraEditors.TextEdit

    Friend WithEvents IO_Box_Test_Input2_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input3_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input4_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input5_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input6_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input7_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Input8_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output2_SimpleButton As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents IO_Box_Test_Output6_SimpleButton As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents IO_Box_Test_Output3_SimpleButton As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents IO_Box_Test_Output8_SimpleButton As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents IO_Box_Test_Output4_SimpleButton As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents IO_Box_Test_Output7_SimpleButton As DevExpress.XtraEditors.SimpleButton

End Class
