Partial Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents Change_User_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents Change_User_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Change_User_CN_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemPopupContainerEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents User_List_Card_NoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Message_AlertControl As DevExpress.XtraBars.Alerter.AlertControl
    Friend WithEvents Job_ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Device_Connect_Status_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
