<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard_Language_Selection
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重寫 Dispose 以清除元件清單。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Wizard_Language_Selection))
        Me.Wizard_Language_Selection_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Data_Path_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Settings_Path_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Pic_Path_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Settings_Path_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Data_Path_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Pic_Path_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.Wizard_Language_Selection_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.Data_Path_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Settings_Path_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Path_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Confirm_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Settings_Path_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data_Path_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Path_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Wizard_Language_Selection_ComboBoxEdit
        '
        resources.ApplyResources(Me.Wizard_Language_Selection_ComboBoxEdit, "Wizard_Language_Selection_ComboBoxEdit")
        Me.Wizard_Language_Selection_ComboBoxEdit.Name = "Wizard_Language_Selection_ComboBoxEdit"
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Wizard_Language_Selection_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Wizard_Language_Selection_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Wizard_Language_Selection_ComboBoxEdit.Properties.Items"), resources.GetString("Wizard_Language_Selection_ComboBoxEdit.Properties.Items1")})
        Me.Wizard_Language_Selection_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Wizard_Language_Selection_ComboBoxEdit.StyleController = Me.LayoutControl
        '
        'LayoutControl
        '
        Me.LayoutControl.AllowCustomization = False
        Me.LayoutControl.Controls.Add(Me.Data_Path_ButtonEdit)
        Me.LayoutControl.Controls.Add(Me.Settings_Path_ButtonEdit)
        Me.LayoutControl.Controls.Add(Me.Confirm_SimpleButton)
        Me.LayoutControl.Controls.Add(Me.Wizard_Language_Selection_ComboBoxEdit)
        Me.LayoutControl.Controls.Add(Me.Pic_Path_ButtonEdit)
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(376, 0, 650, 400)
        Me.LayoutControl.Root = Me.Root
        '
        'Data_Path_ButtonEdit
        '
        resources.ApplyResources(Me.Data_Path_ButtonEdit, "Data_Path_ButtonEdit")
        Me.Data_Path_ButtonEdit.Name = "Data_Path_ButtonEdit"
        Me.Data_Path_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Data_Path_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Data_Path_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Data_Path_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Data_Path_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Data_Path_ButtonEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Data_Path_ButtonEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Data_Path_ButtonEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Data_Path_ButtonEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Data_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Data_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Data_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Data_Path_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Data_Path_ButtonEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Data_Path_ButtonEdit.StyleController = Me.LayoutControl
        '
        'Settings_Path_ButtonEdit
        '
        resources.ApplyResources(Me.Settings_Path_ButtonEdit, "Settings_Path_ButtonEdit")
        Me.Settings_Path_ButtonEdit.Name = "Settings_Path_ButtonEdit"
        Me.Settings_Path_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Settings_Path_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Settings_Path_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Settings_Path_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Settings_Path_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Settings_Path_ButtonEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Settings_Path_ButtonEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Settings_Path_ButtonEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Settings_Path_ButtonEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Settings_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Settings_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Settings_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Settings_Path_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Settings_Path_ButtonEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Settings_Path_ButtonEdit.StyleController = Me.LayoutControl
        '
        'Confirm_SimpleButton
        '
        Me.Confirm_SimpleButton.Appearance.Font = CType(resources.GetObject("Confirm_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Confirm_SimpleButton.Appearance.Options.UseFont = True
        Me.Confirm_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Confirm_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Confirm_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Confirm_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Confirm_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Confirm_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Confirm_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Confirm_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Confirm_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Confirm_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Confirm_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Confirm_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Confirm_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Confirm_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Confirm_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Confirm_SimpleButton.ImageOptions.SvgImage = CType(resources.GetObject("Confirm_SimpleButton.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        resources.ApplyResources(Me.Confirm_SimpleButton, "Confirm_SimpleButton")
        Me.Confirm_SimpleButton.Name = "Confirm_SimpleButton"
        Me.Confirm_SimpleButton.StyleController = Me.LayoutControl
        '
        'Pic_Path_ButtonEdit
        '
        resources.ApplyResources(Me.Pic_Path_ButtonEdit, "Pic_Path_ButtonEdit")
        Me.Pic_Path_ButtonEdit.Name = "Pic_Path_ButtonEdit"
        Me.Pic_Path_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Pic_Path_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Pic_Path_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Pic_Path_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Pic_Path_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Pic_Path_ButtonEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Pic_Path_ButtonEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Pic_Path_ButtonEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Pic_Path_ButtonEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Pic_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Pic_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Pic_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Pic_Path_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Pic_Path_ButtonEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Pic_Path_ButtonEdit.StyleController = Me.LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem, Me.Confirm_SimpleButton_LayoutControlItem, Me.Settings_Path_ButtonEdit_LayoutControlItem, Me.Data_Path_ButtonEdit_LayoutControlItem, Me.Pic_Path_ButtonEdit_LayoutControlItem})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(540, 270)
        Me.Root.TextVisible = False
        '
        'Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem
        '
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.Control = Me.Wizard_Language_Selection_ComboBoxEdit
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.Name = "Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem"
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(520, 50)
        resources.ApplyResources(Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem, "Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem")
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(135, 19)
        Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 20
        '
        'Confirm_SimpleButton_LayoutControlItem
        '
        Me.Confirm_SimpleButton_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Confirm_SimpleButton_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Confirm_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Confirm_SimpleButton_LayoutControlItem.Control = Me.Confirm_SimpleButton
        Me.Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 200)
        Me.Confirm_SimpleButton_LayoutControlItem.Name = "Confirm_SimpleButton_LayoutControlItem"
        Me.Confirm_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 10, 2)
        Me.Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(520, 50)
        Me.Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Settings_Path_ButtonEdit_LayoutControlItem
        '
        Me.Settings_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Settings_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Settings_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Settings_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Settings_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Settings_Path_ButtonEdit_LayoutControlItem.Control = Me.Settings_Path_ButtonEdit
        Me.Settings_Path_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 50)
        Me.Settings_Path_ButtonEdit_LayoutControlItem.Name = "Settings_Path_ButtonEdit_LayoutControlItem"
        Me.Settings_Path_ButtonEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.Settings_Path_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(520, 50)
        resources.ApplyResources(Me.Settings_Path_ButtonEdit_LayoutControlItem, "Settings_Path_ButtonEdit_LayoutControlItem")
        Me.Settings_Path_ButtonEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Settings_Path_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(135, 19)
        Me.Settings_Path_ButtonEdit_LayoutControlItem.TextToControlDistance = 20
        '
        'Data_Path_ButtonEdit_LayoutControlItem
        '
        Me.Data_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Data_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Data_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Data_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Data_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Data_Path_ButtonEdit_LayoutControlItem.Control = Me.Data_Path_ButtonEdit
        Me.Data_Path_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 100)
        Me.Data_Path_ButtonEdit_LayoutControlItem.Name = "Data_Path_ButtonEdit_LayoutControlItem"
        Me.Data_Path_ButtonEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.Data_Path_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(520, 50)
        resources.ApplyResources(Me.Data_Path_ButtonEdit_LayoutControlItem, "Data_Path_ButtonEdit_LayoutControlItem")
        Me.Data_Path_ButtonEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Data_Path_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(135, 19)
        Me.Data_Path_ButtonEdit_LayoutControlItem.TextToControlDistance = 20
        '
        'Pic_Path_ButtonEdit_LayoutControlItem
        '
        Me.Pic_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Pic_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Pic_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Pic_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Pic_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Pic_Path_ButtonEdit_LayoutControlItem.Control = Me.Pic_Path_ButtonEdit
        resources.ApplyResources(Me.Pic_Path_ButtonEdit_LayoutControlItem, "Pic_Path_ButtonEdit_LayoutControlItem")
        Me.Pic_Path_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Pic_Path_ButtonEdit_LayoutControlItem.Name = "Pic_Path_ButtonEdit_LayoutControlItem"
        Me.Pic_Path_ButtonEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.Pic_Path_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(520, 50)
        Me.Pic_Path_ButtonEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Pic_Path_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(135, 19)
        Me.Pic_Path_ButtonEdit_LayoutControlItem.TextToControlDistance = 20
        '
        'Wizard_Language_Selection
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("Wizard_Language_Selection.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "Wizard_Language_Selection"
        CType(Me.Wizard_Language_Selection_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.Data_Path_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Settings_Path_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Path_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Confirm_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Settings_Path_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Data_Path_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Path_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Wizard_Language_Selection_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Data_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Settings_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Settings_Path_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Data_Path_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Pic_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Pic_Path_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
