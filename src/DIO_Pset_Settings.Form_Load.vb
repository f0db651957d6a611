' When the form loads, shows its settings data for the current IO_Type value.
Imports DevExpress.XtraEditors

Partial Public Class DIO_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Pset05_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Display_Pset05_Settings_Data(IO_Type)
    End Sub
End Class
