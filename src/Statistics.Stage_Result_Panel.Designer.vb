Partial Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents Export_Data_Format_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Export_Data_Format_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Export_Data_Format_FlyoutPanel_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Export_Data_Format_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Export_Data_Format_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Stage_Result_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Stage_Result_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Stage_Result_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage1_Torque_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage1_Angle_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage2_Torque_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage2_Angle_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage3_Torque_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage3_Angle_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem13 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage4_Torque_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage4_Angle_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem16 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage5_Torque_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage5_Angle_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem19 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage6_Torque_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage6_Angle_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem22 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage7_Torque_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage7_Angle_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage8_Torque_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
End Class
