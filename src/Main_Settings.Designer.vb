Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents FluentDesignFormControl1 As DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents Save_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Save_All_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Show_Keyboard_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents New_Station_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Delete_Station_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Add_Hardware_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Edit_Hardware_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Delete_Hardware_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Copy_Hardware_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Add_Pset_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Edit_Pset_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Delete_Pset_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Copy_Pset_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Add_User_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Edit_User_BarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
