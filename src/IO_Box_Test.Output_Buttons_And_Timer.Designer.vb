Partial Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents IO_Box_Test_Output10_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents IO_Box_Test_Output12_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents IO_Box_Test_Output13_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents IO_Box_Test_Output14_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents IO_Box_Test_Output15_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents IO_Box_Test_Output16_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents IO_Box_Test_Output9_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output10_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output11_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output12_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output13_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output14_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output15_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Box_Test_Output16_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Close_Delay As System.Timers.Timer
End Class
