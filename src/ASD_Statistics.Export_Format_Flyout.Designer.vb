Partial Class ASD_Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents Export_Data_Format_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Export_Data_Format_FlyoutPanel_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Export_Data_Format_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Export_Data_Format_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Export_Data_Format_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Export_Data_Format_FlyoutPanel_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Export_Data_Format_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Export_Data_Format_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
