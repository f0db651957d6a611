Partial Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Hotspot_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Hotspot_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Hotspot_Settings_Picture_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Hotspot_Settings_Hotspot_Left_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_Hotspot_Top_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_Hotspot_Width_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_Hotspot_Height_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Hotspot_Settings_Picture_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Pset_ID_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Hotspot_ID_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Hotspot_Left_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Hotspot_Top_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Hotspot_Height_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Hotspot_Width_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Load_Picture_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Hotspot_Settings_New_Hotspot_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Hotspot_Settings_Load_Picture_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_New_Hotspot_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Close_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Background_Image_OpenFileDialog As OpenFileDialog
    Friend WithEvents Hotspot_Settings_E1_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
End Class
