Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Type03_Data_Name_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type05_Detail_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type05_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type05_Background_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type05_Device_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type05_Help_Document_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type05_Help_Video_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type05_IO_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type05_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Type05_Detail_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type05_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type05_Background_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type05_IO_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type05_Device_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type05_Display_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type05_Help_Document_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type05_Help_Video_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type05_IO_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type05_IO_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
