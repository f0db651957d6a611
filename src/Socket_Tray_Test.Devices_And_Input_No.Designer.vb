Partial Class Socket_Tray_Test
    Inherits DevExpress.XtraEditors.XtraForm

    Dim IO_Box As Object
    Dim Socket_Tray As Socket_Tray
    Dim Port As Integer

    Friend WithEvents Socket_Tray_Input_No_SpintEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Socket_Tray_Input_No_SpintEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
