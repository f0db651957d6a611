Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Type07_Vision_Save_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type07_Vision_Save_Path_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Vision_Compare_OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Pset_Type07_Vision_Start_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type07_Vision_Finish_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type07_Vision_Start_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Vision_Finish_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Vision_Start_Delay_TimeSpanEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Vision_Finish_Delay_TimeSpanEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Vision_Start_Delay_TimeSpanEdit As DevExpress.XtraEditors.TimeSpanEdit
    Friend WithEvents Pset_Type07_Vision_Finish_Delay_TimeSpanEdit As DevExpress.XtraEditors.TimeSpanEdit
    Friend WithEvents Pset_Type07_Detail_Data_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type06_Detail_Data_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type05_Detail_Data_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type04_Detail_Data_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type02_Detail_Data_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type03_Detail_Data_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Pset_Type01_Detail_Data_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Hotspot_Socket_Selection_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Hotspot_Socket_Selection_DropDownButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Vision_Remote_Save_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type07_Vision_Remote_Save_Path_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Vision_Delete_Interval_SpinEdit As DevExpress.XtraEditors.SpinEdit
End Class
