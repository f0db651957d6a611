Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents Job_Barcode_Selection7_Desc_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Barcode_Selection8_Desc_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Barcode_Selection9_Desc_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Barcode_Selection10_Desc_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Barcode_Selection2_Desc_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection3_Desc_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection4_Desc_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection5_Desc_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection6_Desc_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection7_Desc_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection8_Desc_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection9_Desc_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection10_Desc_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Empty_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Display_Delay_Timer As Timers.Timer
    Friend WithEvents Job_Node_Add_Delay_Timer As Timers.Timer
    Friend WithEvents Job_Node_Change_Delay_Timer As Timers.Timer
    Friend WithEvents Reload_Timer As Timers.Timer
    Friend WithEvents Store_Database_BackgroundWorker As System.ComponentModel.BackgroundWorker
End Class
