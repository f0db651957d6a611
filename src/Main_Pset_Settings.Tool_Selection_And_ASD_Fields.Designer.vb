Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Tool_Selection_5_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Selection_6_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Selection_7_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Selection_8_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Select_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Tool_Selection_1_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Selection_2_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Selection_3_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Selection_4_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Selection_5_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Selection_6_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Selection_7_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Selection_8_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    '멀티 디바이스 관련
    Friend WithEvents Pset_Type01_Device_Type_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Pset_Type01_Device_Type_DropDownButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    'ASD 작업 관련
    Friend WithEvents Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type01_ASD_Selection_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Pset_Type01_ASD_Selection_DropDownButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ASD_Selection_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents ASD_Selection_LayoutControl As DevExpress.XtraLayout.LayoutControl
End Class
