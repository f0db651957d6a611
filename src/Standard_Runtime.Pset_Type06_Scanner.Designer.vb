Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    Friend WithEvents Pset_Type06_Cycle_Scanner As System.Timers.Timer
    Private WithEvents Picture_Display_NavigationPage_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents Job_Display_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents Current_Pick_Light_Count_Display_SimpleLabelItem As DevExpress.XtraLayout.EmptySpaceItem

End Class
