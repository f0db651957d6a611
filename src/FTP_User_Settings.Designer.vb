<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FTP_User_Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FTP_User_Settings))
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.FTP_User_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FTP_User_Pwd_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.FTP_User_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.FTP_User_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FTP_User_Pwd_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FTP_User_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FTP_User_Pwd_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl
        '
        Me.LayoutControl.AllowCustomization = False
        Me.LayoutControl.Controls.Add(Me.FTP_User_Name_TextEdit)
        Me.LayoutControl.Controls.Add(Me.FTP_User_Pwd_TextEdit)
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(305, 0, 650, 400)
        Me.LayoutControl.Root = Me.Root
        '
        'FTP_User_Name_TextEdit
        '
        resources.ApplyResources(Me.FTP_User_Name_TextEdit, "FTP_User_Name_TextEdit")
        Me.FTP_User_Name_TextEdit.Name = "FTP_User_Name_TextEdit"
        Me.FTP_User_Name_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("FTP_User_Name_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.FTP_User_Name_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.FTP_User_Name_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.FTP_User_Name_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.FTP_User_Name_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.FTP_User_Name_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.FTP_User_Name_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.FTP_User_Name_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.FTP_User_Name_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("FTP_User_Name_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.FTP_User_Name_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.FTP_User_Name_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.FTP_User_Name_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.FTP_User_Name_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.FTP_User_Name_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.FTP_User_Name_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.FTP_User_Name_TextEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.FTP_User_Name_TextEdit.Properties.MaskSettings.Set("mask", "")
        Me.FTP_User_Name_TextEdit.StyleController = Me.LayoutControl
        '
        'FTP_User_Pwd_TextEdit
        '
        resources.ApplyResources(Me.FTP_User_Pwd_TextEdit, "FTP_User_Pwd_TextEdit")
        Me.FTP_User_Pwd_TextEdit.Name = "FTP_User_Pwd_TextEdit"
        Me.FTP_User_Pwd_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("FTP_User_Pwd_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.FTP_User_Pwd_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.FTP_User_Pwd_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.FTP_User_Pwd_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.FTP_User_Pwd_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("FTP_User_Pwd_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.FTP_User_Pwd_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.FTP_User_Pwd_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.FTP_User_Pwd_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.FTP_User_Pwd_TextEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.FTP_User_Pwd_TextEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("FTP_User_Pwd_TextEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.FTP_User_Pwd_TextEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.FTP_User_Pwd_TextEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.FTP_User_Pwd_TextEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.FTP_User_Pwd_TextEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.FTP_User_Pwd_TextEdit.Properties.ReadOnly = True
        Me.FTP_User_Pwd_TextEdit.StyleController = Me.LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.FTP_User_Name_TextEdit_LayoutControlItem, Me.FTP_User_Pwd_TextEdit_LayoutControlItem})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Root.Size = New System.Drawing.Size(257, 136)
        Me.Root.TextVisible = False
        '
        'FTP_User_Name_TextEdit_LayoutControlItem
        '
        Me.FTP_User_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("FTP_User_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.FTP_User_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.FTP_User_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.FTP_User_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.FTP_User_Name_TextEdit_LayoutControlItem.Control = Me.FTP_User_Name_TextEdit
        resources.ApplyResources(Me.FTP_User_Name_TextEdit_LayoutControlItem, "FTP_User_Name_TextEdit_LayoutControlItem")
        Me.FTP_User_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.FTP_User_Name_TextEdit_LayoutControlItem.Name = "FTP_User_Name_TextEdit_LayoutControlItem"
        Me.FTP_User_Name_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.FTP_User_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(245, 61)
        Me.FTP_User_Name_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.FTP_User_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(42, 20)
        '
        'FTP_User_Pwd_TextEdit_LayoutControlItem
        '
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("FTP_User_Pwd_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.Control = Me.FTP_User_Pwd_TextEdit
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 61)
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.Name = "FTP_User_Pwd_TextEdit_LayoutControlItem"
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(245, 63)
        resources.ApplyResources(Me.FTP_User_Pwd_TextEdit_LayoutControlItem, "FTP_User_Pwd_TextEdit_LayoutControlItem")
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.FTP_User_Pwd_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(42, 20)
        '
        'FTP_User_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("FTP_User_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.SvgImage = CType(resources.GetObject("FTP_User_Settings.IconOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FTP_User_Settings"
        Me.ShowInTaskbar = False
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.FTP_User_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FTP_User_Pwd_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FTP_User_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FTP_User_Pwd_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents FTP_User_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FTP_User_Pwd_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FTP_User_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FTP_User_Pwd_TextEdit As DevExpress.XtraEditors.TextEdit
End Class
