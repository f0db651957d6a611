' Backs the type 07 help-video and display-message editors of the settings form. The video
' editor's Open button stores a chosen file path in both the editor text and Pset_Help_Video, and
' its Play button shows that text's file in a modal Video_Viewer. The memo's value reaches
' Pset_Display_Message only when focus leaves it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Management
Imports System.IO
Imports System.Resources

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Pset_Type07_Help_Video_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Pset_Type07_Help_Video_ButtonEdit.ButtonClick
        Dim edit As ButtonEdit = CType(sender, ButtonEdit)
        ' The button's Tag picks the action, and a tag other than "Open" or "Play" does nothing.
        Dim ItemName As String = e.Button.Tag.ToString()
        Select Case ItemName
            Case "Open"
                ' Cancelling the dialog leaves both the editor text and Pset_Help_Video unchanged.
                Dim dlg_Result As Boolean = Pset_Help_Video_OpenFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK
                If dlg_Result Then
                    Dim file As String = Pset_Help_Video_OpenFileDialog.FileName
                    Pset_Type07_Help_Video_ButtonEdit.Text = file
                    Pset_Help_Video = file
                End If
            Case "Play"
                ' Play checks the editor's text rather than Pset_Help_Video, so an empty or
                ' missing path shows the message box instead of the viewer.
                Dim exist As Boolean = System.IO.File.Exists(edit.Text)
                If exist Then
                    Dim videoViewer As Video_Viewer = New Video_Viewer(edit.Text)
                    videoViewer.ShowDialog()
                Else
                    Dim args As DevExpress.XtraEditors.XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    args.Caption = rm.GetString("NoTranslate")
                    args.Text = rm.GetString("NoTranslate")
                    args.Buttons = New DialogResult() {DialogResult.OK}
                    XtraMessageBox.Show(args)
                End If
        End Select
    End Sub
    Private Sub Pset_Type07_Display_Message_MemoEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Display_Message_MemoEdit.Leave
        Dim edit As MemoEdit = CType(sender, MemoEdit)
        ' Typed text is not saved until focus moves away from the memo.
        Pset_Display_Message = edit.EditValue
    End Sub
End Class
