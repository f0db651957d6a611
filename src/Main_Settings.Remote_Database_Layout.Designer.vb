Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private WithEvents Remote_Addition_Data2_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Remote_Web_Address_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Remote_Barcode_Substring_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Remote_Barcode_Substring_Start_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Private WithEvents Remote_Barcode_Substring_Length_SpinEdit As DevExpress.XtraEditors.SpinEdit

    Private WithEvents Remote_Database_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Remote_Addition_Data1_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Addition_Data2_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Database_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Database_Server_Address_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Database_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Database_User_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Database_Password_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Web_Address_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Copy_Job_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Delete_Step_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Recover_Settings_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavigationPage1 As DevExpress.XtraBars.Navigation.NavigationPage

    Private WithEvents Add_Hardware_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Add_Hardware_LayoutControl As DevExpress.XtraLayout.LayoutControl

End Class
