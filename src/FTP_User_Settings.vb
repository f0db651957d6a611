' Loads an FTP user name and password from an INI file under the startup folder into two text
' boxes, and on closing asks whether to save them back. OK writes both values and disposes the
' form. Cancel keeps it open.
Imports System.Reflection

Public Class FTP_User_Settings

    ''' <summary>
    ''' The resource base name comes from the entry assembly's name plus ".Language", but it is
    ''' looked up in the executing assembly.
    ''' </summary>
    Private rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(Assembly.GetEntryAssembly.GetName.Name & ".Language", Assembly.GetExecutingAssembly())

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        FTP_User_Name_TextEdit.Text = INI.GetStrFromINI("String", "FTP_User_Name", "", Application.StartupPath & "\Parameters\Background_DBSettings.ini")
        FTP_User_Pwd_TextEdit.Text = INI.GetStrFromINI("String", "FTP_User_Pwd", "", Application.StartupPath & "\Parameters\Background_DBSettings.ini")
    End Sub

    Private Sub TELVIRIX_Background_Settings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Backup_Settings_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The title text sits between two localized strings to form the prompt.
        If DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Save_Confirm_Prefix") & Text & rm.GetString("Save_Confirm_Suffix"), rm.GetString("Message_Title"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            INI.WriteStrINI("String", "FTP_User_Name", FTP_User_Name_TextEdit.Text, Application.StartupPath & "\Parameters\Background_DBSettings.ini")
            INI.WriteStrINI("String", "FTP_User_Pwd", FTP_User_Pwd_TextEdit.Text, Application.StartupPath & "\Parameters\Background_DBSettings.ini")
            System.Threading.Thread.Sleep(100)
            Dispose()
        Else
            ' Cancelling the close keeps the form open with the unsaved edits still in the boxes.
            e.Cancel = True
        End If
    End Sub

End Class
