<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Backup_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Backup_Settings))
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
        Me.Backup_Path_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Backup_Interval_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Backup_Interval_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Backup_Path_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.Backup_Path_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Backup_Interval_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Backup_Interval_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Backup_Path_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl
        '
        Me.LayoutControl.AllowCustomization = False
        Me.LayoutControl.Controls.Add(Me.Backup_Path_ButtonEdit)
        Me.LayoutControl.Controls.Add(Me.Backup_Interval_SpinEdit)
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.LookAndFeel.SkinName = "DevExpress Dark Style"
        Me.LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.Root = Me.Root
        '
        'Backup_Path_ButtonEdit
        '
        resources.ApplyResources(Me.Backup_Path_ButtonEdit, "Backup_Path_ButtonEdit")
        Me.Backup_Path_ButtonEdit.Name = "Backup_Path_ButtonEdit"
        Me.Backup_Path_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Backup_Path_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Backup_Path_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Backup_Path_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Backup_Path_ButtonEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Backup_Path_ButtonEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Backup_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Backup_Path_ButtonEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Backup_Path_ButtonEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.Backup_Path_ButtonEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.Backup_Path_ButtonEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.Backup_Path_ButtonEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.Backup_Path_ButtonEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.Backup_Path_ButtonEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.Backup_Path_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Backup_Path_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, resources.GetString("Backup_Path_ButtonEdit.Properties.Buttons6"), resources.GetString("Backup_Path_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Backup_Path_ButtonEdit.Properties.Buttons11"), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, resources.GetString("Backup_Path_ButtonEdit.Properties.Buttons16"), resources.GetString("Backup_Path_ButtonEdit.Properties.Buttons17"), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Backup_Path_ButtonEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor))})
        Me.Backup_Path_ButtonEdit.Properties.ReadOnly = True
        Me.Backup_Path_ButtonEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Backup_Path_ButtonEdit.StyleController = Me.LayoutControl
        '
        'Backup_Interval_SpinEdit
        '
        resources.ApplyResources(Me.Backup_Interval_SpinEdit, "Backup_Interval_SpinEdit")
        Me.Backup_Interval_SpinEdit.Name = "Backup_Interval_SpinEdit"
        Me.Backup_Interval_SpinEdit.Properties.Appearance.Font = CType(resources.GetObject("Backup_Interval_SpinEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Backup_Interval_SpinEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Backup_Interval_SpinEdit.Properties.Appearance.Options.UseFont = True
        Me.Backup_Interval_SpinEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Backup_Interval_SpinEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Backup_Interval_SpinEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Backup_Interval_SpinEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Backup_Interval_SpinEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Backup_Interval_SpinEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Backup_Interval_SpinEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Backup_Interval_SpinEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Backup_Interval_SpinEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Backup_Interval_SpinEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Backup_Interval_SpinEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Backup_Interval_SpinEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Backup_Interval_SpinEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Backup_Interval_SpinEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Backup_Interval_SpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Backup_Interval_SpinEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Backup_Interval_SpinEdit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.Backup_Interval_SpinEdit.Properties.IsFloatValue = False
        Me.Backup_Interval_SpinEdit.Properties.Mask.EditMask = resources.GetString("Backup_Interval_SpinEdit.Properties.Mask.EditMask")
        Me.Backup_Interval_SpinEdit.Properties.Mask.MaskType = CType(resources.GetObject("Backup_Interval_SpinEdit.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.Backup_Interval_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Backup_Interval_SpinEdit.StyleController = Me.LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Backup_Interval_SpinEdit_LayoutControlItem, Me.Backup_Path_ButtonEdit_LayoutControlItem})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Root.Size = New System.Drawing.Size(262, 157)
        Me.Root.TextVisible = False
        '
        'Backup_Interval_SpinEdit_LayoutControlItem
        '
        Me.Backup_Interval_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Backup_Interval_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Backup_Interval_SpinEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Backup_Interval_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Backup_Interval_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Backup_Interval_SpinEdit_LayoutControlItem.Control = Me.Backup_Interval_SpinEdit
        Me.Backup_Interval_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Backup_Interval_SpinEdit_LayoutControlItem.Name = "Backup_Interval_SpinEdit_LayoutControlItem"
        Me.Backup_Interval_SpinEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Backup_Interval_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 72)
        resources.ApplyResources(Me.Backup_Interval_SpinEdit_LayoutControlItem, "Backup_Interval_SpinEdit_LayoutControlItem")
        Me.Backup_Interval_SpinEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Backup_Interval_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(80, 20)
        '
        'Backup_Path_ButtonEdit_LayoutControlItem
        '
        Me.Backup_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Backup_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Backup_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Backup_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Backup_Path_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Backup_Path_ButtonEdit_LayoutControlItem.Control = Me.Backup_Path_ButtonEdit
        Me.Backup_Path_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.Backup_Path_ButtonEdit_LayoutControlItem.Name = "Backup_Path_ButtonEdit_LayoutControlItem"
        Me.Backup_Path_ButtonEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Backup_Path_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(250, 73)
        resources.ApplyResources(Me.Backup_Path_ButtonEdit_LayoutControlItem, "Backup_Path_ButtonEdit_LayoutControlItem")
        Me.Backup_Path_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Backup_Path_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(80, 20)
        '
        'Backup_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("Backup_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.SvgImage = My.Resources.Resources.bo_audit_changehistory
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Backup_Settings"
        Me.ShowInTaskbar = False
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.Backup_Path_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Backup_Interval_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Backup_Interval_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Backup_Path_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Backup_Interval_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Backup_Interval_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Backup_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Backup_Path_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
