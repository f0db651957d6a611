Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents User_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Local_Database_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Remote_Database_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Overview_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Station_Settings_GroupControl As DevExpress.XtraEditors.GroupControl
    Private WithEvents Station_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Station_Start_Select_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_Login_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_Barcode_Check_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_TroubleShooting_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_Order_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_Start_Select_Device_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_Login_Device_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_Settings_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Private WithEvents Station_Login_Information_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Station_Data_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Private WithEvents Station_Language_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
End Class
