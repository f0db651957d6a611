Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ASD_Module_Selection_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ASD_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ASD_Selection_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ASD_Module_Selection_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ASD_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ASD_Channel_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ASD_Channel_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Angle_Rate_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Angle_Rate_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Settings_NavigationFrame_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Socket_Selection_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Socket_Selection_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Socket_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Socket_Reminder_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Socket_Selection_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Socket_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Reminder_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
