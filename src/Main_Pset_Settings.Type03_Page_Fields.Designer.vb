Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Type03_Screen_Enter_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type03_Data_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type03_Barcode_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type03_Barcode_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type03_Device_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type03_Detail_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type03_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type03_Data_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type03_Screen_Enter_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type03_Background_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type03_Barcode_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type03_Barcode_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type03_Device_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type02_Delay_TimeSpanEdit As DevExpress.XtraEditors.TimeSpanEdit
    Friend WithEvents Pset_Type02_Delay_TimeSpanEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Starting_Condition_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Hotspot_Starting_Condition_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type03_Data_Name_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type03_Data_Check_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type03_Data_Check_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Display_Delay_Timer As Timers.Timer
End Class
