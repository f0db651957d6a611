<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Manual_Barcode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Manual_Barcode))
        Me.Barcoder_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Confirm_Barcode_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Close_Timer = New System.Timers.Timer()
        Me.Cancel_Barcode_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.OK_Timer = New System.Timers.Timer()
        CType(Me.Barcoder_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Close_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OK_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Barcoder_MemoEdit
        '
        resources.ApplyResources(Me.Barcoder_MemoEdit, "Barcoder_MemoEdit")
        Me.Barcoder_MemoEdit.Name = "Barcoder_MemoEdit"
        Me.Barcoder_MemoEdit.Properties.Appearance.Font = CType(resources.GetObject("Barcoder_MemoEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Barcoder_MemoEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Barcoder_MemoEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcoder_MemoEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Barcoder_MemoEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Barcoder_MemoEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Barcoder_MemoEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Barcoder_MemoEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Barcoder_MemoEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Barcoder_MemoEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Barcoder_MemoEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Barcoder_MemoEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.Barcoder_MemoEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("Barcoder_MemoEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.Barcoder_MemoEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.Barcoder_MemoEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.Barcoder_MemoEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.Barcoder_MemoEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.Barcoder_MemoEdit.TabStop = False
        '
        'Confirm_Barcode_SimpleButton
        '
        Me.Confirm_Barcode_SimpleButton.AllowFocus = False
        Me.Confirm_Barcode_SimpleButton.Appearance.Font = CType(resources.GetObject("Confirm_Barcode_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Confirm_Barcode_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Confirm_Barcode_SimpleButton.Appearance.Options.UseFont = True
        Me.Confirm_Barcode_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Confirm_Barcode_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Confirm_Barcode_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Confirm_Barcode_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Confirm_Barcode_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Confirm_Barcode_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Confirm_Barcode_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.DimGray
        Me.Confirm_Barcode_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Confirm_Barcode_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Confirm_Barcode_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Confirm_Barcode_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Confirm_Barcode_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Confirm_Barcode_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Confirm_Barcode_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Confirm_Barcode_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Confirm_Barcode_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Confirm_Barcode_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Confirm_Barcode_SimpleButton, "Confirm_Barcode_SimpleButton")
        Me.Confirm_Barcode_SimpleButton.Name = "Confirm_Barcode_SimpleButton"
        '
        'Close_Timer
        '
        Me.Close_Timer.SynchronizingObject = Me
        '
        'Cancel_Barcode_SimpleButton
        '
        Me.Cancel_Barcode_SimpleButton.AllowFocus = False
        Me.Cancel_Barcode_SimpleButton.Appearance.Font = CType(resources.GetObject("Cancel_Barcode_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Cancel_Barcode_SimpleButton.Appearance.Options.UseFont = True
        Me.Cancel_Barcode_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Cancel_Barcode_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Cancel_Barcode_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Cancel_Barcode_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Cancel_Barcode_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Cancel_Barcode_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.DimGray
        Me.Cancel_Barcode_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Cancel_Barcode_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Cancel_Barcode_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Cancel_Barcode_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Cancel_Barcode_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Cancel_Barcode_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Cancel_Barcode_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Cancel_Barcode_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Cancel_Barcode_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Cancel_Barcode_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Cancel_Barcode_SimpleButton, "Cancel_Barcode_SimpleButton")
        Me.Cancel_Barcode_SimpleButton.Name = "Cancel_Barcode_SimpleButton"
        '
        'OK_Timer
        '
        Me.OK_Timer.Interval = 500.0R
        Me.OK_Timer.SynchronizingObject = Me
        '
        'Manual_Barcode
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Cancel_Barcode_SimpleButton)
        Me.Controls.Add(Me.Confirm_Barcode_SimpleButton)
        Me.Controls.Add(Me.Barcoder_MemoEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Manual_Barcode"
        CType(Me.Barcoder_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Close_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OK_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Barcoder_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Confirm_Barcode_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Close_Timer As Timers.Timer
    Friend WithEvents Cancel_Barcode_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OK_Timer As Timers.Timer
End Class
