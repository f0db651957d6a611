Imports System.Diagnostics.CodeAnalysis

Partial Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Hotspot_Settings_E1_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_E2_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_E3_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_E4_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_E2_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_E3_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_E4_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_E1_Offset_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_Save_Value_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Hotspot_Settings_E1_Offset_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Save_Value_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_E2_Offset_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_E3_Offset_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_E4_Offset_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_E2_Offset_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_E3_Offset_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_E4_Offset_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Start_Run_Timer As System.Timers.Timer
    Friend WithEvents Hotspot_Settings_Start_ColorEdit As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents Hotspot_Settings_Start_ColorEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_NG_ColorEdit As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents Hotspot_Settings_OK_ColorEdit As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents Hotspot_Settings_OK_ColorEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_NG_ColorEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Status_ToggleSwitch As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents Hotspot_Settings_Status_ToggleSwitch_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
