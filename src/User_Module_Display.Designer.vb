<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class User_Module_Display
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(User_Module_Display))
        Me.User_Module_Display_CheckedListBoxControl_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.User_Module_Display_CheckedListBoxControl = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.User_Module_Display_CheckedListBoxControl_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.User_Module_Display_CheckedListBoxControl_LayoutControl.SuspendLayout()
        CType(Me.User_Module_Display_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'User_Module_Display_CheckedListBoxControl_LayoutControl
        '
        Me.User_Module_Display_CheckedListBoxControl_LayoutControl.AllowCustomization = False
        Me.User_Module_Display_CheckedListBoxControl_LayoutControl.Controls.Add(Me.User_Module_Display_CheckedListBoxControl)
        resources.ApplyResources(Me.User_Module_Display_CheckedListBoxControl_LayoutControl, "User_Module_Display_CheckedListBoxControl_LayoutControl")
        Me.User_Module_Display_CheckedListBoxControl_LayoutControl.LookAndFeel.SkinName = ""
        Me.User_Module_Display_CheckedListBoxControl_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.User_Module_Display_CheckedListBoxControl_LayoutControl.Name = "User_Module_Display_CheckedListBoxControl_LayoutControl"
        Me.User_Module_Display_CheckedListBoxControl_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(346, 114, 450, 400)
        Me.User_Module_Display_CheckedListBoxControl_LayoutControl.Root = Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup
        '
        'User_Module_Display_CheckedListBoxControl
        '
        Me.User_Module_Display_CheckedListBoxControl.Appearance.Font = CType(resources.GetObject("User_Module_Display_CheckedListBoxControl.Appearance.Font"), System.Drawing.Font)
        Me.User_Module_Display_CheckedListBoxControl.Appearance.Options.UseFont = True
        Me.User_Module_Display_CheckedListBoxControl.Appearance.Options.UseTextOptions = True
        Me.User_Module_Display_CheckedListBoxControl.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.User_Module_Display_CheckedListBoxControl.CheckOnClick = True
        Me.User_Module_Display_CheckedListBoxControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.User_Module_Display_CheckedListBoxControl.HorizontalScrollbar = True
        Me.User_Module_Display_CheckedListBoxControl.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("User_Module_Display_CheckedListBoxControl.Items"), resources.GetString("User_Module_Display_CheckedListBoxControl.Items1"), CType(resources.GetObject("User_Module_Display_CheckedListBoxControl.Items2"), Object)), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("User_Module_Display_CheckedListBoxControl.Items3"), resources.GetString("User_Module_Display_CheckedListBoxControl.Items4"), CType(resources.GetObject("User_Module_Display_CheckedListBoxControl.Items5"), Object)), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("User_Module_Display_CheckedListBoxControl.Items6"), resources.GetString("User_Module_Display_CheckedListBoxControl.Items7"), CType(resources.GetObject("User_Module_Display_CheckedListBoxControl.Items8"), Object)), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("User_Module_Display_CheckedListBoxControl.Items9"), resources.GetString("User_Module_Display_CheckedListBoxControl.Items10"), CType(resources.GetObject("User_Module_Display_CheckedListBoxControl.Items11"), Object)), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("User_Module_Display_CheckedListBoxControl.Items12"), resources.GetString("User_Module_Display_CheckedListBoxControl.Items13"), CType(resources.GetObject("User_Module_Display_CheckedListBoxControl.Items14"), Object)), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("User_Module_Display_CheckedListBoxControl.Items15"), resources.GetString("User_Module_Display_CheckedListBoxControl.Items16"), CType(resources.GetObject("User_Module_Display_CheckedListBoxControl.Items17"), Object)), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("User_Module_Display_CheckedListBoxControl.Items18"), resources.GetString("User_Module_Display_CheckedListBoxControl.Items19"), CType(resources.GetObject("User_Module_Display_CheckedListBoxControl.Items20"), Object))})
        resources.ApplyResources(Me.User_Module_Display_CheckedListBoxControl, "User_Module_Display_CheckedListBoxControl")
        Me.User_Module_Display_CheckedListBoxControl.Name = "User_Module_Display_CheckedListBoxControl"
        Me.User_Module_Display_CheckedListBoxControl.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.User_Module_Display_CheckedListBoxControl.StyleController = Me.User_Module_Display_CheckedListBoxControl_LayoutControl
        '
        'User_Module_Display_CheckedListBoxControl_LayoutControlGroup
        '
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup.GroupBordersVisible = False
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem})
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup.Name = "User_Module_Display_CheckedListBoxControl_LayoutControlGroup"
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup.Size = New System.Drawing.Size(360, 320)
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup.TextVisible = False
        '
        'User_Module_Display_CheckedListBoxControl_LayoutControlItem
        '
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("User_Module_Display_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem.Control = Me.User_Module_Display_CheckedListBoxControl
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem.Name = "User_Module_Display_CheckedListBoxControl_LayoutControlItem"
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem.Size = New System.Drawing.Size(344, 304)
        resources.ApplyResources(Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem, "User_Module_Display_CheckedListBoxControl_LayoutControlItem")
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'User_Module_Display
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.User_Module_Display_CheckedListBoxControl_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "User_Module_Display"
        CType(Me.User_Module_Display_CheckedListBoxControl_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.User_Module_Display_CheckedListBoxControl_LayoutControl.ResumeLayout(False)
        CType(Me.User_Module_Display_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.User_Module_Display_CheckedListBoxControl_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.User_Module_Display_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents User_Module_Display_CheckedListBoxControl_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents User_Module_Display_CheckedListBoxControl_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents User_Module_Display_CheckedListBoxControl As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents User_Module_Display_CheckedListBoxControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
