Partial Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Type07_Vision_Delete_Interval_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Pset_Type01_Output_Settings_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pset_Type01_Output_Settings_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Store_Database_BackgroundWorker As System.ComponentModel.BackgroundWorker
End Class
