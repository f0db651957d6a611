Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private WithEvents Save_Status_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Save_Status_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Station_Name_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_List_Select_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents Save_User_Settings_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Station_Multi_User_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Station_Multi_User_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Step_Start_Signal_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Step_Start_Signal_DropDownButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Default_Job_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Station_Default_Job_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Job_Barcode_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Select_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Job_Barcode_Select_DropDownButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Step_Choose_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Step_Choose_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
End Class
