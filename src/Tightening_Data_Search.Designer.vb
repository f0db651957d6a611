Partial Class Tightening_Data_Search
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Datetime_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Barcode_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Pset_ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Batch_No_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Batch_Size_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Set_Torque_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Max_Torque_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Min_Torque_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Real_Torque_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Set_Angle_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Max_Angle_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Min_Angle_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Real_Angle_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Torque_Status_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Angle_Status_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Tightening_Status_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Redo_Count_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Worker_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Additional_Data_4_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Clear_Button As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Export_Button As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Search_Button As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Up_Date_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents VIN_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DateEdit2 As DevExpress.XtraEditors.DateEdit

    Private WithEvents Read_Sqlite_Database_BackgroundWorker As System.ComponentModel.BackgroundWorker

End Class
