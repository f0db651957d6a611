<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AboutBox
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(AboutBox))
        OKButton = New Button()
        TextBoxDescription = New TextBox()
        LabelCompanyName = New Label()
        LabelCopyright = New Label()
        LabelVersion = New Label()
        LabelProductName = New Label()
        TableLayoutPanel = New TableLayoutPanel()
        LogoPictureBox = New PictureBox()
        TableLayoutPanel.SuspendLayout()
        CType(LogoPictureBox, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' OKButton
        ' 
        resources.ApplyResources(OKButton, "OKButton")
        OKButton.DialogResult = DialogResult.Cancel
        OKButton.Name = "OKButton"
        ' 
        ' TextBoxDescription
        ' 
        resources.ApplyResources(TextBoxDescription, "TextBoxDescription")
        TextBoxDescription.Name = "TextBoxDescription"
        TextBoxDescription.ReadOnly = True
        TextBoxDescription.TabStop = False
        ' 
        ' LabelCompanyName
        ' 
        resources.ApplyResources(LabelCompanyName, "LabelCompanyName")
        LabelCompanyName.Name = "LabelCompanyName"
        ' 
        ' LabelCopyright
        ' 
        resources.ApplyResources(LabelCopyright, "LabelCopyright")
        LabelCopyright.Name = "LabelCopyright"
        ' 
        ' LabelVersion
        ' 
        resources.ApplyResources(LabelVersion, "LabelVersion")
        LabelVersion.Name = "LabelVersion"
        ' 
        ' LabelProductName
        ' 
        resources.ApplyResources(LabelProductName, "LabelProductName")
        LabelProductName.Name = "LabelProductName"
        ' 
        ' TableLayoutPanel
        ' 
        resources.ApplyResources(TableLayoutPanel, "TableLayoutPanel")
        TableLayoutPanel.Controls.Add(LogoPictureBox, 0, 0)
        TableLayoutPanel.Controls.Add(LabelProductName, 1, 0)
        TableLayoutPanel.Controls.Add(LabelVersion, 1, 1)
        TableLayoutPanel.Controls.Add(LabelCopyright, 1, 2)
        TableLayoutPanel.Controls.Add(LabelCompanyName, 1, 3)
        TableLayoutPanel.Controls.Add(TextBoxDescription, 1, 4)
        TableLayoutPanel.Controls.Add(OKButton, 1, 5)
        TableLayoutPanel.Name = "TableLayoutPanel"
        ' 
        ' LogoPictureBox
        ' 
        resources.ApplyResources(LogoPictureBox, "LogoPictureBox")
        LogoPictureBox.Image = My.Resources.Resources.BMS_Logo
        LogoPictureBox.Name = "LogoPictureBox"
        TableLayoutPanel.SetRowSpan(LogoPictureBox, 6)
        LogoPictureBox.TabStop = False
        ' 
        ' AboutBox
        ' 
        resources.ApplyResources(Me, "$this")
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = OKButton
        Controls.Add(TableLayoutPanel)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "AboutBox"
        ShowInTaskbar = False
        TableLayoutPanel.ResumeLayout(False)
        TableLayoutPanel.PerformLayout()
        CType(LogoPictureBox, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)

    End Sub

    Friend WithEvents OKButton As Button
    Friend WithEvents TextBoxDescription As TextBox
    Friend WithEvents LabelCompanyName As Label
    Friend WithEvents LabelCopyright As Label
    Friend WithEvents LabelVersion As Label
    Friend WithEvents LabelProductName As Label
    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents TableLayoutPanel As TableLayoutPanel

End Class
