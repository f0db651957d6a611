Partial Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Position_Module_Sensor_Count_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DIO_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents DIO_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Torque_Curve_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Module_Input_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Module_Output_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Module_Input_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Module_Output_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Enable_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Starting_Conditions_DropDownButton As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents Tool_Starting_Conditions_PopupControlContainer As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Tool_Starting_Conditions_PopupControlContainer_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Tool_Starting_Conditions_PopupControlContainer_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Tool_Starting_Conditions_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Tool_Starting_Conditions_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Tool_Starting_Conditions_ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Tool_Starting_Conditions_Detail_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Tool_Starting_Conditions_GridControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Starting_Conditions_RepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

End Class
