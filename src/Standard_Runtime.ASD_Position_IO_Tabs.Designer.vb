Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ASD_ControlPanel_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ASD_ControlPanel_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ASD_Manual_Start_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ASD_ControlPanel_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ASD_Manual_Start_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_ControlPanel_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Position_Work_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_ControlPanel_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Position_ControlPanel_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Position_Work_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NG_Release_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NG_Release_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ASD_Manual_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ASD_Auto_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ASD_Total_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ASD_NG_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem24 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ASD_Data_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ASD_Data_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IO_Status_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents IO_Status_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents IO_Status_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IO_Status_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IO_Status_Result_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Private WithEvents Save_Status_LabelControl As DevExpress.XtraEditors.LabelControl
    Private WithEvents Save_Status_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Friend WithEvents XtraTabControl2 As DevExpress.XtraTab.XtraTabControl
End Class
