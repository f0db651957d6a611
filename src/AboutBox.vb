' Fills an about dialog when it loads and closes it from the OK button. The window title and
' version label use their designer text as format patterns. The company label comes from a
' version.ini entry beside the executable, or from assembly info if that entry is empty.
Partial Public NotInheritable Class AboutBox
    Implements IDisposable

    Private rm As Resources.ResourceManager

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Cleanup has already run through Dispose(True), so finalization is skipped.
        GC.SuppressFinalize(Me)
    End Sub

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            ' Without a title, the assembly name minus its last dot segment is used, e.g.
            ' "Sales.Client" gives "Sales".
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' The designer text needs a {0} placeholder, or the title stays unchanged.
        Me.Text = String.Format(Me.Text, applicationTitle)
        Me.LabelVersion.Text = String.Format(Me.LabelVersion.Text, My.Application.Info.Version.ToString)

        Dim sPath As String = Application.StartupPath
        ' The key "cat" in section "Version" is read with an empty default, so a missing file or
        ' key falls back to CompanyName.
        Dim str As String = INI.GetStrFromINI("Version", "cat", "", sPath & "\version.ini")
        If str = "" Then
            str = My.Application.Info.CompanyName
        End If
        ' Initialize all of the text displayed on the About Box.
        Me.LogoPictureBox.Image = My.Resources.BMS_Logo
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = str
        Me.TextBoxDescription.Text = My.Application.Info.Description & vbCrLf & "Lanravel TELVIRIX " & vbCrLf & FuncCommon.GetFileVersionInfo()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
