<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Station_Default_User
    Inherits DevExpress.XtraEditors.XtraForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Station_Default_User))
        Me.Default_User_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Default_User_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Default_User_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Default_User_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.Default_User_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Default_User_LayoutControl.SuspendLayout()
        CType(Me.Default_User_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Default_User_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Default_User_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Default_User_LayoutControl
        '
        resources.ApplyResources(Me.Default_User_LayoutControl, "Default_User_LayoutControl")
        Me.Default_User_LayoutControl.AllowCustomization = False
        Me.Default_User_LayoutControl.Controls.Add(Me.Default_User_ComboBoxEdit)
        Me.Default_User_LayoutControl.Name = "Default_User_LayoutControl"
        Me.Default_User_LayoutControl.Root = Me.Default_User_Root
        '
        'Default_User_ComboBoxEdit
        '
        resources.ApplyResources(Me.Default_User_ComboBoxEdit, "Default_User_ComboBoxEdit")
        Me.Default_User_ComboBoxEdit.Name = "Default_User_ComboBoxEdit"
        Me.Default_User_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Default_User_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Default_User_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Default_User_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Default_User_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Default_User_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Default_User_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Default_User_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Default_User_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Default_User_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Default_User_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Default_User_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Default_User_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Default_User_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Default_User_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Default_User_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Default_User_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Default_User_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Default_User_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Default_User_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Default_User_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Default_User_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Default_User_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Default_User_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Default_User_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Default_User_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Default_User_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Default_User_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Default_User_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Default_User_ComboBoxEdit.Properties.Items")})
        Me.Default_User_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Default_User_ComboBoxEdit.StyleController = Me.Default_User_LayoutControl
        '
        'Default_User_Root
        '
        Me.Default_User_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Default_User_Root.GroupBordersVisible = False
        Me.Default_User_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Default_User_ComboBoxEdit_LayoutControlItem})
        Me.Default_User_Root.Name = "Default_User_Root"
        Me.Default_User_Root.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.Default_User_Root.Size = New System.Drawing.Size(257, 72)
        Me.Default_User_Root.TextVisible = False
        '
        'Default_User_ComboBoxEdit_LayoutControlItem
        '
        Me.Default_User_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Default_User_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Default_User_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Default_User_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Default_User_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.Default_User_ComboBoxEdit_LayoutControlItem, "Default_User_ComboBoxEdit_LayoutControlItem")
        Me.Default_User_ComboBoxEdit_LayoutControlItem.Control = Me.Default_User_ComboBoxEdit
        Me.Default_User_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Default_User_ComboBoxEdit_LayoutControlItem.Name = "Default_User_ComboBoxEdit_LayoutControlItem"
        Me.Default_User_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Default_User_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(249, 64)
        Me.Default_User_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.Default_User_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Station_Default_User
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Default_User_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("Station_Default_User.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.IconOptions.SvgImage = CType(resources.GetObject("Station_Default_User.IconOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Station_Default_User"
        Me.ShowInTaskbar = False
        CType(Me.Default_User_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Default_User_LayoutControl.ResumeLayout(False)
        CType(Me.Default_User_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Default_User_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Default_User_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Default_User_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Default_User_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Default_User_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Default_User_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
