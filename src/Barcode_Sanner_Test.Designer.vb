<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Barcode_Sanner_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Barcode_Sanner_Test))
        Barcoder_Test_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Clear_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Change_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        DirectCast(Barcoder_Test_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Barcoder_Test_MemoEdit
        ' 
        resources.ApplyResources(Barcoder_Test_MemoEdit, "Barcoder_Test_MemoEdit")
        Barcoder_Test_MemoEdit.Name = "Barcoder_Test_MemoEdit"
        Barcoder_Test_MemoEdit.Properties.Appearance.Font = CType(resources.GetObject("Barcoder_Test_MemoEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Barcoder_Test_MemoEdit.Properties.Appearance.ForeColor = Color.Black
        Barcoder_Test_MemoEdit.Properties.Appearance.Options.UseFont = True
        Barcoder_Test_MemoEdit.Properties.Appearance.Options.UseForeColor = True
        Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.BackColor = Color.White
        Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.ForeColor = Color.Black
        Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Barcoder_Test_MemoEdit.Properties.ReadOnly = True
        Barcoder_Test_MemoEdit.TabStop = False
        ' 
        ' Clear_SimpleButton
        ' 
        resources.ApplyResources(Clear_SimpleButton, "Clear_SimpleButton")
        Clear_SimpleButton.Appearance.Font = CType(resources.GetObject("Clear_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Clear_SimpleButton.Appearance.Options.UseFont = True
        Clear_SimpleButton.Name = "Clear_SimpleButton"
        ' 
        ' Change_SimpleButton
        ' 
        resources.ApplyResources(Change_SimpleButton, "Change_SimpleButton")
        Change_SimpleButton.Appearance.Font = CType(resources.GetObject("Change_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Change_SimpleButton.Appearance.Options.UseFont = True
        Change_SimpleButton.Name = "Change_SimpleButton"
        ' 
        ' Barcode_Sanner_Test
        ' 
        resources.ApplyResources(Me, "$this")
        Appearance.BackColor = SystemColors.Control
        Appearance.Options.UseBackColor = True
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Controls.Add(Change_SimpleButton)
        Controls.Add(Clear_SimpleButton)
        Controls.Add(Barcoder_Test_MemoEdit)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "Barcode_Sanner_Test"
        CType(Barcoder_Test_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)

    End Sub

    Friend WithEvents Barcoder_Test_MemoEdit As DevExpress.XtraEditors.MemoEdit

    Friend WithEvents Clear_SimpleButton As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents Change_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
