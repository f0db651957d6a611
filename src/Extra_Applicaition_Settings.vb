' Shows a stored file path from the local-machine registry for editing and, once the user confirms
' closing, writes the trimmed edit back to the same value.
Imports DevExpress.XtraEditors
Public Class Extra_Applicaition_Settings
    Sub New()
        InitializeComponent()


        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\TELVIRIX_Settings", False)
        Dim file_path_value As Object
        If (key IsNot Nothing) Then
            file_path_value = key.GetValue("SP_FILE_path")
            ' A missing value comes back as Nothing, which Convert.ToString turns into an empty
            ' string.
            Path_MemoEdit.Text = Convert.ToString(file_path_value)
            key.Close()
        Else
            Path_MemoEdit.Text = ""
        End If


    End Sub
    Public Job_End_Barcode As String
    Private rm As New System.Resources.ResourceManager(System.Reflection.Assembly.GetEntryAssembly.GetName.Name & ".Resources", System.Reflection.Assembly.GetExecutingAssembly)
    Private Sub TELVIRIX_Background_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


    Private Sub Job_End_Barcode_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Set before the confirmation, so the field holds the edited text even when closing is
        ' cancelled.
        Job_End_Barcode = Path_MemoEdit.Text.Trim

        Dim close As Boolean
        close = XtraMessageBox.Show(rm.GetString("BeDeletedYOUWantToClose"), rm.GetString("Information"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK
        If close = False Then
            ' Cancelling keeps the form open and skips the registry write.
            e.Cancel = True
            Exit Sub
        End If
        ' CreateSubKey opens the key, or creates it when it is absent.
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\TELVIRIX_Settings")
        If (key IsNot Nothing) Then
            key.SetValue("SP_FILE_path", Path_MemoEdit.Text.Trim)
            key.Close()

        End If
        Me.Dispose()


    End Sub

End Class
