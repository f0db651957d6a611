<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BLE_Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BLE_Settings))
        Me.Dev_ListBox = New System.Windows.Forms.ListBox()
        Me.Start_Search_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Clear_Search_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.OK_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Dev_GroupControl = New DevExpress.XtraEditors.GroupControl()
        CType(Me.Dev_GroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Dev_GroupControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'Dev_ListBox
        '
        resources.ApplyResources(Me.Dev_ListBox, "Dev_ListBox")
        Me.Dev_ListBox.FormattingEnabled = True
        Me.Dev_ListBox.Name = "Dev_ListBox"
        '
        'Start_Search_SimpleButton
        '
        Me.Start_Search_SimpleButton.Appearance.Options.UseFont = True
        resources.ApplyResources(Me.Start_Search_SimpleButton, "Start_Search_SimpleButton")
        Me.Start_Search_SimpleButton.Name = "Start_Search_SimpleButton"
        '
        'Clear_Search_SimpleButton
        '
        Me.Clear_Search_SimpleButton.Appearance.Options.UseFont = True
        resources.ApplyResources(Me.Clear_Search_SimpleButton, "Clear_Search_SimpleButton")
        Me.Clear_Search_SimpleButton.Name = "Clear_Search_SimpleButton"
        '
        'OK_SimpleButton
        '
        Me.OK_SimpleButton.Appearance.Options.UseFont = True
        resources.ApplyResources(Me.OK_SimpleButton, "OK_SimpleButton")
        Me.OK_SimpleButton.Name = "OK_SimpleButton"
        '
        'Dev_GroupControl
        '
        Me.Dev_GroupControl.Controls.Add(Me.Dev_ListBox)
        resources.ApplyResources(Me.Dev_GroupControl, "Dev_GroupControl")
        Me.Dev_GroupControl.GroupStyle = CType(2, DevExpress.Utils.GroupStyle)
        Me.Dev_GroupControl.Name = "Dev_GroupControl"
        '
        'BLE_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.OK_SimpleButton)
        Me.Controls.Add(Me.Clear_Search_SimpleButton)
        Me.Controls.Add(Me.Start_Search_SimpleButton)
        Me.Controls.Add(Me.Dev_GroupControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BLE_Settings"
        CType(Me.Dev_GroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Dev_GroupControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Dev_ListBox As System.Windows.Forms.ListBox
    Friend WithEvents Start_Search_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Clear_Search_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OK_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Dev_GroupControl As DevExpress.XtraEditors.GroupControl
End Class
