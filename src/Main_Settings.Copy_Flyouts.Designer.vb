Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents Add_Job_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Add_Job_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Add_Job_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Add_Job_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Add_Job_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Copy_Pset_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Copy_Pset_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Copy_Pset_ID_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Copy_Pset_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Copy_Pset_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Copy_Pset_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Copy_Pset_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Copy_Pset_ID_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Copy_Pset_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Copy_Pset_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Copy_Pset_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Copy_Job_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Copy_Job_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Copy_Job_ID_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Copy_Job_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Copy_Job_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Copy_Job_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Copy_Job_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Copy_Job_ID_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Copy_Job_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
