<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FileViewer
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileViewer))
        Me.RichEditControl1 = New DevExpress.XtraRichEdit.RichEditControl()
        Me.SuspendLayout()
        '
        'RichEditControl1
        '
        resources.ApplyResources(Me.RichEditControl1, "RichEditControl1")
        Me.RichEditControl1.Name = "RichEditControl1"
        Me.RichEditControl1.Options.DocumentCapabilities.HeadersFooters = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.RichEditControl1.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.RichEditControl1.Options.Layout.PrintLayoutView.AllowTablesToExtendIntoMargins = True
        Me.RichEditControl1.Options.Layout.PrintLayoutView.MatchHorizontalTableIndentsToTextEdge = True
        Me.RichEditControl1.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.RichEditControl1.ReadOnly = True
        Me.RichEditControl1.Views.PrintLayoutView.AdjustColorsToSkins = True
        Me.RichEditControl1.Views.PrintLayoutView.MaxHorizontalPageCount = 1
        Me.RichEditControl1.Views.SimpleView.AdjustColorsToSkins = True
        Me.RichEditControl1.Views.SimpleView.AllowDisplayLineNumbers = True
        '
        'FileViewer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RichEditControl1)
        Me.IconOptions.ShowIcon = False
        Me.Name = "FileViewer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RichEditControl1 As DevExpress.XtraRichEdit.RichEditControl
End Class
