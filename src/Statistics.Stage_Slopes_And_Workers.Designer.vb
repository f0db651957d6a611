Partial Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Stage8_Angle_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem25 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage_All_Angle_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage1_Slope_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage2_Slope_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage3_Slope_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage4_Slope_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage5_Slope_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage6_Slope_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage7_Slope_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Stage8_Slope_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Search_DataTable_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Search_Yield_Analysis_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Search_Torque_Analysis_BackgroundWorker As System.ComponentModel.BackgroundWorker
End Class
