Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Redisplay_Oval_Timer_3 As Timers.Timer
    Friend WithEvents Redisplay_Oval_Timer_4 As Timers.Timer
    Friend WithEvents Redisplay_Oval_Timer_5 As Timers.Timer
    Friend WithEvents Redisplay_Oval_Timer_6 As Timers.Timer
    Friend WithEvents History_Barcode_DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents Redisplay_Oval_Timer_7 As Timers.Timer
    Friend WithEvents Redisplay_Oval_Timer_8 As Timers.Timer
    Friend WithEvents XtraTabPage8 As DevExpress.XtraTab.XtraTabPage

    Private WithEvents Tool_Inpos_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Tool_Inpos_FlyoutPanel_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StepProgressBarItem1 As DevExpress.XtraEditors.StepProgressBarItem
    Friend WithEvents StepProgressBarItem2 As DevExpress.XtraEditors.StepProgressBarItem
    Friend WithEvents StepProgressBarItem3 As DevExpress.XtraEditors.StepProgressBarItem
    Friend WithEvents StepProgressBarItem4 As DevExpress.XtraEditors.StepProgressBarItem
    Friend WithEvents Bolt_Operation_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Application_ID_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Application_ID_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Bolt_Operation_XtraTabPage_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Next_Bolt_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Last_Bolt_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Bolt_Operation_XtraTabPage_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Last_Bolt_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Next_Bolt_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Show_Tightening_Data_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
