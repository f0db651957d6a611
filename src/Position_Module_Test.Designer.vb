Partial Class Position_Module_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Position_Module_Test))
        Me.Position_Module_Test_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Confirm_Zero_Data_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Position_Module_Test_E1_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Position_Module_Test_E2_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Position_Module_Test_E3_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Position_Module_Test_E4_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Position_Module_Test_Connect_Status_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Clear_Zero_Data_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Position_Module_Test_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Clear_Zero_Data_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Exit_Timer = New System.Timers.Timer()
        CType(Me.Position_Module_Test_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Position_Module_Test_LayoutControl.SuspendLayout()
        CType(Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_E1_Value_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_E2_Value_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_E3_Value_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_E4_Value_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Clear_Zero_Data_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Exit_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Position_Module_Test_LayoutControl
        '
        resources.ApplyResources(Me.Position_Module_Test_LayoutControl, "Position_Module_Test_LayoutControl")
        Me.Position_Module_Test_LayoutControl.AllowCustomization = False
        Me.Position_Module_Test_LayoutControl.Controls.Add(Me.Confirm_Zero_Data_SimpleButton)
        Me.Position_Module_Test_LayoutControl.Controls.Add(Me.Position_Module_Test_Zero_Mode_ComboBoxEdit)
        Me.Position_Module_Test_LayoutControl.Controls.Add(Me.Position_Module_Test_E1_Value_TextEdit)
        Me.Position_Module_Test_LayoutControl.Controls.Add(Me.Position_Module_Test_E2_Value_TextEdit)
        Me.Position_Module_Test_LayoutControl.Controls.Add(Me.Position_Module_Test_E3_Value_TextEdit)
        Me.Position_Module_Test_LayoutControl.Controls.Add(Me.Position_Module_Test_E4_Value_TextEdit)
        Me.Position_Module_Test_LayoutControl.Controls.Add(Me.Position_Module_Test_Connect_Status_TextEdit)
        Me.Position_Module_Test_LayoutControl.Controls.Add(Me.Clear_Zero_Data_SimpleButton)
        Me.Position_Module_Test_LayoutControl.Name = "Position_Module_Test_LayoutControl"
        Me.Position_Module_Test_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(352, 101, 650, 400)
        Me.Position_Module_Test_LayoutControl.Root = Me.Position_Module_Test_LayoutControlGroup
        '
        'Confirm_Zero_Data_SimpleButton
        '
        resources.ApplyResources(Me.Confirm_Zero_Data_SimpleButton, "Confirm_Zero_Data_SimpleButton")
        Me.Confirm_Zero_Data_SimpleButton.Appearance.Font = CType(resources.GetObject("Confirm_Zero_Data_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Confirm_Zero_Data_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Confirm_Zero_Data_SimpleButton.Appearance.Options.UseFont = True
        Me.Confirm_Zero_Data_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Confirm_Zero_Data_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Confirm_Zero_Data_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Confirm_Zero_Data_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Confirm_Zero_Data_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Confirm_Zero_Data_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Confirm_Zero_Data_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Confirm_Zero_Data_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Confirm_Zero_Data_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Confirm_Zero_Data_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Confirm_Zero_Data_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Confirm_Zero_Data_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Confirm_Zero_Data_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Confirm_Zero_Data_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Confirm_Zero_Data_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Confirm_Zero_Data_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Confirm_Zero_Data_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Confirm_Zero_Data_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Confirm_Zero_Data_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Confirm_Zero_Data_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Confirm_Zero_Data_SimpleButton.Name = "Confirm_Zero_Data_SimpleButton"
        Me.Confirm_Zero_Data_SimpleButton.StyleController = Me.Position_Module_Test_LayoutControl
        '
        'Position_Module_Test_Zero_Mode_ComboBoxEdit
        '
        resources.ApplyResources(Me.Position_Module_Test_Zero_Mode_ComboBoxEdit, "Position_Module_Test_Zero_Mode_ComboBoxEdit")
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Name = "Position_Module_Test_Zero_Mode_ComboBoxEdit"
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetObject("Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Items"), resources.GetObject("Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.Items1")})
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.StyleController = Me.Position_Module_Test_LayoutControl
        '
        'Position_Module_Test_E1_Value_TextEdit
        '
        resources.ApplyResources(Me.Position_Module_Test_E1_Value_TextEdit, "Position_Module_Test_E1_Value_TextEdit")
        Me.Position_Module_Test_E1_Value_TextEdit.Name = "Position_Module_Test_E1_Value_TextEdit"
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.AllowFocused = False
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Position_Module_Test_E1_Value_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("Position_Module_Test_E1_Value_TextEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_E1_Value_TextEdit.Properties.ReadOnly = True
        Me.Position_Module_Test_E1_Value_TextEdit.StyleController = Me.Position_Module_Test_LayoutControl
        '
        'Position_Module_Test_E2_Value_TextEdit
        '
        resources.ApplyResources(Me.Position_Module_Test_E2_Value_TextEdit, "Position_Module_Test_E2_Value_TextEdit")
        Me.Position_Module_Test_E2_Value_TextEdit.Name = "Position_Module_Test_E2_Value_TextEdit"
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.AllowFocused = False
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Position_Module_Test_E2_Value_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("Position_Module_Test_E2_Value_TextEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_E2_Value_TextEdit.Properties.ReadOnly = True
        Me.Position_Module_Test_E2_Value_TextEdit.StyleController = Me.Position_Module_Test_LayoutControl
        '
        'Position_Module_Test_E3_Value_TextEdit
        '
        resources.ApplyResources(Me.Position_Module_Test_E3_Value_TextEdit, "Position_Module_Test_E3_Value_TextEdit")
        Me.Position_Module_Test_E3_Value_TextEdit.Name = "Position_Module_Test_E3_Value_TextEdit"
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.AllowFocused = False
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Position_Module_Test_E3_Value_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("Position_Module_Test_E3_Value_TextEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_E3_Value_TextEdit.Properties.ReadOnly = True
        Me.Position_Module_Test_E3_Value_TextEdit.StyleController = Me.Position_Module_Test_LayoutControl
        '
        'Position_Module_Test_E4_Value_TextEdit
        '
        resources.ApplyResources(Me.Position_Module_Test_E4_Value_TextEdit, "Position_Module_Test_E4_Value_TextEdit")
        Me.Position_Module_Test_E4_Value_TextEdit.Name = "Position_Module_Test_E4_Value_TextEdit"
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.AllowFocused = False
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Position_Module_Test_E4_Value_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("Position_Module_Test_E4_Value_TextEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_E4_Value_TextEdit.Properties.ReadOnly = True
        Me.Position_Module_Test_E4_Value_TextEdit.StyleController = Me.Position_Module_Test_LayoutControl
        '
        'Position_Module_Test_Connect_Status_TextEdit
        '
        resources.ApplyResources(Me.Position_Module_Test_Connect_Status_TextEdit, "Position_Module_Test_Connect_Status_TextEdit")
        Me.Position_Module_Test_Connect_Status_TextEdit.Name = "Position_Module_Test_Connect_Status_TextEdit"
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.AllowFocused = False
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("Position_Module_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Position_Module_Test_Connect_Status_TextEdit.Properties.ReadOnly = True
        Me.Position_Module_Test_Connect_Status_TextEdit.StyleController = Me.Position_Module_Test_LayoutControl
        '
        'Clear_Zero_Data_SimpleButton
        '
        resources.ApplyResources(Me.Clear_Zero_Data_SimpleButton, "Clear_Zero_Data_SimpleButton")
        Me.Clear_Zero_Data_SimpleButton.Appearance.Font = CType(resources.GetObject("Clear_Zero_Data_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Clear_Zero_Data_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Clear_Zero_Data_SimpleButton.Appearance.Options.UseFont = True
        Me.Clear_Zero_Data_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Clear_Zero_Data_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Clear_Zero_Data_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Clear_Zero_Data_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Clear_Zero_Data_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Clear_Zero_Data_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Clear_Zero_Data_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Clear_Zero_Data_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Clear_Zero_Data_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Clear_Zero_Data_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Clear_Zero_Data_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Clear_Zero_Data_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Clear_Zero_Data_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Clear_Zero_Data_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Clear_Zero_Data_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Clear_Zero_Data_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Clear_Zero_Data_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Clear_Zero_Data_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Clear_Zero_Data_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Clear_Zero_Data_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Clear_Zero_Data_SimpleButton.Name = "Clear_Zero_Data_SimpleButton"
        Me.Clear_Zero_Data_SimpleButton.StyleController = Me.Position_Module_Test_LayoutControl
        '
        'Position_Module_Test_LayoutControlGroup
        '
        Me.Position_Module_Test_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Position_Module_Test_LayoutControlGroup.GroupBordersVisible = False
        Me.Position_Module_Test_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem, Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem, Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem, Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem, Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem, Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem, Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem, Me.Clear_Zero_Data_SimpleButton_LayoutControlItem})
        Me.Position_Module_Test_LayoutControlGroup.Name = "Root"
        Me.Position_Module_Test_LayoutControlGroup.Size = New System.Drawing.Size(336, 373)
        Me.Position_Module_Test_LayoutControlGroup.TextVisible = False
        '
        'Position_Module_Test_E1_Value_TextEdit_LayoutControlItem
        '
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem, "Position_Module_Test_E1_Value_TextEdit_LayoutControlItem")
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.Control = Me.Position_Module_Test_E1_Value_TextEdit
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 32)
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.Name = "Position_Module_Test_E1_Value_TextEdit_LayoutControlItem"
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 5)
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(316, 58)
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(14, 17)
        Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem.TextToControlDistance = 6
        '
        'Position_Module_Test_E2_Value_TextEdit_LayoutControlItem
        '
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem, "Position_Module_Test_E2_Value_TextEdit_LayoutControlItem")
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.Control = Me.Position_Module_Test_E2_Value_TextEdit
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.Name = "Position_Module_Test_E2_Value_TextEdit_LayoutControlItem"
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 5)
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(316, 58)
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(14, 17)
        Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem.TextToControlDistance = 6
        '
        'Position_Module_Test_E3_Value_TextEdit_LayoutControlItem
        '
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem, "Position_Module_Test_E3_Value_TextEdit_LayoutControlItem")
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.Control = Me.Position_Module_Test_E3_Value_TextEdit
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 148)
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.Name = "Position_Module_Test_E3_Value_TextEdit_LayoutControlItem"
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 5)
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(316, 58)
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(14, 17)
        Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem.TextToControlDistance = 6
        '
        'Position_Module_Test_E4_Value_TextEdit_LayoutControlItem
        '
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem, "Position_Module_Test_E4_Value_TextEdit_LayoutControlItem")
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.Control = Me.Position_Module_Test_E4_Value_TextEdit
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 206)
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.Name = "Position_Module_Test_E4_Value_TextEdit_LayoutControlItem"
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 5)
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(316, 58)
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(14, 17)
        Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem.TextToControlDistance = 6
        '
        'Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem
        '
        resources.ApplyResources(Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem, "Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem")
        Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem.Control = Me.Position_Module_Test_Connect_Status_TextEdit
        Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem.Name = "Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem"
        Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(316, 32)
        Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem.TextVisible = False
        '
        'Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem
        '
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem, "Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem")
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.Control = Me.Position_Module_Test_Zero_Mode_ComboBoxEdit
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 264)
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.Name = "Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem"
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 5)
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(316, 59)
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(50, 21)
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 5
        Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Confirm_Zero_Data_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem, "Confirm_Zero_Data_SimpleButton_LayoutControlItem")
        Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem.Control = Me.Confirm_Zero_Data_SimpleButton
        Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 323)
        Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem.Name = "Confirm_Zero_Data_SimpleButton_LayoutControlItem"
        Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 4, 2, 2)
        Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(157, 30)
        Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Clear_Zero_Data_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.Clear_Zero_Data_SimpleButton_LayoutControlItem, "Clear_Zero_Data_SimpleButton_LayoutControlItem")
        Me.Clear_Zero_Data_SimpleButton_LayoutControlItem.Control = Me.Clear_Zero_Data_SimpleButton
        Me.Clear_Zero_Data_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(157, 323)
        Me.Clear_Zero_Data_SimpleButton_LayoutControlItem.Name = "Clear_Zero_Data_SimpleButton_LayoutControlItem"
        Me.Clear_Zero_Data_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.Clear_Zero_Data_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(159, 30)
        Me.Clear_Zero_Data_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Clear_Zero_Data_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Clear_Zero_Data_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Exit_Timer
        '
        Me.Exit_Timer.Interval = 2000.0R
        Me.Exit_Timer.SynchronizingObject = Me
        '
        'Position_Module_Test
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Position_Module_Test_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Position_Module_Test"
        CType(Me.Position_Module_Test_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Position_Module_Test_LayoutControl.ResumeLayout(False)
        CType(Me.Position_Module_Test_Zero_Mode_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_E1_Value_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_E2_Value_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_E3_Value_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_E4_Value_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_E1_Value_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_E2_Value_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_E3_Value_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_E4_Value_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Confirm_Zero_Data_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Clear_Zero_Data_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Exit_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
