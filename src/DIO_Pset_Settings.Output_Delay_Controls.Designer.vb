Partial Class DIO_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Output4_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output5_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output6_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output7_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output8_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output1_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output1_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output2_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output3_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output4_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output2_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output3_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output4_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output5_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output6_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output7_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output8_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output5_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output6_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output7_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output8_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output9_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output9_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output9_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output9_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output10_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output11_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output12_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output13_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
End Class
