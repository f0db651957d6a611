<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SplashScreen
    Inherits DevExpress.XtraSplashScreen.SplashScreen

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Private WithEvents Main_Logo_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Private WithEvents labelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents marqueeProgressBarControl1 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Private WithEvents Version_LabelControl As DevExpress.XtraEditors.LabelControl

    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen))
        Me.labelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.labelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.marqueeProgressBarControl1 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.Version_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Main_Logo_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.marqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_Logo_PictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labelControl2
        '
        resources.ApplyResources(Me.labelControl2, "labelControl2")
        Me.labelControl2.Name = "labelControl2"
        '
        'labelControl1
        '
        Me.labelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        resources.ApplyResources(Me.labelControl1, "labelControl1")
        Me.labelControl1.Name = "labelControl1"
        '
        'marqueeProgressBarControl1
        '
        resources.ApplyResources(Me.marqueeProgressBarControl1, "marqueeProgressBarControl1")
        Me.marqueeProgressBarControl1.Name = "marqueeProgressBarControl1"
        Me.marqueeProgressBarControl1.Properties.LookAndFeel.SkinName = "DevExpress Style"
        Me.marqueeProgressBarControl1.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        '
        'Version_LabelControl
        '
        resources.ApplyResources(Me.Version_LabelControl, "Version_LabelControl")
        Me.Version_LabelControl.Appearance.Options.UseTextOptions = True
        Me.Version_LabelControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Version_LabelControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Version_LabelControl.Name = "Version_LabelControl"
        '
        'Main_Logo_PictureEdit
        '
        Me.Main_Logo_PictureEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.Main_Logo_PictureEdit.EditValue = Global.TELVIRIX.My.Resources.Resources.BMS_Logo
        resources.ApplyResources(Me.Main_Logo_PictureEdit, "Main_Logo_PictureEdit")
        Me.Main_Logo_PictureEdit.Name = "Main_Logo_PictureEdit"
        Me.Main_Logo_PictureEdit.Properties.AllowFocused = False
        Me.Main_Logo_PictureEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Main_Logo_PictureEdit.Properties.Appearance.Options.UseBackColor = True
        Me.Main_Logo_PictureEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Main_Logo_PictureEdit.Properties.ShowMenu = False
        Me.Main_Logo_PictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'SplashScreen
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Version_LabelControl)
        Me.Controls.Add(Me.Main_Logo_PictureEdit)
        Me.Controls.Add(Me.labelControl2)
        Me.Controls.Add(Me.labelControl1)
        Me.Controls.Add(Me.marqueeProgressBarControl1)
        Me.Name = "SplashScreen"
        CType(Me.marqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_Logo_PictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
