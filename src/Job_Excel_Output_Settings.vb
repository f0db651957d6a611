Imports System.Resources
Imports DevExpress.XtraEditors

Public Class Job_Excel_Output_Settings

    ''' <summary>
    ''' Read by the caller after the form closes; it receives the trimmed text box value.
    ''' </summary>
    Public Job_Excel_Output_Path As String

    Dim rm As ResourceManager

    Private Sub Excel_Path_GroupControl_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles Excel_Path_GroupControl.CustomButtonClick
        Dim folderDlg As New FolderBrowserDialog
        ' Cancelling the dialog leaves the text box unchanged.
        Dim isOk As Boolean = folderDlg.ShowDialog = DialogResult.OK
        If isOk Then
            Dim strDir = folderDlg.SelectedPath
            Excel_Path_MemoEdit.Text = strDir
        End If
        ' Runs whether or not a folder was chosen.
        folderDlg.Dispose()
    End Sub

    Private Sub Job_Excel_Output_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A whitespace-only path counts as empty, and setting e.Cancel keeps the form open for
        ' correction.
        Dim pathEmpty As Boolean = Excel_Path_MemoEdit.Text.Trim() = ""
        If pathEmpty Then
            XtraMessageBox.Show(rm.GetString("Label_FolderPathEmpty"), rm.GetString("Label_Error"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
            Exit Sub
        End If
        ' OrElse shows the prompt only when the folder is missing; for example, a typed
        ' nonexistent path passes only if the user answers OK, while Cancel keeps the form open.
        Dim isOk As Boolean = IO.Directory.Exists(Excel_Path_MemoEdit.Text.Trim()) OrElse XtraMessageBox.Show(rm.GetString("Label_FolderPathNotExist"), rm.GetString("Label_Error"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK
        If Not isOk Then e.Cancel = True : Exit Sub
        ' This is set only for an existing folder, or after the user confirms a missing one with OK.
        ' Otherwise the field is left unchanged.
        Job_Excel_Output_Path = Excel_Path_MemoEdit.Text.Trim()
        Me.Dispose()
    End Sub

End Class
