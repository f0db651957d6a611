<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Check_Table_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Check_Table_Settings))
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
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.Check_Table_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Check_Table_Source_File_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Check_Table_Destination_File_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Check_Table_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Check_Table_File_OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Desc_File_FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.Check_Table_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Check_Table_Settings_LayoutControl.SuspendLayout()
        CType(Me.Check_Table_Source_File_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Check_Table_Destination_File_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Check_Table_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Check_Table_Settings_LayoutControl
        '
        Me.Check_Table_Settings_LayoutControl.AllowCustomization = False
        Me.Check_Table_Settings_LayoutControl.Controls.Add(Me.Check_Table_Source_File_ButtonEdit)
        Me.Check_Table_Settings_LayoutControl.Controls.Add(Me.Check_Table_Destination_File_ButtonEdit)
        resources.ApplyResources(Me.Check_Table_Settings_LayoutControl, "Check_Table_Settings_LayoutControl")
        Me.Check_Table_Settings_LayoutControl.Name = "Check_Table_Settings_LayoutControl"
        Me.Check_Table_Settings_LayoutControl.Root = Me.Check_Table_Settings_LayoutControlGroup
        '
        'Check_Table_Source_File_ButtonEdit
        '
        resources.ApplyResources(Me.Check_Table_Source_File_ButtonEdit, "Check_Table_Source_File_ButtonEdit")
        Me.Check_Table_Source_File_ButtonEdit.Name = "Check_Table_Source_File_ButtonEdit"
        Me.Check_Table_Source_File_ButtonEdit.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.Check_Table_Source_File_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Check_Table_Source_File_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Check_Table_Source_File_ButtonEdit.Properties.Appearance.Options.UseBackColor = True
        Me.Check_Table_Source_File_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Check_Table_Source_File_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Check_Table_Source_File_ButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Check_Table_Source_File_ButtonEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Check_Table_Source_File_ButtonEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check_Table_Source_File_ButtonEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Check_Table_Source_File_ButtonEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Check_Table_Source_File_ButtonEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Check_Table_Source_File_ButtonEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Check_Table_Source_File_ButtonEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Check_Table_Source_File_ButtonEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Check_Table_Source_File_ButtonEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Check_Table_Source_File_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Check_Table_Source_File_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, resources.GetString("Check_Table_Source_File_ButtonEdit.Properties.Buttons6"), resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Check_Table_Source_File_ButtonEdit.Properties.Buttons11"), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, resources.GetString("Check_Table_Source_File_ButtonEdit.Properties.Buttons16"), resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons17"), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Check_Table_Source_File_ButtonEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor))})
        Me.Check_Table_Source_File_ButtonEdit.Properties.ReadOnly = True
        Me.Check_Table_Source_File_ButtonEdit.StyleController = Me.Check_Table_Settings_LayoutControl
        '
        'Check_Table_Destination_File_ButtonEdit
        '
        resources.ApplyResources(Me.Check_Table_Destination_File_ButtonEdit, "Check_Table_Destination_File_ButtonEdit")
        Me.Check_Table_Destination_File_ButtonEdit.Name = "Check_Table_Destination_File_ButtonEdit"
        Me.Check_Table_Destination_File_ButtonEdit.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.Check_Table_Destination_File_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Check_Table_Destination_File_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Check_Table_Destination_File_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Check_Table_Destination_File_ButtonEdit.Properties.Appearance.Options.UseBackColor = True
        Me.Check_Table_Destination_File_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Check_Table_Destination_File_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Check_Table_Destination_File_ButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Check_Table_Destination_File_ButtonEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Check_Table_Destination_File_ButtonEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check_Table_Destination_File_ButtonEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Check_Table_Destination_File_ButtonEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Check_Table_Destination_File_ButtonEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Check_Table_Destination_File_ButtonEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Check_Table_Destination_File_ButtonEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Check_Table_Destination_File_ButtonEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Check_Table_Destination_File_ButtonEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Check_Table_Destination_File_ButtonEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Check_Table_Destination_File_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Check_Table_Destination_File_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Check_Table_Destination_File_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Check_Table_Destination_File_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Check_Table_Destination_File_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Check_Table_Destination_File_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Check_Table_Destination_File_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, resources.GetString("Check_Table_Destination_File_ButtonEdit.Properties.Buttons6"), resources.GetObject("Check_Table_Destination_File_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Check_Table_Destination_File_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Check_Table_Destination_File_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Check_Table_Destination_File_ButtonEdit.StyleController = Me.Check_Table_Settings_LayoutControl
        '
        'Check_Table_Settings_LayoutControlGroup
        '
        Me.Check_Table_Settings_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Check_Table_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Check_Table_Settings_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem, Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem})
        Me.Check_Table_Settings_LayoutControlGroup.Name = "Root"
        Me.Check_Table_Settings_LayoutControlGroup.Size = New System.Drawing.Size(275, 145)
        Me.Check_Table_Settings_LayoutControlGroup.TextVisible = False
        '
        'Check_Table_Source_File_ButtonEdit_LayoutControlItem
        '
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Check_Table_Source_File_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.Control = Me.Check_Table_Source_File_ButtonEdit
        resources.ApplyResources(Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem, "Check_Table_Source_File_ButtonEdit_LayoutControlItem")
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.Name = "Check_Table_Source_File_ButtonEdit_LayoutControlItem"
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(255, 56)
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(60, 21)
        Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Check_Table_Destination_File_ButtonEdit_LayoutControlItem
        '
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Check_Table_Destination_File_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.Control = Me.Check_Table_Destination_File_ButtonEdit
        resources.ApplyResources(Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem, "Check_Table_Destination_File_ButtonEdit_LayoutControlItem")
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 56)
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.Name = "Check_Table_Destination_File_ButtonEdit_LayoutControlItem"
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(255, 69)
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(60, 21)
        Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Check_Table_File_OpenFileDialog
        '
        resources.ApplyResources(Me.Check_Table_File_OpenFileDialog, "Check_Table_File_OpenFileDialog")
        '
        'Check_Table_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Check_Table_Settings_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Check_Table_Settings"
        CType(Me.Check_Table_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Check_Table_Settings_LayoutControl.ResumeLayout(False)
        CType(Me.Check_Table_Source_File_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Check_Table_Destination_File_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Check_Table_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Check_Table_Source_File_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Check_Table_Destination_File_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Check_Table_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Check_Table_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Check_Table_Source_File_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Check_Table_Source_File_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Check_Table_Destination_File_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Check_Table_Destination_File_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Check_Table_File_OpenFileDialog As OpenFileDialog
    Friend WithEvents Desc_File_FolderBrowserDialog As FolderBrowserDialog
End Class
