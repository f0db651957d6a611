Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private WithEvents Hardware_Data_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Hardware_Type_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Hardware_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Hardware_Name_RepositoryItemTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private WithEvents Pset_Data_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Pset_Data_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents Pset_ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Pset_Type_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Pset_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Job_Settings_GroupControl As DevExpress.XtraEditors.GroupControl


    Private WithEvents Job_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Job_Detail_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Private WithEvents Job_Detail_Data_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Job_Detail_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Job_Picture_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Job_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Job_Step_Count_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Private WithEvents Job_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Job_Signal_Device_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

End Class
