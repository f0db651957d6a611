Partial Class Pick_Light_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Pick_Light_Bit_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pick_Light_Bit_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Sequence1_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Sequence8_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Sequence7_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Sequence6_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Sequence5_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Sequence4_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Sequence3_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Sequence2_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Sequence1_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Pick_Light_Bit_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Sequence2_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence3_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence4_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence5_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence6_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence7_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence8_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence1_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence1_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence2_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Sequence3_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Sequence4_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Sequence2_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence3_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence4_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence5_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Sequence6_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Sequence7_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Sequence8_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Sequence5_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence6_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence7_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Sequence8_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
