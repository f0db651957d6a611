<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Job_End_Barcode_Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Job_End_Barcode_Settings))
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Custom_Barcode_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Barcode_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Custom_Barcode_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.Custom_Barcode_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Custom_Barcode_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl
        '
        Me.LayoutControl.AllowCustomization = False
        Me.LayoutControl.Controls.Add(Me.Custom_Barcode_MemoEdit)
        Me.LayoutControl.Controls.Add(Me.Barcode_Type_ComboBoxEdit)
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.LookAndFeel.SkinName = "WXI"
        Me.LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.Root = Me.Root
        '
        'Custom_Barcode_MemoEdit
        '
        resources.ApplyResources(Me.Custom_Barcode_MemoEdit, "Custom_Barcode_MemoEdit")
        Me.Custom_Barcode_MemoEdit.Name = "Custom_Barcode_MemoEdit"
        Me.Custom_Barcode_MemoEdit.StyleController = Me.LayoutControl
        '
        'Barcode_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.Barcode_Type_ComboBoxEdit, "Barcode_Type_ComboBoxEdit")
        Me.Barcode_Type_ComboBoxEdit.Name = "Barcode_Type_ComboBoxEdit"
        Me.Barcode_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Barcode_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Barcode_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Barcode_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Barcode_Type_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Barcode_Type_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Barcode_Type_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Barcode_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Barcode_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Barcode_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Barcode_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Barcode_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Barcode_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Barcode_Type_ComboBoxEdit.Properties.Items"), resources.GetString("Barcode_Type_ComboBoxEdit.Properties.Items1")})
        Me.Barcode_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Barcode_Type_ComboBoxEdit.StyleController = Me.LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Barcode_Type_ComboBoxEdit_LayoutControlItem, Me.Custom_Barcode_MemoEdit_LayoutControlItem})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.Root.Size = New System.Drawing.Size(257, 184)
        Me.Root.TextVisible = False
        '
        'Barcode_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Barcode_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_Type_ComboBoxEdit
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.Name = "Barcode_Type_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(241, 72)
        resources.ApplyResources(Me.Barcode_Type_ComboBoxEdit_LayoutControlItem, "Barcode_Type_ComboBoxEdit_LayoutControlItem")
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Custom_Barcode_MemoEdit_LayoutControlItem
        '
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Custom_Barcode_MemoEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Control = Me.Custom_Barcode_MemoEdit
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Enabled = False
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Name = "Custom_Barcode_MemoEdit_LayoutControlItem"
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Size = New System.Drawing.Size(241, 96)
        resources.ApplyResources(Me.Custom_Barcode_MemoEdit_LayoutControlItem, "Custom_Barcode_MemoEdit_LayoutControlItem")
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Job_End_Barcode_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("Job_End_Barcode_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.SvgImage = My.Resources.Resources.barcodeshowtext
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Job_End_Barcode_Settings"
        Me.ShowInTaskbar = False
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.Custom_Barcode_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Custom_Barcode_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Custom_Barcode_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Barcode_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Barcode_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Custom_Barcode_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
