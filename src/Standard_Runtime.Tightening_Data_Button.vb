' Handles the tightening-data button on the runtime form by reusing a form that the OpenForms
' lookup finds, or otherwise opening a new Tightening_Data_Search window.
Imports System.Management

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Next_Bolt_SimpleButton_Click(sender As Object, e As EventArgs) Handles Next_Bolt_SimpleButton.Click

    End Sub


    Private Sub Show_Tightening_Data_SimpleButton_Click(sender As Object, e As EventArgs) Handles Show_Tightening_Data_SimpleButton.Click
        Dim MainFormStandard_form As Form = Application.OpenForms("")
        Dim Is_Nothing As Boolean = MainFormStandard_form Is Nothing
        Dim form As Tightening_Data_Search
        If Is_Nothing Then
            form = New Tightening_Data_Search
            form.Show()
            form.Activate()
        Else
            ' Setting WindowState to Normal also restores the found window if it was minimized.
            MainFormStandard_form.Activate()
            MainFormStandard_form.WindowState = FormWindowState.Normal
        End If
    End Sub
End Class
