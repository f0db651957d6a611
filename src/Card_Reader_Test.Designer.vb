<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Card_Reader_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Card_Reader_Test))
        Me.Barcoder_Test_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Clear_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.Barcoder_Test_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Barcoder_Test_MemoEdit
        '
        resources.ApplyResources(Me.Barcoder_Test_MemoEdit, "Barcoder_Test_MemoEdit")
        Me.Barcoder_Test_MemoEdit.Name = "Barcoder_Test_MemoEdit"
        '
        'Barcoder_Test_MemoEdit.Properties
        '
        Me.Barcoder_Test_MemoEdit.Properties.Appearance.Font = CType(resources.GetObject("Barcoder_Test_MemoEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Barcoder_Test_MemoEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Barcoder_Test_MemoEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcoder_Test_MemoEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.Barcoder_Test_MemoEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.Barcoder_Test_MemoEdit.Properties.ReadOnly = True
        Me.Barcoder_Test_MemoEdit.TabStop = False
        '
        'Clear_SimpleButton
        '
        resources.ApplyResources(Me.Clear_SimpleButton, "Clear_SimpleButton")
        Me.Clear_SimpleButton.Appearance.Font = CType(resources.GetObject("Clear_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Clear_SimpleButton.Appearance.Options.UseFont = True
        Me.Clear_SimpleButton.Name = "Clear_SimpleButton"
        '
        'Card_Reader_Test
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Clear_SimpleButton)
        Me.Controls.Add(Me.Barcoder_Test_MemoEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Card_Reader_Test"
        CType(Me.Barcoder_Test_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Barcoder_Test_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Clear_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
