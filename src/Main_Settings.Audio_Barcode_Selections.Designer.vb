Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents Audio_Mode_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Audio_Volume_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Audio_Volume_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Audio_Mode_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Job_Barcode_Selection5_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection5_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection6_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection6_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection7_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection7_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection8_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection8_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection9_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection9_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection10_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection10_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Barcode_Selection5_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection5_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection6_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection6_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection7_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection7_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection8_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection8_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection9_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection9_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection10_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection10_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection1_Desc_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Job_Barcode_Selection1_Desc_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Barcode_Selection2_Desc_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Barcode_Selection3_Desc_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Barcode_Selection4_Desc_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Barcode_Selection5_Desc_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Job_Barcode_Selection6_Desc_TextEdit As DevExpress.XtraEditors.TextEdit
End Class
