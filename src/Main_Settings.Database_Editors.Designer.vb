Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private WithEvents User_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents User_Role_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Local_Database_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Local_Database_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Local_Database_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Local_Database_User_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Local_Database_Password_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Local_Database_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Local_Database_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Local_Database_Server_Address_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Local_Database_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Local_Database_User_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Local_Database_Password_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Remote_Database_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Remote_Database_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Remote_Database_Server_Address_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Remote_Database_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Remote_Database_User_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Remote_Database_Password_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Remote_Addition_Data1_TextEdit As DevExpress.XtraEditors.TextEdit
End Class
