Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hardware_Settings_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Settings_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents User_Settings_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ID_TreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents Add_Pset_ID_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Add_Pset_ID_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Add_Pset_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Add_Pset_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Add_Pset_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Add_Pset_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Add_Hardware_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Add_Hardware_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Add_Hardware_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Add_Hardware_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Add_Job_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Add_Job_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Add_Job_ID_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Add_Job_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Add_Job_ID_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Add_Job_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
