Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents DIO_Input_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DIO_Input_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Tool_Inpos_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Tool_Inpos_Input_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Inpos_Module_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Inpos_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Tool_Inpos_Module_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_Input_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_Settings_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Tool_Inpos_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Inpos_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_Error_Output_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Inpos_Error_Output_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Tool_Inpos_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_Error_Output_Display_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Inpos_Output_Display_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Inpos_Output_Display_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Inpos_Error_Output_Display_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Error_Display_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Calibration_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tool_Test_Connect_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Barcode_Scanner_Test_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
