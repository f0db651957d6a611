Partial Class Job_Multi_Barcode_Enter
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents TELVIRIX_Multi_Barcode_Enter_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents TELVIRIX_Multi_Barcode_Enter_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Barcode_1_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_2_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_3_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_4_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_5_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_6_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_7_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_8_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_9_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Barcode_10_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Barcode_1_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Barcode_2_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Barcode_3_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Barcode_4_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Barcode_5_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Barcode_6_TextEdit As DevExpress.XtraEditors.ButtonEdit

End Class
