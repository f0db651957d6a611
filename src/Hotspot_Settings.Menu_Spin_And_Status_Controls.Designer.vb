Partial Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Hotspot_Settings_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hotspot_Settings_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Save_Offset_Value_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Hotspot_Settings_Save_Offset_Value_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents New_Hotspot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Hotspot_Settings_Hotspot_ID_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Hotspot_Settings_Save_Status_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents Hotspot_Settings_Save_Status_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Hide_Save_Status_Timer As System.Timers.Timer
    Friend WithEvents Move_Hotspot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cancel_Move As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents Hotspot_Settings_E1_Current_Value_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Hotspot_Settings_E2_Current_Value_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Hotspot_Settings_E3_Current_Value_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Hotspot_Settings_E4_Current_Value_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Read_Position_Value_Timer As System.Timers.Timer
    Friend WithEvents Hotspot_Settings_Picture_SidePanel_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Hotspot_Settings_Pset_ID_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Clear_Pic As System.Windows.Forms.ToolStripMenuItem
End Class
