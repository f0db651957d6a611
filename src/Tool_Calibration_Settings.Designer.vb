<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tool_Calibration_Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tool_Calibration_Settings))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Module_Address_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Remind_Time_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Remind_Signal_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Remind_Time_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Module_Address_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.Module_Address_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Remind_Time_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Remind_Signal_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Remind_Signal_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Remind_Time_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Module_Address_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl
        '
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.AllowCustomization = False
        Me.LayoutControl.Controls.Add(Me.Module_Address_TextEdit)
        Me.LayoutControl.Controls.Add(Me.Remind_Time_SpinEdit)
        Me.LayoutControl.Controls.Add(Me.Remind_Signal_ComboBoxEdit)
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.Root = Me.Root
        '
        'Module_Address_TextEdit
        '
        resources.ApplyResources(Me.Module_Address_TextEdit, "Module_Address_TextEdit")
        Me.Module_Address_TextEdit.Name = "Module_Address_TextEdit"
        Me.Module_Address_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Module_Address_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Module_Address_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Module_Address_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Module_Address_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Module_Address_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Module_Address_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Module_Address_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Module_Address_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Module_Address_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Module_Address_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Module_Address_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Module_Address_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Module_Address_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Module_Address_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Module_Address_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Module_Address_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Module_Address_TextEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Module_Address_TextEdit.StyleController = Me.LayoutControl
        '
        'Remind_Time_SpinEdit
        '
        resources.ApplyResources(Me.Remind_Time_SpinEdit, "Remind_Time_SpinEdit")
        Me.Remind_Time_SpinEdit.Name = "Remind_Time_SpinEdit"
        Me.Remind_Time_SpinEdit.Properties.Appearance.Font = CType(resources.GetObject("Remind_Time_SpinEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Remind_Time_SpinEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Remind_Time_SpinEdit.Properties.Appearance.Options.UseFont = True
        Me.Remind_Time_SpinEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Remind_Time_SpinEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Remind_Time_SpinEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Remind_Time_SpinEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Remind_Time_SpinEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Remind_Time_SpinEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Remind_Time_SpinEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Remind_Time_SpinEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Remind_Time_SpinEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Remind_Time_SpinEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Remind_Time_SpinEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Remind_Time_SpinEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Remind_Time_SpinEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Remind_Time_SpinEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Remind_Time_SpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Remind_Time_SpinEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Remind_Time_SpinEdit.Properties.IsFloatValue = False
        Me.Remind_Time_SpinEdit.Properties.Mask.EditMask = resources.GetString("Remind_Time_SpinEdit.Properties.Mask.EditMask")
        Me.Remind_Time_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Remind_Time_SpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Remind_Time_SpinEdit.StyleController = Me.LayoutControl
        '
        'Remind_Signal_ComboBoxEdit
        '
        resources.ApplyResources(Me.Remind_Signal_ComboBoxEdit, "Remind_Signal_ComboBoxEdit")
        Me.Remind_Signal_ComboBoxEdit.Name = "Remind_Signal_ComboBoxEdit"
        Me.Remind_Signal_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Remind_Signal_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Remind_Signal_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Remind_Signal_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Remind_Signal_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Remind_Signal_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Remind_Signal_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Remind_Signal_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Remind_Signal_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Remind_Signal_ComboBoxEdit.Properties.Buttons1"), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, resources.GetString("Remind_Signal_ComboBoxEdit.Properties.Buttons6"), resources.GetString("Remind_Signal_ComboBoxEdit.Properties.Buttons7"), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Remind_Signal_ComboBoxEdit.Properties.Buttons11"), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, resources.GetString("Remind_Signal_ComboBoxEdit.Properties.Buttons16"), resources.GetString("Remind_Signal_ComboBoxEdit.Properties.Buttons17"), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Remind_Signal_ComboBoxEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor))})
        Me.Remind_Signal_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Remind_Signal_ComboBoxEdit.Properties.Items"), resources.GetString("Remind_Signal_ComboBoxEdit.Properties.Items1")})
        Me.Remind_Signal_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Remind_Signal_ComboBoxEdit.StyleController = Me.LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Remind_Signal_ComboBoxEdit_LayoutControlItem, Me.EmptySpaceItem1, Me.Remind_Time_SpinEdit_LayoutControlItem, Me.Module_Address_TextEdit_LayoutControlItem})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(287, 197)
        Me.Root.TextVisible = False
        '
        'Remind_Signal_ComboBoxEdit_LayoutControlItem
        '
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Remind_Signal_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.Remind_Signal_ComboBoxEdit_LayoutControlItem, "Remind_Signal_ComboBoxEdit_LayoutControlItem")
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.Control = Me.Remind_Signal_ComboBoxEdit
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.Name = "Remind_Signal_ComboBoxEdit_LayoutControlItem"
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(267, 57)
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Remind_Signal_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(98, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 167)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(267, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'Remind_Time_SpinEdit_LayoutControlItem
        '
        Me.Remind_Time_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Remind_Time_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Remind_Time_SpinEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Remind_Time_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Remind_Time_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.Remind_Time_SpinEdit_LayoutControlItem, "Remind_Time_SpinEdit_LayoutControlItem")
        Me.Remind_Time_SpinEdit_LayoutControlItem.Control = Me.Remind_Time_SpinEdit
        Me.Remind_Time_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 57)
        Me.Remind_Time_SpinEdit_LayoutControlItem.Name = "Remind_Time_SpinEdit_LayoutControlItem"
        Me.Remind_Time_SpinEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.Remind_Time_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(267, 57)
        Me.Remind_Time_SpinEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Remind_Time_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(98, 20)
        '
        'Module_Address_TextEdit_LayoutControlItem
        '
        Me.Module_Address_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Module_Address_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Module_Address_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Module_Address_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Module_Address_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.Module_Address_TextEdit_LayoutControlItem, "Module_Address_TextEdit_LayoutControlItem")
        Me.Module_Address_TextEdit_LayoutControlItem.Control = Me.Module_Address_TextEdit
        Me.Module_Address_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 114)
        Me.Module_Address_TextEdit_LayoutControlItem.Name = "Module_Address_TextEdit_LayoutControlItem"
        Me.Module_Address_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(267, 53)
        Me.Module_Address_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Module_Address_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(98, 20)
        '
        'Tool_Calibration_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImage = My.Resources.Resources.maintenance
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tool_Calibration_Settings"
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.Module_Address_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Remind_Time_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Remind_Signal_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Remind_Signal_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Remind_Time_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Module_Address_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Remind_Time_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Remind_Signal_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Remind_Signal_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Remind_Time_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Module_Address_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Module_Address_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
