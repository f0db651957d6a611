Partial Class Main_User_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents User_Settings_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents User_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents User_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents User_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents User_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents User_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_No_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Login_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Login_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Login_Password_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Login_Password_Again_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Card_No_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CN_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CN_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Module_Enable_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Module_Enable_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Login_Password_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Login_Password_Again_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Module_Display_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Module_Display_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
