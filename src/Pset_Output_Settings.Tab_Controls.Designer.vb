Partial Class Pset_Output_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Output_Settings_XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents IO_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Protocol_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents IO_XtraTabPage_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents IO_XtraTabPage_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents IO_Module_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents IO_Module_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Tightening_OK_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents IO_Tightening_NOK_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents IO_Pset_OK_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_XtraTabPage_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Protocol_Module_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Protocol_XtraTabPage_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Protocol_Module_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Tightening_OK_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Pset_OK_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents IO_Pset_Running_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Pset_Running_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Pset_NOK_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Pset_NOK_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Protocol_Tightening_OK_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Protocol_Tightening_NOK_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Protocol_Pset_OK_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Protocol_Pset_NOK_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Protocol_Pset_Running_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
End Class
