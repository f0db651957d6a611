' Fills the form with settings data when it loads, and on closing asks the user to confirm saving:
' OK saves and lets the close go ahead, Cancel keeps the form open.
Partial Public Class Pset_Output_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Pset05_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Display_Pset05_Settings_Data()
    End Sub

    Private Sub Display_Pset05_Settings_Data()
    End Sub

    Private Sub TELVIRIX_Pset05_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Result As Boolean

        ' Ask whether to save the settings before the form is closed
        Result = MessageBox.Show(rm.GetString("Msg_23108"), rm.GetString("SaveTitle"),
                         MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK
        If Result = True Then
            ' The save runs before the handler returns, so the settings are written before the
            ' form closes.
            Save_Pset05_Settings_Data()
        Else
            ' Cancelling the event stops the close, so the form stays open unless OK is chosen.
            e.Cancel = True
        End If
    End Sub

End Class
