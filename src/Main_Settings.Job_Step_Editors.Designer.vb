Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private WithEvents Job_Step_Start_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Job_Excel_Ouput_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Job_Cycle_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Job_Description_TextEdit As DevExpress.XtraEditors.MemoEdit
    Private WithEvents Job_External_Abort_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Job_Detail_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Job_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_Step_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_Step_Start_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_Description_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_Excel_Ouput_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_Picture_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_Signal_Device_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_External_Abort_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Step_Detail_Data_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Step_Detail_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Step_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Step_Screen_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Private WithEvents Step_Work_Time_TimeSpanEdit As DevExpress.XtraEditors.TimeSpanEdit
    Private WithEvents Step_Finish_Delay_TimeSpinEdit As DevExpress.XtraEditors.TimeSpanEdit
End Class
