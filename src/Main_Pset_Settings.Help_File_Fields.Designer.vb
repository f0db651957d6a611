Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Node_Change_Delay_Timer As System.Timers.Timer

    Friend WithEvents Pset_Type01_Help_Video_ButtonEdit As DevExpress.XtraEditors.ButtonEdit

    Friend WithEvents Pset_Type01_Help_Document_ButtonEdit As DevExpress.XtraEditors.ButtonEdit

    Friend WithEvents Pset_Type01_Help_Video_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Pset_Type01_Help_Document_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Pset_Type02_Help_Video_ButtonEdit As DevExpress.XtraEditors.ButtonEdit

    Friend WithEvents Pset_Type02_Help_Document_ButtonEdit As DevExpress.XtraEditors.ButtonEdit

    Friend WithEvents Pset_Type02_Help_Document_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Pset_Type02_Help_Video_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Pset_Type03_Help_Document_ButtonEdit As DevExpress.XtraEditors.ButtonEdit

    Friend WithEvents Pset_Type03_Help_Video_ButtonEdit As DevExpress.XtraEditors.ButtonEdit

    Friend WithEvents Pset_Type03_Help_Video_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Pset_Type03_Help_Document_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Pset_Help_Document_OpenFileDialog As OpenFileDialog

    Friend WithEvents Pset_Type04_Detail_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl

    Friend WithEvents Pset_Type04_Name_TextEdit As DevExpress.XtraEditors.TextEdit

    Friend WithEvents Pset_Type04_Background_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
