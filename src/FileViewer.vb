Imports System.ComponentModel
Imports System.Resources

Public Class FileViewer
    Private rm As ResourceManager


    Public Sub New(ByVal Pdf_Path As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        rm = New System.Resources.ResourceManager(Me.[GetType]().FullName, System.Reflection.Assembly.GetExecutingAssembly())
        ' Must follow InitializeComponent, which creates RichEditControl1; the control is
        ' read-only, so the document can't be edited.
        RichEditControl1.LoadDocument(Pdf_Path)
    End Sub

End Class
