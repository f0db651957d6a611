Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents Copy_Job_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Copy_Job_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Copy_Step_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Insert_Step_Type_BarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents Step_Insert_Type_RepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents User_Name_BarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents Station_Pic_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Station_Pic_Path_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Log_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Station_Log_Path_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Station_Screen_Protect_TimeSpanEdit As DevExpress.XtraEditors.TimeSpanEdit
    Friend WithEvents Station_Screen_Protect_TimeSpanEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Local_Database_TableName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Local_Database_TableName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Local_Database_Server_Address_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Step_Audio_Act_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Step_Audio_Act_DropDownButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Audio_Selection_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Audio_Selection_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Audio_Selection_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Audio_Selection_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Audio_Selection_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
