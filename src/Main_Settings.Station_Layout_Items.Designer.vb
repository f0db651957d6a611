Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private WithEvents Station_Tower_Light_Device_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Plant_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Factory_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Station_Main_View_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_Job_Information_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_Startup_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Station_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Start_Select_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Login_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Order_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Start_Select_Device_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Login_Device_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Settings_Path_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Data_Path_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Login_Information_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Language_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Tower_Light_Device_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Plant_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Factory_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Main_View_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Job_Information_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Startup_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Hardware_Data_GridControl As DevExpress.XtraGrid.GridControl
End Class
