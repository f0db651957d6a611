' Collects the condition under which a job is aborted externally and returns it as comma-separated
' text. On closing, the handler checks the chosen abort type's input, asks for confirmation, and
' writes Job_Abort_Properties only on OK; Cancel keeps the form open.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.Utils.Svg
Imports System.Resources
Public Class Job_External_Abort_Settings

    ''' <summary>
    ''' Selects what is checked and written: 2 serial, 3 text path, 4 time; other values skip checks
    ''' and leave the result unchanged.
    ''' </summary>
    Private Abort_Type As Integer
    Public Job_Abort_Properties As String

    Private rm As ResourceManager

    Private Sub TELVIRIX_Background_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Job_External_Abort_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Select Case Abort_Type
            Case 2      'External Serial
                ' Blocks closing only when the trimmed message is empty and the port name differs
                ' from this literal.
                If External_Serial_Message_MemoEdit.Text.Trim = "" And External_Serial_PortName_ComboBoxEdit.Text <> "新檔案_1.txt" Then
                    XtraMessageBox.Show(rm.GetString(""), rm.GetString(""), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.Cancel = True
                    Exit Sub
                End If
            Case 3      'External_Txt_NavigationPage
                If External_Txt_Path_MemoEdit.Text.Trim = "" Then
                    XtraMessageBox.Show(rm.GetString(""), rm.GetString(""), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.Cancel = True
                    Exit Sub
                End If
            Case 4      'External_Time_NavigationPage
            Case Else
        End Select

        If XtraMessageBox.Show(rm.GetString(""), rm.GetString(""), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            Select Case Abort_Type
                Case 2      'External Serial
                    ' For example, port COM3 with message " STOP " gives "COM3,秒,STOP"; only the
                    ' message is trimmed.
                    Job_Abort_Properties = External_Serial_PortName_ComboBoxEdit.Text & ",秒," & External_Serial_Message_MemoEdit.Text.Trim
                Case 3      'External_Txt_NavigationPage
                    ' The first field stays empty, so the path is always the third field.
                    Job_Abort_Properties = ",秒," & External_Txt_Path_MemoEdit.Text
                Case 4      'External_Time_NavigationPage
                    ' For example, 30 with reset index 1 gives "30,秒,1".
                    Job_Abort_Properties = Time_Abort_SpinEdit.Value.ToString & ",秒," & Time_Reset_ComboBoxEdit.SelectedIndex.ToString
            End Select
            ' Job_Abort_Properties stays readable on this instance after disposal.
            Me.Dispose()
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub External_Txt_Path_GroupControl_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles External_Txt_Path_GroupControl.CustomButtonClick
        Dim fbd As New FolderBrowserDialog
        If fbd.ShowDialog = DialogResult.OK Then
            External_Txt_Path_MemoEdit.Text = fbd.SelectedPath
        End If
        ' Disposed whether or not a folder was chosen.
        fbd.Dispose()
    End Sub
End Class
