Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Socket_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Socket_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Pset_Type07_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Type07_Detail_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Pset_Type07_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Pset_Type07_Device_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type07_Help_Document_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type07_Help_Video_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pset_Type07_Display_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Pset_Type07_Vision_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Pset_Type07_Detail_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Pset_Type07_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Device_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Display_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Help_Document_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Vision_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pset_Type07_Help_Video_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
