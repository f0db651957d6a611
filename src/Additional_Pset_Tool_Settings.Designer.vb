<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Additional_Pset_Tool_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Additional_Pset_Tool_Settings))
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Tool_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tool_ID_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.Tool_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_ID_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tool_ID_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl
        '
        Me.LayoutControl.AllowCustomization = False
        Me.LayoutControl.Controls.Add(Me.Tool_Mode_ComboBoxEdit)
        Me.LayoutControl.Controls.Add(Me.Tool_Type_ComboBoxEdit)
        Me.LayoutControl.Controls.Add(Me.Tool_ID_ComboBoxEdit)
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.Root = Me.Root
        '
        'Tool_Mode_ComboBoxEdit
        '
        resources.ApplyResources(Me.Tool_Mode_ComboBoxEdit, "Tool_Mode_ComboBoxEdit")
        Me.Tool_Mode_ComboBoxEdit.Name = "Tool_Mode_ComboBoxEdit"
        Me.Tool_Mode_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Tool_Mode_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Tool_Mode_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Tool_Mode_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Tool_Mode_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Tool_Mode_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Tool_Mode_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Tool_Mode_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Tool_Mode_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Tool_Mode_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Tool_Mode_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Tool_Mode_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Tool_Mode_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Tool_Mode_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Tool_Mode_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Tool_Mode_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Tool_Mode_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Tool_Mode_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Tool_Mode_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Tool_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Tool_Mode_ComboBoxEdit.Properties.Items"), resources.GetString("Tool_Mode_ComboBoxEdit.Properties.Items1"), resources.GetString("Tool_Mode_ComboBoxEdit.Properties.Items2"), resources.GetString("Tool_Mode_ComboBoxEdit.Properties.Items3")})
        Me.Tool_Mode_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Tool_Mode_ComboBoxEdit.StyleController = Me.LayoutControl
        '
        'Tool_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.Tool_Type_ComboBoxEdit, "Tool_Type_ComboBoxEdit")
        Me.Tool_Type_ComboBoxEdit.Name = "Tool_Type_ComboBoxEdit"
        Me.Tool_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Tool_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Tool_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Tool_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Tool_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Tool_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Tool_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Tool_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Tool_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Tool_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Tool_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Tool_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Tool_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Tool_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Tool_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Tool_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Tool_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Tool_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Tool_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Tool_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Tool_Type_ComboBoxEdit.Properties.Items"), resources.GetString("Tool_Type_ComboBoxEdit.Properties.Items1")})
        Me.Tool_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Tool_Type_ComboBoxEdit.StyleController = Me.LayoutControl
        '
        'Tool_ID_ComboBoxEdit
        '
        resources.ApplyResources(Me.Tool_ID_ComboBoxEdit, "Tool_ID_ComboBoxEdit")
        Me.Tool_ID_ComboBoxEdit.Name = "Tool_ID_ComboBoxEdit"
        Me.Tool_ID_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Tool_ID_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Tool_ID_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Tool_ID_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Tool_ID_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Tool_ID_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Tool_ID_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Tool_ID_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Tool_ID_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Tool_ID_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Tool_ID_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Tool_ID_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Tool_ID_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Tool_ID_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Tool_ID_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Tool_ID_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Tool_ID_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Tool_ID_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Tool_ID_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Tool_ID_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Tool_ID_ComboBoxEdit.Properties.Items")})
        Me.Tool_ID_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Tool_ID_ComboBoxEdit.StyleController = Me.LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Tool_Mode_ComboBoxEdit_LayoutControlItem, Me.Tool_Type_ComboBoxEdit_LayoutControlItem, Me.Tool_ID_ComboBoxEdit_LayoutControlItem})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Root.Size = New System.Drawing.Size(320, 250)
        Me.Root.TextVisible = False
        '
        'Tool_Mode_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Tool_Mode_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Mode_ComboBoxEdit
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem.Name = "Tool_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(308, 76)
        resources.ApplyResources(Me.Tool_Mode_ComboBoxEdit_LayoutControlItem, "Tool_Mode_ComboBoxEdit_LayoutControlItem")
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(200, 30)
        Me.Tool_Mode_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 10
        '
        'Tool_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Tool_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_Type_ComboBoxEdit
        resources.ApplyResources(Me.Tool_Type_ComboBoxEdit_LayoutControlItem, "Tool_Type_ComboBoxEdit_LayoutControlItem")
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 76)
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.Name = "Tool_Type_ComboBoxEdit_LayoutControlItem"
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(308, 76)
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(200, 30)
        Me.Tool_Type_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 10
        '
        'Tool_ID_ComboBoxEdit_LayoutControlItem
        '
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Tool_ID_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem.Control = Me.Tool_ID_ComboBoxEdit
        resources.ApplyResources(Me.Tool_ID_ComboBoxEdit_LayoutControlItem, "Tool_ID_ComboBoxEdit_LayoutControlItem")
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 152)
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem.Name = "Tool_ID_ComboBoxEdit_LayoutControlItem"
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(308, 86)
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(200, 30)
        Me.Tool_ID_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 10
        '
        'Additional_Pset_Tool_Settings
        '
        resources.ApplyResources(Me, "MyBase")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("Additional_Pset_Tool_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.SvgImage = CType(resources.GetObject("Additional_Pset_Tool_Settings.IconOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Additional_Pset_Tool_Settings"
        Me.ShowInTaskbar = False
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.Tool_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_ID_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tool_ID_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Tool_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_ID_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tool_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tool_ID_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
