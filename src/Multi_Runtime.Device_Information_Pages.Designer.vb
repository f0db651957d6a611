Partial Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Barcode_CheckBox_SvgImageCollection As DevExpress.Utils.SvgImageCollection
    Friend WithEvents Barcode_Main_Display_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Private WithEvents Barcode_Main_Display_Detail_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents Bottom_Message_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents Bottom_Message_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Device_Detail_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Device_Information_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Device_Information_Tool_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Device_Information_Barcode_Scanner_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Device_Information_Card_Reader_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Device_Information_IO_Box_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Device_Information_Position_Module_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Device_Information_Tower_Light_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Device_Information_Measure_Module_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Device_Information_General_Input_Serial_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Device_Information_General_Output_Serial_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Tool_Information_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Device_Information_Tool_ID_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Device_Information_Tool_Type_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Device_Information_Tool_Serial_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Device_Information_Tool_Communication_Parameter_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Tool_Information_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Device_Information_Tool_ID_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Device_Information_Tool_Type_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Device_Information_Tool_Serial_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Device_Information_Tool_Communication_Parameter_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Device_Information_Barcode_Scanner_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Device_Information_Barcode_Scanner_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Device_Information_Barcode_Scanner_Type_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Device_Information_Barcode_Scanner_Parameter_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Device_Information_Barcode_Scanner_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Device_Information_Barcode_Scanner_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Device_Information_Barcode_Scanner_Type_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Device_Information_Barcode_Scanner_Parameter_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
