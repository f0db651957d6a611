Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private WithEvents Add_Hardware_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Add_Hardware_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Add_Hardware_Root As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Add_Hardware_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Add_Hardware_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Add_Pset_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Add_Pset_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Add_Pset_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Add_Pset_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Add_Pset_Root As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Add_Pset_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Add_Pset_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NavigationPage2 As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Add_User_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Add_User_FlyoutPanel_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Add_User_FlyoutPanel_User_Role_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Add_User_FlyoutPanel_User_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Add_User_FlyoutPanel_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Add_User_FlyoutPanel_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Add_User_FlyoutPanel_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Add_User_FlyoutPanel_User_Role_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Add_User_FlyoutPanel_User_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Add_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Add_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Delete_User_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Delete_User_FlyoutPanel_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Delete_User_FlyoutPanel_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Delete_User_FlyoutPanel_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Delete_User_FlyoutPanel_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Delete_User_FlyoutPanel_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Delete_User_FlyoutPanel_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Delete_User_FlyoutPanel_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
End Class
