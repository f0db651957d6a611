<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Step_Socket_Tray_Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Step_Socket_Tray_Settings))
        Me.Step_Socket_Tray_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Socket_Tray_Name_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Socket_Tray_Input_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Step_Socket_Tray_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.Step_Socket_Tray_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Step_Socket_Tray_Settings_LayoutControl.SuspendLayout()
        CType(Me.Socket_Tray_Name_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Input_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Step_Socket_Tray_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Step_Socket_Tray_Settings_LayoutControl
        '
        Me.Step_Socket_Tray_Settings_LayoutControl.AllowCustomization = False
        Me.Step_Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_Name_ComboBoxEdit)
        Me.Step_Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_Input_ComboBoxEdit)
        resources.ApplyResources(Me.Step_Socket_Tray_Settings_LayoutControl, "Step_Socket_Tray_Settings_LayoutControl")
        Me.Step_Socket_Tray_Settings_LayoutControl.Name = "Step_Socket_Tray_Settings_LayoutControl"
        Me.Step_Socket_Tray_Settings_LayoutControl.Root = Me.Step_Socket_Tray_Settings_LayoutControlGroup
        '
        'Socket_Tray_Name_ComboBoxEdit
        '
        resources.ApplyResources(Me.Socket_Tray_Name_ComboBoxEdit, "Socket_Tray_Name_ComboBoxEdit")
        Me.Socket_Tray_Name_ComboBoxEdit.Name = "Socket_Tray_Name_ComboBoxEdit"
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Socket_Tray_Name_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Socket_Tray_Name_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Socket_Tray_Name_ComboBoxEdit.Properties.Items")})
        Me.Socket_Tray_Name_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Socket_Tray_Name_ComboBoxEdit.StyleController = Me.Step_Socket_Tray_Settings_LayoutControl
        '
        'Socket_Tray_Input_ComboBoxEdit
        '
        resources.ApplyResources(Me.Socket_Tray_Input_ComboBoxEdit, "Socket_Tray_Input_ComboBoxEdit")
        Me.Socket_Tray_Input_ComboBoxEdit.Name = "Socket_Tray_Input_ComboBoxEdit"
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Socket_Tray_Input_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Socket_Tray_Input_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.DropDownRows = 8
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items1"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items2"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items3"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items4"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items5"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items6"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items7"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items8"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items9"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items10"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items11"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items12"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items13"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items14"), resources.GetString("Socket_Tray_Input_ComboBoxEdit.Properties.Items15")})
        Me.Socket_Tray_Input_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Socket_Tray_Input_ComboBoxEdit.StyleController = Me.Step_Socket_Tray_Settings_LayoutControl
        '
        'Step_Socket_Tray_Settings_LayoutControlGroup
        '
        Me.Step_Socket_Tray_Settings_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Step_Socket_Tray_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Step_Socket_Tray_Settings_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem, Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem})
        Me.Step_Socket_Tray_Settings_LayoutControlGroup.Name = "Step_Socket_Tray_Settings_LayoutControlGroup"
        Me.Step_Socket_Tray_Settings_LayoutControlGroup.Size = New System.Drawing.Size(275, 132)
        Me.Step_Socket_Tray_Settings_LayoutControlGroup.TextVisible = False
        '
        'Socket_Tray_Name_ComboBoxEdit_LayoutControlItem
        '
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.Control = Me.Socket_Tray_Name_ComboBoxEdit
        resources.ApplyResources(Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem, "Socket_Tray_Name_ComboBoxEdit_LayoutControlItem")
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.Name = "Socket_Tray_Name_ComboBoxEdit_LayoutControlItem"
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(255, 56)
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(60, 21)
        Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Socket_Tray_Input_ComboBoxEdit_LayoutControlItem
        '
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.Control = Me.Socket_Tray_Input_ComboBoxEdit
        resources.ApplyResources(Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem, "Socket_Tray_Input_ComboBoxEdit_LayoutControlItem")
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 56)
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.Name = "Socket_Tray_Input_ComboBoxEdit_LayoutControlItem"
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(255, 56)
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(50, 21)
        Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Step_Socket_Tray_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Step_Socket_Tray_Settings_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Step_Socket_Tray_Settings"
        CType(Me.Step_Socket_Tray_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Step_Socket_Tray_Settings_LayoutControl.ResumeLayout(False)
        CType(Me.Socket_Tray_Name_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Input_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Step_Socket_Tray_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Name_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Input_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Step_Socket_Tray_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Step_Socket_Tray_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Socket_Tray_Name_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Socket_Tray_Name_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Input_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Socket_Tray_Input_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
