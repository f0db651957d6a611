Partial Class Tower_Light_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tower_Light_Settings))
        Me.Tower_Light_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Buzzer_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Green_Light_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Blue_Light_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Yellow_Light_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Red_Light_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Red_Light_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Yellow_Light_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Blue_Light_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Green_Light_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Buzzer_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tower_Light_Device_Name_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Tower_Light_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Red_Light_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Green_Light_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Buzzer_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Red_Light_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Yellow_Light_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Blue_Light_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Green_Light_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Buzzer_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.Tower_Light_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tower_Light_Settings_LayoutControl.SuspendLayout()
        CType(Me.Buzzer_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green_Light_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blue_Light_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Yellow_Light_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red_Light_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red_Light_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Yellow_Light_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blue_Light_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green_Light_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Buzzer_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Device_Name_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red_Light_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Yellow_Light_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blue_Light_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green_Light_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Buzzer_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red_Light_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Yellow_Light_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blue_Light_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green_Light_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Buzzer_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tower_Light_Settings_LayoutControl
        '
        Me.Tower_Light_Settings_LayoutControl.AllowCustomization = False
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Buzzer_Type_ComboBoxEdit)
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Green_Light_Type_ComboBoxEdit)
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Blue_Light_Type_ComboBoxEdit)
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Yellow_Light_Type_ComboBoxEdit)
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Red_Light_Type_ComboBoxEdit)
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Red_Light_ComboBoxEdit)
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Yellow_Light_ComboBoxEdit)
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Blue_Light_ComboBoxEdit)
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Green_Light_ComboBoxEdit)
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Buzzer_ComboBoxEdit)
        Me.Tower_Light_Settings_LayoutControl.Controls.Add(Me.Tower_Light_Device_Name_ComboBoxEdit)
        resources.ApplyResources(Me.Tower_Light_Settings_LayoutControl, "Tower_Light_Settings_LayoutControl")
        Me.Tower_Light_Settings_LayoutControl.LookAndFeel.SkinName = "DevExpress Style"
        Me.Tower_Light_Settings_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Tower_Light_Settings_LayoutControl.Name = "Tower_Light_Settings_LayoutControl"
        Me.Tower_Light_Settings_LayoutControl.Root = Me.Tower_Light_Settings_LayoutControlGroup
        '
        'Buzzer_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.Buzzer_Type_ComboBoxEdit, "Buzzer_Type_ComboBoxEdit")
        Me.Buzzer_Type_ComboBoxEdit.Name = "Buzzer_Type_ComboBoxEdit"
        Me.Buzzer_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Buzzer_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Buzzer_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Buzzer_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Buzzer_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Buzzer_Type_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Buzzer_Type_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Buzzer_Type_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Buzzer_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Buzzer_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Buzzer_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Buzzer_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Buzzer_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Buzzer_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Buzzer_Type_ComboBoxEdit.Properties.Items"), resources.GetString("Buzzer_Type_ComboBoxEdit.Properties.Items1")})
        Me.Buzzer_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Buzzer_Type_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Green_Light_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.Green_Light_Type_ComboBoxEdit, "Green_Light_Type_ComboBoxEdit")
        Me.Green_Light_Type_ComboBoxEdit.Name = "Green_Light_Type_ComboBoxEdit"
        Me.Green_Light_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Green_Light_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Green_Light_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Green_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Green_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Green_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Green_Light_Type_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Green_Light_Type_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Green_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Green_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Green_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Green_Light_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Green_Light_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Green_Light_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Green_Light_Type_ComboBoxEdit.Properties.Items"), resources.GetString("Green_Light_Type_ComboBoxEdit.Properties.Items1")})
        Me.Green_Light_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Green_Light_Type_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Blue_Light_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.Blue_Light_Type_ComboBoxEdit, "Blue_Light_Type_ComboBoxEdit")
        Me.Blue_Light_Type_ComboBoxEdit.Name = "Blue_Light_Type_ComboBoxEdit"
        Me.Blue_Light_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Blue_Light_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Blue_Light_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Blue_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Blue_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Blue_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Blue_Light_Type_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Blue_Light_Type_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Blue_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Blue_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Blue_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Blue_Light_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Blue_Light_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Blue_Light_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Blue_Light_Type_ComboBoxEdit.Properties.Items"), resources.GetString("Blue_Light_Type_ComboBoxEdit.Properties.Items1")})
        Me.Blue_Light_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Blue_Light_Type_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Yellow_Light_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.Yellow_Light_Type_ComboBoxEdit, "Yellow_Light_Type_ComboBoxEdit")
        Me.Yellow_Light_Type_ComboBoxEdit.Name = "Yellow_Light_Type_ComboBoxEdit"
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Yellow_Light_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Yellow_Light_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Yellow_Light_Type_ComboBoxEdit.Properties.Items"), resources.GetString("Yellow_Light_Type_ComboBoxEdit.Properties.Items1")})
        Me.Yellow_Light_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Yellow_Light_Type_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Red_Light_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.Red_Light_Type_ComboBoxEdit, "Red_Light_Type_ComboBoxEdit")
        Me.Red_Light_Type_ComboBoxEdit.Name = "Red_Light_Type_ComboBoxEdit"
        Me.Red_Light_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Red_Light_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Red_Light_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Red_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Red_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Red_Light_Type_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Red_Light_Type_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Red_Light_Type_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Red_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Red_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Red_Light_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Red_Light_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Red_Light_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Red_Light_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Red_Light_Type_ComboBoxEdit.Properties.Items"), resources.GetString("Red_Light_Type_ComboBoxEdit.Properties.Items1")})
        Me.Red_Light_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Red_Light_Type_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Red_Light_ComboBoxEdit
        '
        resources.ApplyResources(Me.Red_Light_ComboBoxEdit, "Red_Light_ComboBoxEdit")
        Me.Red_Light_ComboBoxEdit.Name = "Red_Light_ComboBoxEdit"
        Me.Red_Light_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Red_Light_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Red_Light_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Red_Light_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Red_Light_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Red_Light_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Red_Light_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Red_Light_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Red_Light_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Red_Light_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Red_Light_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Red_Light_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Red_Light_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Red_Light_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Red_Light_ComboBoxEdit.Properties.Items"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items1"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items2"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items3"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items4"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items5"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items6"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items7"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items8"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items9"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items10"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items11"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items12"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items13"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items14"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items15"), resources.GetString("Red_Light_ComboBoxEdit.Properties.Items16")})
        Me.Red_Light_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Red_Light_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Yellow_Light_ComboBoxEdit
        '
        resources.ApplyResources(Me.Yellow_Light_ComboBoxEdit, "Yellow_Light_ComboBoxEdit")
        Me.Yellow_Light_ComboBoxEdit.Name = "Yellow_Light_ComboBoxEdit"
        Me.Yellow_Light_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Yellow_Light_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Yellow_Light_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Yellow_Light_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Yellow_Light_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Yellow_Light_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Yellow_Light_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Yellow_Light_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Yellow_Light_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Yellow_Light_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Yellow_Light_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Yellow_Light_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Yellow_Light_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Yellow_Light_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items1"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items2"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items3"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items4"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items5"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items6"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items7"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items8"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items9"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items10"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items11"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items12"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items13"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items14"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items15"), resources.GetString("Yellow_Light_ComboBoxEdit.Properties.Items16")})
        Me.Yellow_Light_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Yellow_Light_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Blue_Light_ComboBoxEdit
        '
        resources.ApplyResources(Me.Blue_Light_ComboBoxEdit, "Blue_Light_ComboBoxEdit")
        Me.Blue_Light_ComboBoxEdit.Name = "Blue_Light_ComboBoxEdit"
        Me.Blue_Light_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Blue_Light_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Blue_Light_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Blue_Light_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Blue_Light_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Blue_Light_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Blue_Light_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Blue_Light_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Blue_Light_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Blue_Light_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Blue_Light_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Blue_Light_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Blue_Light_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Blue_Light_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items1"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items2"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items3"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items4"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items5"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items6"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items7"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items8"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items9"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items10"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items11"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items12"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items13"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items14"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items15"), resources.GetString("Blue_Light_ComboBoxEdit.Properties.Items16")})
        Me.Blue_Light_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Blue_Light_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Green_Light_ComboBoxEdit
        '
        resources.ApplyResources(Me.Green_Light_ComboBoxEdit, "Green_Light_ComboBoxEdit")
        Me.Green_Light_ComboBoxEdit.Name = "Green_Light_ComboBoxEdit"
        Me.Green_Light_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Green_Light_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Green_Light_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Green_Light_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Green_Light_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Green_Light_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Green_Light_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Green_Light_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Green_Light_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Green_Light_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Green_Light_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Green_Light_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Green_Light_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Green_Light_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Green_Light_ComboBoxEdit.Properties.Items"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items1"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items2"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items3"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items4"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items5"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items6"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items7"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items8"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items9"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items10"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items11"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items12"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items13"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items14"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items15"), resources.GetString("Green_Light_ComboBoxEdit.Properties.Items16")})
        Me.Green_Light_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Green_Light_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Buzzer_ComboBoxEdit
        '
        resources.ApplyResources(Me.Buzzer_ComboBoxEdit, "Buzzer_ComboBoxEdit")
        Me.Buzzer_ComboBoxEdit.Name = "Buzzer_ComboBoxEdit"
        Me.Buzzer_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Buzzer_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Buzzer_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Buzzer_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Buzzer_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Buzzer_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Buzzer_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Buzzer_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Buzzer_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Buzzer_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Buzzer_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Buzzer_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Buzzer_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Buzzer_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Buzzer_ComboBoxEdit.Properties.Items"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items1"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items2"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items3"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items4"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items5"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items6"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items7"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items8"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items9"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items10"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items11"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items12"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items13"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items14"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items15"), resources.GetString("Buzzer_ComboBoxEdit.Properties.Items16")})
        Me.Buzzer_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Buzzer_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Tower_Light_Device_Name_ComboBoxEdit
        '
        resources.ApplyResources(Me.Tower_Light_Device_Name_ComboBoxEdit, "Tower_Light_Device_Name_ComboBoxEdit")
        Me.Tower_Light_Device_Name_ComboBoxEdit.Name = "Tower_Light_Device_Name_ComboBoxEdit"
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Tower_Light_Device_Name_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Tower_Light_Device_Name_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Tower_Light_Device_Name_ComboBoxEdit.Properties.Items")})
        Me.Tower_Light_Device_Name_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Tower_Light_Device_Name_ComboBoxEdit.StyleController = Me.Tower_Light_Settings_LayoutControl
        '
        'Tower_Light_Settings_LayoutControlGroup
        '
        Me.Tower_Light_Settings_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Tower_Light_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Tower_Light_Settings_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Red_Light_ComboBoxEdit_LayoutControlItem, Me.Yellow_Light_ComboBoxEdit_LayoutControlItem, Me.Blue_Light_ComboBoxEdit_LayoutControlItem, Me.Green_Light_ComboBoxEdit_LayoutControlItem, Me.Buzzer_ComboBoxEdit_LayoutControlItem, Me.Red_Light_Type_ComboBoxEdit_LayoutControlItem, Me.Yellow_Light_Type_ComboBoxEdit_LayoutControlItem, Me.Blue_Light_Type_ComboBoxEdit_LayoutControlItem, Me.Green_Light_Type_ComboBoxEdit_LayoutControlItem, Me.Buzzer_Type_ComboBoxEdit_LayoutControlItem, Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem})
        Me.Tower_Light_Settings_LayoutControlGroup.Name = "Tower_Light_Settings_LayoutControlGroup"
        Me.Tower_Light_Settings_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.Tower_Light_Settings_LayoutControlGroup.Size = New System.Drawing.Size(340, 282)
        Me.Tower_Light_Settings_LayoutControlGroup.TextVisible = False
        '
        'Red_Light_ComboBoxEdit_LayoutControlItem
        '
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Red_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.Control = Me.Red_Light_ComboBoxEdit
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 66)
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.Name = "Red_Light_ComboBoxEdit_LayoutControlItem"
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        resources.ApplyResources(Me.Red_Light_ComboBoxEdit_LayoutControlItem, "Red_Light_ComboBoxEdit_LayoutControlItem")
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(50, 21)
        Me.Red_Light_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 20
        '
        'Yellow_Light_ComboBoxEdit_LayoutControlItem
        '
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Yellow_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.Control = Me.Yellow_Light_ComboBoxEdit
        resources.ApplyResources(Me.Yellow_Light_ComboBoxEdit_LayoutControlItem, "Yellow_Light_ComboBoxEdit_LayoutControlItem")
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 106)
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.Name = "Yellow_Light_ComboBoxEdit_LayoutControlItem"
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(50, 15)
        Me.Yellow_Light_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 20
        '
        'Blue_Light_ComboBoxEdit_LayoutControlItem
        '
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Blue_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.Control = Me.Blue_Light_ComboBoxEdit
        resources.ApplyResources(Me.Blue_Light_ComboBoxEdit_LayoutControlItem, "Blue_Light_ComboBoxEdit_LayoutControlItem")
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 146)
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.Name = "Blue_Light_ComboBoxEdit_LayoutControlItem"
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(50, 15)
        Me.Blue_Light_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 20
        '
        'Green_Light_ComboBoxEdit_LayoutControlItem
        '
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Green_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.Control = Me.Green_Light_ComboBoxEdit
        resources.ApplyResources(Me.Green_Light_ComboBoxEdit_LayoutControlItem, "Green_Light_ComboBoxEdit_LayoutControlItem")
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 186)
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.Name = "Green_Light_ComboBoxEdit_LayoutControlItem"
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(50, 15)
        Me.Green_Light_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 20
        '
        'Buzzer_ComboBoxEdit_LayoutControlItem
        '
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Buzzer_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.Control = Me.Buzzer_ComboBoxEdit
        resources.ApplyResources(Me.Buzzer_ComboBoxEdit_LayoutControlItem, "Buzzer_ComboBoxEdit_LayoutControlItem")
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 226)
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.Name = "Buzzer_ComboBoxEdit_LayoutControlItem"
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(50, 15)
        Me.Buzzer_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 20
        '
        'Red_Light_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Red_Light_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Red_Light_Type_ComboBoxEdit
        Me.Red_Light_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(162, 66)
        Me.Red_Light_Type_ComboBoxEdit_LayoutControlItem.Name = "Red_Light_Type_ComboBoxEdit_LayoutControlItem"
        Me.Red_Light_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        Me.Red_Light_Type_ComboBoxEdit_LayoutControlItem.TextVisible = False
        '
        'Yellow_Light_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Yellow_Light_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Yellow_Light_Type_ComboBoxEdit
        Me.Yellow_Light_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(162, 106)
        Me.Yellow_Light_Type_ComboBoxEdit_LayoutControlItem.Name = "Yellow_Light_Type_ComboBoxEdit_LayoutControlItem"
        Me.Yellow_Light_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        Me.Yellow_Light_Type_ComboBoxEdit_LayoutControlItem.TextVisible = False
        '
        'Blue_Light_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Blue_Light_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Blue_Light_Type_ComboBoxEdit
        Me.Blue_Light_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(162, 146)
        Me.Blue_Light_Type_ComboBoxEdit_LayoutControlItem.Name = "Blue_Light_Type_ComboBoxEdit_LayoutControlItem"
        Me.Blue_Light_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        Me.Blue_Light_Type_ComboBoxEdit_LayoutControlItem.TextVisible = False
        '
        'Green_Light_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Green_Light_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Green_Light_Type_ComboBoxEdit
        Me.Green_Light_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(162, 186)
        Me.Green_Light_Type_ComboBoxEdit_LayoutControlItem.Name = "Green_Light_Type_ComboBoxEdit_LayoutControlItem"
        Me.Green_Light_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        Me.Green_Light_Type_ComboBoxEdit_LayoutControlItem.TextVisible = False
        '
        'Buzzer_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Buzzer_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Buzzer_Type_ComboBoxEdit
        Me.Buzzer_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(162, 226)
        Me.Buzzer_Type_ComboBoxEdit_LayoutControlItem.Name = "Buzzer_Type_ComboBoxEdit_LayoutControlItem"
        Me.Buzzer_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        Me.Buzzer_Type_ComboBoxEdit_LayoutControlItem.TextVisible = False
        '
        'Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem
        '
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.Control = Me.Tower_Light_Device_Name_ComboBoxEdit
        resources.ApplyResources(Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem, "Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem")
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.Name = "Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem"
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(324, 66)
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(60, 21)
        Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Tower_Light_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Tower_Light_Settings_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tower_Light_Settings"
        CType(Me.Tower_Light_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tower_Light_Settings_LayoutControl.ResumeLayout(False)
        CType(Me.Buzzer_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green_Light_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blue_Light_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Yellow_Light_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red_Light_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red_Light_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Yellow_Light_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blue_Light_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green_Light_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Buzzer_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Device_Name_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red_Light_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Yellow_Light_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blue_Light_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green_Light_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Buzzer_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red_Light_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Yellow_Light_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blue_Light_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green_Light_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Buzzer_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tower_Light_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Red_Light_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Yellow_Light_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Blue_Light_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Green_Light_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Green_Light_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Buzzer_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tower_Light_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Tower_Light_Device_Name_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Buzzer_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Tower_Light_Device_Name_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Yellow_Light_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Red_Light_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Blue_Light_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Green_Light_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Blue_Light_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Green_Light_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Blue_Light_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Yellow_Light_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Buzzer_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Red_Light_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Yellow_Light_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Buzzer_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Red_Light_Type_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
