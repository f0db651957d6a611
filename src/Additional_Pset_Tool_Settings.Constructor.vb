' The constructor of Additional_Pset_Tool_Settings (opened from Main_Pset_Settings). It takes
' the hotspot's extra-tool setting ("mode#type#id") that Load shows and FormClosing writes back.
Partial Public Class Additional_Pset_Tool_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New(ByVal Tool_Settings As String)

        ' This call is required by the designer.
        InitializeComponent()

        Me.Tool_Settings = If(Tool_Settings, "")
        rm = New System.Resources.ResourceManager(Me.GetType().FullName, Me.GetType().Assembly)

    End Sub

End Class
