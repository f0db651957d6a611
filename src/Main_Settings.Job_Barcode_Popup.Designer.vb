Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents Pset_List_Select_CheckedListBoxControl As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents NavigationPage3 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Job_Barcode_Settings_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer

    Friend WithEvents Job_Barcode_Settings_PopupControlContainer_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Job_Barcode_Selection4_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Job_Barcode_Selection3_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Job_Barcode_Selection2_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Job_Barcode_Selection1_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Job_Identification_Code_Store_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Job_Barcode_Selection4_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Job_Barcode_Selection3_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Job_Barcode_Selection2_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Job_Barcode_Selection1_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Job_Identification_Code_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents Job_Barcode_Scan_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit

    Friend WithEvents Job_Barcode_Settings_PopupControlContainer_Root As DevExpress.XtraLayout.LayoutControlGroup

    Friend WithEvents Job_Identification_Code_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Job_Barcode_Selection1_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Job_Barcode_Selection2_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Job_Barcode_Selection3_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Job_Barcode_Selection4_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Job_Barcode_Scan_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Job_Identification_Code_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Job_Barcode_Selection1_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Job_Barcode_Selection2_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Job_Barcode_Selection3_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Job_Barcode_Selection4_Store_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Remote_Vision_Inspection_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

End Class
