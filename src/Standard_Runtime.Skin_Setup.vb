Imports System.IO.Ports
Imports System.Threading.Thread

Imports DevExpress.Skins
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Runs once, before the first instance exists, so skinning applies to every window.
    ''' </summary>
    Shared Sub New()
        'Allow DevExpress Forms to use Skins at Runtime
        SkinManager.EnableFormSkins()

    End Sub


End Class
