Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Type04_Output_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type04_Device_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type04_Help_Document_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type04_Help_Video_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type04_Detail_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type04_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type04_Background_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type04_Help_Video_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type04_Help_Document_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type04_Output_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type04_Device_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type04_Output_Data_Select_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type04_Output_Data_Select_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Pset_Type01_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Type01_Display_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type02_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Type02_Display_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type03_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Type03_Display_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type04_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Type04_Display_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
