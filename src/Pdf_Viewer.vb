Imports System.Reflection

Public Class Pdf_Viewer
    Dim rm As Resources.ResourceManager
    Public Sub New(Pdf_Path As String)
        ' Looks up resources by this class's full type name within the executing assembly.
        rm = New Resources.ResourceManager(Me.GetType.FullName, Assembly.GetExecutingAssembly)
        InitializeComponent()

        ' The caller's path goes to the viewer unchanged.
        PdfViewer1.DocumentFilePath = Pdf_Path
    End Sub
End Class
