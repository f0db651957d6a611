Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Type06_Detail_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type06_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type06_Background_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type06_Device_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type06_Help_Document_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type06_Help_Video_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type06_Pick_Light_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type06_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Type06_Pick_Light_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type06_Detail_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type06_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type06_Background_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type06_Pick_Light_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type06_Device_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type06_Display_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type06_Help_Document_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type06_Help_Video_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type06_Pick_Light_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Help_Video_OpenFileDialog As System.Windows.Forms.OpenFileDialog

    Friend WithEvents Hotspot_Pset_Check_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Pset_Check_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
