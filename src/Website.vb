Public Class Website

    Private rm As System.Resources.ResourceManager

    Public Sub New(WebAddress As String)
        rm = New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.TextEdit1.Text = rm.GetString("PreURL") & WebAddress
        ' Overrides the designer's default start page with the given address.
        Me.WebBrowser1.Navigate(WebAddress)

    End Sub
End Class
