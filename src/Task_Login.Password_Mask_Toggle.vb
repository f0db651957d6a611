' Double-clicking the password box switches it between showing asterisks and showing the typed
' text.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Partial Public Class Task_Login
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub User_Pwd_TextEdit_DoubleClick(sender As Object, e As EventArgs) Handles User_Pwd_TextEdit.DoubleClick
        If User_Pwd_TextEdit.Properties.PasswordChar = "*" Then
            ' Nothing converts to the null character, which turns masking off and shows the text
            ' plainly.
            User_Pwd_TextEdit.Properties.PasswordChar = Nothing
        Else
            User_Pwd_TextEdit.Properties.PasswordChar = "*"
        End If
    End Sub

End Class
