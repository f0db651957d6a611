Partial Class Job_Signal_Settings

    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Job_Signal_Settings))
        Me.Job_Inpos_Selection_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Output_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Output_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Run_Signal_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Run_Signal_GroupControl_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Run_Output_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Run_Output_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Run_Output_Bits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Run_Signal_GroupControl_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Unfinished_Signal_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Unfinished_Signal_GroupControl_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Unfinished_Output_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Unfinished_Output_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Unfinished_Output_Bits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Unfinished_Signal_GroupControl_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Finished_Signal_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Finished_Signal_GroupControl_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Finished_Output_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Finished_Output_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Finished_Output_Bits_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Finished_Signal_GroupControl_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Finished_Signal_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Unfinished_Signal_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Run_Signal_GroupControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Job_Inpos_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Input_Value_CheckedListBoxControl = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Job_Inpos_Selection_Action_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input_Select_CheckedListBoxControl = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Job_Inpos_Selection_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Job_Inpos_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Inpos_Selection_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.Job_Inpos_Selection_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Job_Inpos_Selection_LayoutControl.SuspendLayout()
        CType(Me.XtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl.SuspendLayout()
        Me.Output_XtraTabPage.SuspendLayout()
        CType(Me.Output_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Output_LayoutControl.SuspendLayout()
        CType(Me.Run_Signal_GroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Run_Signal_GroupControl.SuspendLayout()
        CType(Me.Run_Signal_GroupControl_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Run_Signal_GroupControl_LayoutControl.SuspendLayout()
        CType(Me.Run_Output_Bits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Run_Output_Delay_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Run_Output_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Run_Signal_GroupControl_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Run_Output_Delay_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Unfinished_Signal_GroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Unfinished_Signal_GroupControl.SuspendLayout()
        CType(Me.Unfinished_Signal_GroupControl_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Unfinished_Signal_GroupControl_LayoutControl.SuspendLayout()
        CType(Me.Unfinished_Output_Bits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Unfinished_Output_Delay_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Unfinished_Output_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Unfinished_Signal_GroupControl_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Finished_Signal_GroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Finished_Signal_GroupControl.SuspendLayout()
        CType(Me.Finished_Signal_GroupControl_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Finished_Signal_GroupControl_LayoutControl.SuspendLayout()
        CType(Me.Finished_Output_Bits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Finished_Output_Delay_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Finished_Output_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Finished_Signal_GroupControl_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Finished_Output_Delay_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Output_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Finished_Signal_GroupControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Unfinished_Signal_GroupControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Run_Signal_GroupControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Input_XtraTabPage.SuspendLayout()
        CType(Me.Job_Inpos_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Job_Inpos_LayoutControl.SuspendLayout()
        CType(Me.Input_Value_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Select_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Inpos_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Select_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Value_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Inpos_Selection_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Job_Inpos_Selection_LayoutControl
        '
        Me.Job_Inpos_Selection_LayoutControl.AllowCustomization = False
        Me.Job_Inpos_Selection_LayoutControl.Controls.Add(Me.XtraTabControl)
        resources.ApplyResources(Me.Job_Inpos_Selection_LayoutControl, "Job_Inpos_Selection_LayoutControl")
        Me.Job_Inpos_Selection_LayoutControl.Name = "Job_Inpos_Selection_LayoutControl"
        Me.Job_Inpos_Selection_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(346, 114, 450, 400)
        Me.Job_Inpos_Selection_LayoutControl.Root = Me.Job_Inpos_Selection_LayoutControlGroup
        '
        'XtraTabControl
        '
        Me.XtraTabControl.AppearancePage.Header.Font = CType(resources.GetObject("XtraTabControl.AppearancePage.Header.Font"), System.Drawing.Font)
        Me.XtraTabControl.AppearancePage.Header.ForeColor = System.Drawing.Color.Black
        Me.XtraTabControl.AppearancePage.Header.Options.UseFont = True
        Me.XtraTabControl.AppearancePage.Header.Options.UseForeColor = True
        resources.ApplyResources(Me.XtraTabControl, "XtraTabControl")
        Me.XtraTabControl.Name = "XtraTabControl"
        Me.XtraTabControl.SelectedTabPage = Me.Output_XtraTabPage
        Me.XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.Output_XtraTabPage, Me.Input_XtraTabPage})
        '
        'Output_XtraTabPage
        '
        Me.Output_XtraTabPage.Controls.Add(Me.Output_LayoutControl)
        Me.Output_XtraTabPage.Name = "Output_XtraTabPage"
        resources.ApplyResources(Me.Output_XtraTabPage, "Output_XtraTabPage")
        '
        'Output_LayoutControl
        '
        Me.Output_LayoutControl.AllowCustomization = False
        Me.Output_LayoutControl.Controls.Add(Me.Run_Signal_GroupControl)
        Me.Output_LayoutControl.Controls.Add(Me.Unfinished_Signal_GroupControl)
        Me.Output_LayoutControl.Controls.Add(Me.Finished_Signal_GroupControl)
        resources.ApplyResources(Me.Output_LayoutControl, "Output_LayoutControl")
        Me.Output_LayoutControl.Name = "Output_LayoutControl"
        Me.Output_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(360, 61, 650, 400)
        Me.Output_LayoutControl.Root = Me.Output_Root
        '
        'Run_Signal_GroupControl
        '
        Me.Run_Signal_GroupControl.Controls.Add(Me.Run_Signal_GroupControl_LayoutControl)
        Me.Run_Signal_GroupControl.GroupStyle = DevExpress.Utils.GroupStyle.Light
        resources.ApplyResources(Me.Run_Signal_GroupControl, "Run_Signal_GroupControl")
        Me.Run_Signal_GroupControl.Name = "Run_Signal_GroupControl"
        '
        'Run_Signal_GroupControl_LayoutControl
        '
        Me.Run_Signal_GroupControl_LayoutControl.AllowCustomization = False
        Me.Run_Signal_GroupControl_LayoutControl.Controls.Add(Me.Run_Output_Bits_ComboBoxEdit)
        Me.Run_Signal_GroupControl_LayoutControl.Controls.Add(Me.Run_Output_Delay_SpinEdit)
        Me.Run_Signal_GroupControl_LayoutControl.Controls.Add(Me.Run_Output_Type_ComboBoxEdit)
        resources.ApplyResources(Me.Run_Signal_GroupControl_LayoutControl, "Run_Signal_GroupControl_LayoutControl")
        Me.Run_Signal_GroupControl_LayoutControl.Name = "Run_Signal_GroupControl_LayoutControl"
        Me.Run_Signal_GroupControl_LayoutControl.Root = Me.Run_Signal_GroupControl_Root
        '
        'Run_Output_Bits_ComboBoxEdit
        '
        resources.ApplyResources(Me.Run_Output_Bits_ComboBoxEdit, "Run_Output_Bits_ComboBoxEdit")
        Me.Run_Output_Bits_ComboBoxEdit.Name = "Run_Output_Bits_ComboBoxEdit"
        Me.Run_Output_Bits_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Run_Output_Bits_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Run_Output_Bits_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Run_Output_Bits_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Run_Output_Bits_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Run_Output_Bits_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Run_Output_Bits_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Run_Output_Bits_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Run_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Run_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Run_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Run_Output_Bits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Run_Output_Bits_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Run_Output_Bits_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items1"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items2"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items3"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items4"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items5"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items6"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items7"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items8"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items9"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items10"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items11"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items12"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items13"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items14"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items15"), resources.GetString("Run_Output_Bits_ComboBoxEdit.Properties.Items16")})
        Me.Run_Output_Bits_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Run_Output_Bits_ComboBoxEdit.StyleController = Me.Run_Signal_GroupControl_LayoutControl
        '
        'Run_Output_Delay_SpinEdit
        '
        resources.ApplyResources(Me.Run_Output_Delay_SpinEdit, "Run_Output_Delay_SpinEdit")
        Me.Run_Output_Delay_SpinEdit.Name = "Run_Output_Delay_SpinEdit"
        Me.Run_Output_Delay_SpinEdit.Properties.Appearance.Font = CType(resources.GetObject("Run_Output_Delay_SpinEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Run_Output_Delay_SpinEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Run_Output_Delay_SpinEdit.Properties.Appearance.Options.UseFont = True
        Me.Run_Output_Delay_SpinEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Run_Output_Delay_SpinEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Run_Output_Delay_SpinEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Run_Output_Delay_SpinEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Run_Output_Delay_SpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Run_Output_Delay_SpinEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Run_Output_Delay_SpinEdit.Properties.IsFloatValue = False
        Me.Run_Output_Delay_SpinEdit.Properties.MaskSettings.Set("", "")
        Me.Run_Output_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Run_Output_Delay_SpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Run_Output_Delay_SpinEdit.StyleController = Me.Run_Signal_GroupControl_LayoutControl
        '
        'Run_Output_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.Run_Output_Type_ComboBoxEdit, "Run_Output_Type_ComboBoxEdit")
        Me.Run_Output_Type_ComboBoxEdit.Name = "Run_Output_Type_ComboBoxEdit"
        Me.Run_Output_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Run_Output_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Run_Output_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Run_Output_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Run_Output_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Run_Output_Type_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Run_Output_Type_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Run_Output_Type_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Run_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Run_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Run_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Run_Output_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Run_Output_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Run_Output_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Run_Output_Type_ComboBoxEdit.Properties.Items"), resources.GetString("Run_Output_Type_ComboBoxEdit.Properties.Items1"), resources.GetString("Run_Output_Type_ComboBoxEdit.Properties.Items2")})
        Me.Run_Output_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Run_Output_Type_ComboBoxEdit.StyleController = Me.Run_Signal_GroupControl_LayoutControl
        '
        'Run_Signal_GroupControl_Root
        '
        Me.Run_Signal_GroupControl_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Run_Signal_GroupControl_Root.GroupBordersVisible = False
        Me.Run_Signal_GroupControl_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem, Me.Run_Output_Delay_SpinEdit_LayoutControlItem, Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem})
        Me.Run_Signal_GroupControl_Root.Name = "Run_Signal_GroupControl_Root"
        Me.Run_Signal_GroupControl_Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Run_Signal_GroupControl_Root.Size = New System.Drawing.Size(331, 69)
        Me.Run_Signal_GroupControl_Root.TextVisible = False
        '
        'Run_Output_Bits_ComboBoxEdit_LayoutControlItem
        '
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Run_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.Control = Me.Run_Output_Bits_ComboBoxEdit
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.Name = "Run_Output_Bits_ComboBoxEdit_LayoutControlItem"
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 2, 12, 2)
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(110, 69)
        resources.ApplyResources(Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem, "Run_Output_Bits_ComboBoxEdit_LayoutControlItem")
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Run_Output_Delay_SpinEdit_LayoutControlItem
        '
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Run_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.Control = Me.Run_Output_Delay_SpinEdit
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(220, 0)
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.Name = "Run_Output_Delay_SpinEdit_LayoutControlItem"
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 2, 12, 2)
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(111, 69)
        resources.ApplyResources(Me.Run_Output_Delay_SpinEdit_LayoutControlItem, "Run_Output_Delay_SpinEdit_LayoutControlItem")
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Run_Output_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Run_Output_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Run_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Run_Output_Type_ComboBoxEdit
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(110, 0)
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.Name = "Run_Output_Type_ComboBoxEdit_LayoutControlItem"
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 2, 12, 2)
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(110, 69)
        resources.ApplyResources(Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem, "Run_Output_Type_ComboBoxEdit_LayoutControlItem")
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Unfinished_Signal_GroupControl
        '
        Me.Unfinished_Signal_GroupControl.Controls.Add(Me.Unfinished_Signal_GroupControl_LayoutControl)
        Me.Unfinished_Signal_GroupControl.GroupStyle = DevExpress.Utils.GroupStyle.Light
        resources.ApplyResources(Me.Unfinished_Signal_GroupControl, "Unfinished_Signal_GroupControl")
        Me.Unfinished_Signal_GroupControl.Name = "Unfinished_Signal_GroupControl"
        '
        'Unfinished_Signal_GroupControl_LayoutControl
        '
        Me.Unfinished_Signal_GroupControl_LayoutControl.AllowCustomization = False
        Me.Unfinished_Signal_GroupControl_LayoutControl.Controls.Add(Me.Unfinished_Output_Bits_ComboBoxEdit)
        Me.Unfinished_Signal_GroupControl_LayoutControl.Controls.Add(Me.Unfinished_Output_Delay_SpinEdit)
        Me.Unfinished_Signal_GroupControl_LayoutControl.Controls.Add(Me.Unfinished_Output_Type_ComboBoxEdit)
        resources.ApplyResources(Me.Unfinished_Signal_GroupControl_LayoutControl, "Unfinished_Signal_GroupControl_LayoutControl")
        Me.Unfinished_Signal_GroupControl_LayoutControl.Name = "Unfinished_Signal_GroupControl_LayoutControl"
        Me.Unfinished_Signal_GroupControl_LayoutControl.Root = Me.Unfinished_Signal_GroupControl_Root
        '
        'Unfinished_Output_Bits_ComboBoxEdit
        '
        resources.ApplyResources(Me.Unfinished_Output_Bits_ComboBoxEdit, "Unfinished_Output_Bits_ComboBoxEdit")
        Me.Unfinished_Output_Bits_ComboBoxEdit.Name = "Unfinished_Output_Bits_ComboBoxEdit"
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Unfinished_Output_Bits_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Unfinished_Output_Bits_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items1"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items2"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items3"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items4"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items5"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items6"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items7"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items8"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items9"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items10"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items11"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items12"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items13"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items14"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items15"), resources.GetString("Unfinished_Output_Bits_ComboBoxEdit.Properties.Items16")})
        Me.Unfinished_Output_Bits_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Unfinished_Output_Bits_ComboBoxEdit.StyleController = Me.Unfinished_Signal_GroupControl_LayoutControl
        '
        'Unfinished_Output_Delay_SpinEdit
        '
        resources.ApplyResources(Me.Unfinished_Output_Delay_SpinEdit, "Unfinished_Output_Delay_SpinEdit")
        Me.Unfinished_Output_Delay_SpinEdit.Name = "Unfinished_Output_Delay_SpinEdit"
        Me.Unfinished_Output_Delay_SpinEdit.Properties.Appearance.Font = CType(resources.GetObject("Unfinished_Output_Delay_SpinEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Unfinished_Output_Delay_SpinEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Unfinished_Output_Delay_SpinEdit.Properties.Appearance.Options.UseFont = True
        Me.Unfinished_Output_Delay_SpinEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Unfinished_Output_Delay_SpinEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Unfinished_Output_Delay_SpinEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Unfinished_Output_Delay_SpinEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Unfinished_Output_Delay_SpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Unfinished_Output_Delay_SpinEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Unfinished_Output_Delay_SpinEdit.Properties.IsFloatValue = False
        Me.Unfinished_Output_Delay_SpinEdit.Properties.MaskSettings.Set("", "")
        Me.Unfinished_Output_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Unfinished_Output_Delay_SpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Unfinished_Output_Delay_SpinEdit.StyleController = Me.Unfinished_Signal_GroupControl_LayoutControl
        '
        'Unfinished_Output_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.Unfinished_Output_Type_ComboBoxEdit, "Unfinished_Output_Type_ComboBoxEdit")
        Me.Unfinished_Output_Type_ComboBoxEdit.Name = "Unfinished_Output_Type_ComboBoxEdit"
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Unfinished_Output_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Unfinished_Output_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Unfinished_Output_Type_ComboBoxEdit.Properties.Items"), resources.GetString("Unfinished_Output_Type_ComboBoxEdit.Properties.Items1"), resources.GetString("Unfinished_Output_Type_ComboBoxEdit.Properties.Items2")})
        Me.Unfinished_Output_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Unfinished_Output_Type_ComboBoxEdit.StyleController = Me.Unfinished_Signal_GroupControl_LayoutControl
        '
        'Unfinished_Signal_GroupControl_Root
        '
        Me.Unfinished_Signal_GroupControl_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Unfinished_Signal_GroupControl_Root.GroupBordersVisible = False
        Me.Unfinished_Signal_GroupControl_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem, Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem, Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem})
        Me.Unfinished_Signal_GroupControl_Root.Name = "Unfinished_Signal_GroupControl_Root"
        Me.Unfinished_Signal_GroupControl_Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Unfinished_Signal_GroupControl_Root.Size = New System.Drawing.Size(331, 68)
        Me.Unfinished_Signal_GroupControl_Root.TextVisible = False
        '
        'Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem
        '
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.Control = Me.Unfinished_Output_Bits_ComboBoxEdit
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.Name = "Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem"
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 2, 12, 2)
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(110, 68)
        resources.ApplyResources(Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem, "Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem")
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Unfinished_Output_Delay_SpinEdit_LayoutControlItem
        '
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Unfinished_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.Control = Me.Unfinished_Output_Delay_SpinEdit
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(220, 0)
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.Name = "Unfinished_Output_Delay_SpinEdit_LayoutControlItem"
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 2, 12, 2)
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(111, 68)
        resources.ApplyResources(Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem, "Unfinished_Output_Delay_SpinEdit_LayoutControlItem")
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Unfinished_Output_Type_ComboBoxEdit
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(110, 0)
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.Name = "Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem"
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 2, 12, 2)
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(110, 68)
        resources.ApplyResources(Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem, "Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem")
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Finished_Signal_GroupControl
        '
        Me.Finished_Signal_GroupControl.Controls.Add(Me.Finished_Signal_GroupControl_LayoutControl)
        Me.Finished_Signal_GroupControl.GroupStyle = DevExpress.Utils.GroupStyle.Light
        resources.ApplyResources(Me.Finished_Signal_GroupControl, "Finished_Signal_GroupControl")
        Me.Finished_Signal_GroupControl.Name = "Finished_Signal_GroupControl"
        '
        'Finished_Signal_GroupControl_LayoutControl
        '
        Me.Finished_Signal_GroupControl_LayoutControl.AllowCustomization = False
        Me.Finished_Signal_GroupControl_LayoutControl.Controls.Add(Me.Finished_Output_Bits_ComboBoxEdit)
        Me.Finished_Signal_GroupControl_LayoutControl.Controls.Add(Me.Finished_Output_Delay_SpinEdit)
        Me.Finished_Signal_GroupControl_LayoutControl.Controls.Add(Me.Finished_Output_Type_ComboBoxEdit)
        resources.ApplyResources(Me.Finished_Signal_GroupControl_LayoutControl, "Finished_Signal_GroupControl_LayoutControl")
        Me.Finished_Signal_GroupControl_LayoutControl.Name = "Finished_Signal_GroupControl_LayoutControl"
        Me.Finished_Signal_GroupControl_LayoutControl.Root = Me.Finished_Signal_GroupControl_Root
        '
        'Finished_Output_Bits_ComboBoxEdit
        '
        resources.ApplyResources(Me.Finished_Output_Bits_ComboBoxEdit, "Finished_Output_Bits_ComboBoxEdit")
        Me.Finished_Output_Bits_ComboBoxEdit.Name = "Finished_Output_Bits_ComboBoxEdit"
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Finished_Output_Bits_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Finished_Output_Bits_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items1"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items2"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items3"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items4"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items5"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items6"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items7"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items8"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items9"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items10"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items11"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items12"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items13"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items14"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items15"), resources.GetString("Finished_Output_Bits_ComboBoxEdit.Properties.Items16")})
        Me.Finished_Output_Bits_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Finished_Output_Bits_ComboBoxEdit.StyleController = Me.Finished_Signal_GroupControl_LayoutControl
        '
        'Finished_Output_Delay_SpinEdit
        '
        resources.ApplyResources(Me.Finished_Output_Delay_SpinEdit, "Finished_Output_Delay_SpinEdit")
        Me.Finished_Output_Delay_SpinEdit.Name = "Finished_Output_Delay_SpinEdit"
        Me.Finished_Output_Delay_SpinEdit.Properties.Appearance.Font = CType(resources.GetObject("Finished_Output_Delay_SpinEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Finished_Output_Delay_SpinEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Finished_Output_Delay_SpinEdit.Properties.Appearance.Options.UseFont = True
        Me.Finished_Output_Delay_SpinEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Finished_Output_Delay_SpinEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Finished_Output_Delay_SpinEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Finished_Output_Delay_SpinEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Finished_Output_Delay_SpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Finished_Output_Delay_SpinEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Finished_Output_Delay_SpinEdit.Properties.IsFloatValue = False
        Me.Finished_Output_Delay_SpinEdit.Properties.MaskSettings.Set("", "")
        Me.Finished_Output_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Finished_Output_Delay_SpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Finished_Output_Delay_SpinEdit.StyleController = Me.Finished_Signal_GroupControl_LayoutControl
        '
        'Finished_Output_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.Finished_Output_Type_ComboBoxEdit, "Finished_Output_Type_ComboBoxEdit")
        Me.Finished_Output_Type_ComboBoxEdit.Name = "Finished_Output_Type_ComboBoxEdit"
        Me.Finished_Output_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Finished_Output_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Finished_Output_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Finished_Output_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Finished_Output_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Finished_Output_Type_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Finished_Output_Type_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Finished_Output_Type_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Finished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Finished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Finished_Output_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Finished_Output_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Finished_Output_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Finished_Output_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Finished_Output_Type_ComboBoxEdit.Properties.Items"), resources.GetString("Finished_Output_Type_ComboBoxEdit.Properties.Items1"), resources.GetString("Finished_Output_Type_ComboBoxEdit.Properties.Items2")})
        Me.Finished_Output_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Finished_Output_Type_ComboBoxEdit.StyleController = Me.Finished_Signal_GroupControl_LayoutControl
        '
        'Finished_Signal_GroupControl_Root
        '
        Me.Finished_Signal_GroupControl_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Finished_Signal_GroupControl_Root.GroupBordersVisible = False
        Me.Finished_Signal_GroupControl_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem, Me.Finished_Output_Delay_SpinEdit_LayoutControlItem, Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem})
        Me.Finished_Signal_GroupControl_Root.Name = "Finished_Signal_GroupControl_Root"
        Me.Finished_Signal_GroupControl_Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Finished_Signal_GroupControl_Root.Size = New System.Drawing.Size(331, 68)
        Me.Finished_Signal_GroupControl_Root.TextVisible = False
        '
        'Finished_Output_Bits_ComboBoxEdit_LayoutControlItem
        '
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.Control = Me.Finished_Output_Bits_ComboBoxEdit
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.Name = "Finished_Output_Bits_ComboBoxEdit_LayoutControlItem"
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 2, 12, 2)
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(110, 68)
        resources.ApplyResources(Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem, "Finished_Output_Bits_ComboBoxEdit_LayoutControlItem")
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Finished_Output_Delay_SpinEdit_LayoutControlItem
        '
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Finished_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.Control = Me.Finished_Output_Delay_SpinEdit
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(220, 0)
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.Name = "Finished_Output_Delay_SpinEdit_LayoutControlItem"
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 2, 12, 2)
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(111, 68)
        resources.ApplyResources(Me.Finished_Output_Delay_SpinEdit_LayoutControlItem, "Finished_Output_Delay_SpinEdit_LayoutControlItem")
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Finished_Output_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Finished_Output_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Finished_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Finished_Output_Type_ComboBoxEdit
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(110, 0)
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.Name = "Finished_Output_Type_ComboBoxEdit_LayoutControlItem"
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 2, 12, 2)
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(110, 68)
        resources.ApplyResources(Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem, "Finished_Output_Type_ComboBoxEdit_LayoutControlItem")
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Output_Root
        '
        Me.Output_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Output_Root.GroupBordersVisible = False
        Me.Output_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Finished_Signal_GroupControl_LayoutControlItem, Me.Unfinished_Signal_GroupControl_LayoutControlItem, Me.Run_Signal_GroupControl_LayoutControlItem})
        Me.Output_Root.Name = "Output_Root"
        Me.Output_Root.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.Output_Root.Size = New System.Drawing.Size(345, 310)
        Me.Output_Root.TextVisible = False
        '
        'Finished_Signal_GroupControl_LayoutControlItem
        '
        Me.Finished_Signal_GroupControl_LayoutControlItem.Control = Me.Finished_Signal_GroupControl
        Me.Finished_Signal_GroupControl_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Finished_Signal_GroupControl_LayoutControlItem.Name = "Finished_Signal_GroupControl_LayoutControlItem"
        Me.Finished_Signal_GroupControl_LayoutControlItem.Size = New System.Drawing.Size(339, 101)
        Me.Finished_Signal_GroupControl_LayoutControlItem.TextVisible = False
        '
        'Unfinished_Signal_GroupControl_LayoutControlItem
        '
        Me.Unfinished_Signal_GroupControl_LayoutControlItem.Control = Me.Unfinished_Signal_GroupControl
        Me.Unfinished_Signal_GroupControl_LayoutControlItem.Location = New System.Drawing.Point(0, 101)
        Me.Unfinished_Signal_GroupControl_LayoutControlItem.Name = "Unfinished_Signal_GroupControl_LayoutControlItem"
        Me.Unfinished_Signal_GroupControl_LayoutControlItem.Size = New System.Drawing.Size(339, 101)
        Me.Unfinished_Signal_GroupControl_LayoutControlItem.TextVisible = False
        '
        'Run_Signal_GroupControl_LayoutControlItem
        '
        Me.Run_Signal_GroupControl_LayoutControlItem.Control = Me.Run_Signal_GroupControl
        Me.Run_Signal_GroupControl_LayoutControlItem.Location = New System.Drawing.Point(0, 202)
        Me.Run_Signal_GroupControl_LayoutControlItem.Name = "Run_Signal_GroupControl_LayoutControlItem"
        Me.Run_Signal_GroupControl_LayoutControlItem.Size = New System.Drawing.Size(339, 102)
        Me.Run_Signal_GroupControl_LayoutControlItem.TextVisible = False
        '
        'Input_XtraTabPage
        '
        Me.Input_XtraTabPage.Controls.Add(Me.Job_Inpos_LayoutControl)
        Me.Input_XtraTabPage.Name = "Input_XtraTabPage"
        resources.ApplyResources(Me.Input_XtraTabPage, "Input_XtraTabPage")
        '
        'Job_Inpos_LayoutControl
        '
        Me.Job_Inpos_LayoutControl.AllowCustomization = False
        Me.Job_Inpos_LayoutControl.Controls.Add(Me.Input_Value_CheckedListBoxControl)
        Me.Job_Inpos_LayoutControl.Controls.Add(Me.Job_Inpos_Selection_Action_ComboBoxEdit)
        Me.Job_Inpos_LayoutControl.Controls.Add(Me.Input_Select_CheckedListBoxControl)
        Me.Job_Inpos_LayoutControl.Controls.Add(Me.Job_Inpos_Selection_Display_Message_MemoEdit)
        resources.ApplyResources(Me.Job_Inpos_LayoutControl, "Job_Inpos_LayoutControl")
        Me.Job_Inpos_LayoutControl.Name = "Job_Inpos_LayoutControl"
        Me.Job_Inpos_LayoutControl.Root = Me.Job_Inpos_Root
        '
        'Input_Value_CheckedListBoxControl
        '
        Me.Input_Value_CheckedListBoxControl.Appearance.Font = CType(resources.GetObject("Input_Value_CheckedListBoxControl.Appearance.Font"), System.Drawing.Font)
        Me.Input_Value_CheckedListBoxControl.Appearance.Options.UseFont = True
        Me.Input_Value_CheckedListBoxControl.Appearance.Options.UseTextOptions = True
        Me.Input_Value_CheckedListBoxControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Input_Value_CheckedListBoxControl.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Input_Value_CheckedListBoxControl.CheckOnClick = True
        Me.Input_Value_CheckedListBoxControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Input_Value_CheckedListBoxControl.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items"), resources.GetString("Input_Value_CheckedListBoxControl.Items1"), resources.GetObject("Input_Value_CheckedListBoxControl.Items2")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items3"), resources.GetString("Input_Value_CheckedListBoxControl.Items4"), resources.GetObject("Input_Value_CheckedListBoxControl.Items5")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items6"), resources.GetString("Input_Value_CheckedListBoxControl.Items7"), resources.GetObject("Input_Value_CheckedListBoxControl.Items8")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items9"), resources.GetString("Input_Value_CheckedListBoxControl.Items10"), resources.GetObject("Input_Value_CheckedListBoxControl.Items11")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items12"), resources.GetString("Input_Value_CheckedListBoxControl.Items13"), resources.GetObject("Input_Value_CheckedListBoxControl.Items14")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items15"), resources.GetString("Input_Value_CheckedListBoxControl.Items16"), resources.GetObject("Input_Value_CheckedListBoxControl.Items17")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items18"), resources.GetString("Input_Value_CheckedListBoxControl.Items19"), resources.GetObject("Input_Value_CheckedListBoxControl.Items20")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items21"), resources.GetString("Input_Value_CheckedListBoxControl.Items22"), resources.GetObject("Input_Value_CheckedListBoxControl.Items23")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items24"), resources.GetString("Input_Value_CheckedListBoxControl.Items25"), resources.GetObject("Input_Value_CheckedListBoxControl.Items26")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items27"), resources.GetString("Input_Value_CheckedListBoxControl.Items28"), resources.GetObject("Input_Value_CheckedListBoxControl.Items29")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("Input_Value_CheckedListBoxControl.Items30"), resources.GetString("Input_Value_CheckedListBoxControl.Items31"), resources.GetObject("Input_Value_CheckedListBoxControl.Items32")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items33"), resources.GetString("Input_Value_CheckedListBoxControl.Items34"), resources.GetObject("Input_Value_CheckedListBoxControl.Items35")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items36"), resources.GetString("Input_Value_CheckedListBoxControl.Items37"), resources.GetObject("Input_Value_CheckedListBoxControl.Items38")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items39"), resources.GetString("Input_Value_CheckedListBoxControl.Items40"), resources.GetObject("Input_Value_CheckedListBoxControl.Items41")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items42"), resources.GetString("Input_Value_CheckedListBoxControl.Items43"), resources.GetObject("Input_Value_CheckedListBoxControl.Items44")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Value_CheckedListBoxControl.Items45"), resources.GetString("Input_Value_CheckedListBoxControl.Items46"), resources.GetObject("Input_Value_CheckedListBoxControl.Items47"))})
        resources.ApplyResources(Me.Input_Value_CheckedListBoxControl, "Input_Value_CheckedListBoxControl")
        Me.Input_Value_CheckedListBoxControl.Name = "Input_Value_CheckedListBoxControl"
        Me.Input_Value_CheckedListBoxControl.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.Input_Value_CheckedListBoxControl.StyleController = Me.Job_Inpos_LayoutControl
        '
        'Job_Inpos_Selection_Action_ComboBoxEdit
        '
        resources.ApplyResources(Me.Job_Inpos_Selection_Action_ComboBoxEdit, "Job_Inpos_Selection_Action_ComboBoxEdit")
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Name = "Job_Inpos_Selection_Action_ComboBoxEdit"
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Items"), resources.GetString("Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Items1"), resources.GetString("Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Items2"), resources.GetString("Job_Inpos_Selection_Action_ComboBoxEdit.Properties.Items3")})
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Job_Inpos_Selection_Action_ComboBoxEdit.StyleController = Me.Job_Inpos_LayoutControl
        '
        'Input_Select_CheckedListBoxControl
        '
        Me.Input_Select_CheckedListBoxControl.Appearance.Font = CType(resources.GetObject("Input_Select_CheckedListBoxControl.Appearance.Font"), System.Drawing.Font)
        Me.Input_Select_CheckedListBoxControl.Appearance.Options.UseFont = True
        Me.Input_Select_CheckedListBoxControl.Appearance.Options.UseTextOptions = True
        Me.Input_Select_CheckedListBoxControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Input_Select_CheckedListBoxControl.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Input_Select_CheckedListBoxControl.CheckOnClick = True
        Me.Input_Select_CheckedListBoxControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Input_Select_CheckedListBoxControl.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items"), resources.GetString("Input_Select_CheckedListBoxControl.Items1"), resources.GetObject("Input_Select_CheckedListBoxControl.Items2")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items3"), resources.GetString("Input_Select_CheckedListBoxControl.Items4"), resources.GetObject("Input_Select_CheckedListBoxControl.Items5")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items6"), resources.GetString("Input_Select_CheckedListBoxControl.Items7"), resources.GetObject("Input_Select_CheckedListBoxControl.Items8")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items9"), resources.GetString("Input_Select_CheckedListBoxControl.Items10"), resources.GetObject("Input_Select_CheckedListBoxControl.Items11")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items12"), resources.GetString("Input_Select_CheckedListBoxControl.Items13"), resources.GetObject("Input_Select_CheckedListBoxControl.Items14")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items15"), resources.GetString("Input_Select_CheckedListBoxControl.Items16"), resources.GetObject("Input_Select_CheckedListBoxControl.Items17")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items18"), resources.GetString("Input_Select_CheckedListBoxControl.Items19"), resources.GetObject("Input_Select_CheckedListBoxControl.Items20")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items21"), resources.GetString("Input_Select_CheckedListBoxControl.Items22"), resources.GetObject("Input_Select_CheckedListBoxControl.Items23")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items24"), resources.GetString("Input_Select_CheckedListBoxControl.Items25"), resources.GetObject("Input_Select_CheckedListBoxControl.Items26")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items27"), resources.GetString("Input_Select_CheckedListBoxControl.Items28"), resources.GetObject("Input_Select_CheckedListBoxControl.Items29")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("Input_Select_CheckedListBoxControl.Items30"), resources.GetString("Input_Select_CheckedListBoxControl.Items31"), resources.GetObject("Input_Select_CheckedListBoxControl.Items32")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items33"), resources.GetString("Input_Select_CheckedListBoxControl.Items34"), resources.GetObject("Input_Select_CheckedListBoxControl.Items35")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items36"), resources.GetString("Input_Select_CheckedListBoxControl.Items37"), resources.GetObject("Input_Select_CheckedListBoxControl.Items38")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items39"), resources.GetString("Input_Select_CheckedListBoxControl.Items40"), resources.GetObject("Input_Select_CheckedListBoxControl.Items41")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items42"), resources.GetString("Input_Select_CheckedListBoxControl.Items43"), resources.GetObject("Input_Select_CheckedListBoxControl.Items44")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Input_Select_CheckedListBoxControl.Items45"), resources.GetString("Input_Select_CheckedListBoxControl.Items46"), resources.GetObject("Input_Select_CheckedListBoxControl.Items47"))})
        resources.ApplyResources(Me.Input_Select_CheckedListBoxControl, "Input_Select_CheckedListBoxControl")
        Me.Input_Select_CheckedListBoxControl.Name = "Input_Select_CheckedListBoxControl"
        Me.Input_Select_CheckedListBoxControl.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.Input_Select_CheckedListBoxControl.StyleController = Me.Job_Inpos_LayoutControl
        '
        'Job_Inpos_Selection_Display_Message_MemoEdit
        '
        resources.ApplyResources(Me.Job_Inpos_Selection_Display_Message_MemoEdit, "Job_Inpos_Selection_Display_Message_MemoEdit")
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Name = "Job_Inpos_Selection_Display_Message_MemoEdit"
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.Appearance.Font = CType(resources.GetObject("Job_Inpos_Selection_Display_Message_MemoEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.Appearance.Options.UseFont = True
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Job_Inpos_Selection_Display_Message_MemoEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Job_Inpos_Selection_Display_Message_MemoEdit.StyleController = Me.Job_Inpos_LayoutControl
        '
        'Job_Inpos_Root
        '
        Me.Job_Inpos_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Job_Inpos_Root.GroupBordersVisible = False
        Me.Job_Inpos_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem, Me.Input_Select_CheckedListBoxControl_LayoutControlItem, Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem, Me.Input_Value_CheckedListBoxControl_LayoutControlItem})
        Me.Job_Inpos_Root.Name = "Root"
        Me.Job_Inpos_Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Job_Inpos_Root.Size = New System.Drawing.Size(345, 310)
        Me.Job_Inpos_Root.TextVisible = False
        '
        'Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem
        '
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.Control = Me.Job_Inpos_Selection_Display_Message_MemoEdit
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 53)
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.Name = "Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem"
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.Size = New System.Drawing.Size(345, 79)
        resources.ApplyResources(Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem, "Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem")
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.TextSize = New System.Drawing.Size(60, 20)
        Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem
        '
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Inpos_Selection_Action_ComboBoxEdit
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.Name = "Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem"
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(345, 53)
        resources.ApplyResources(Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem, "Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem")
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(112, 20)
        '
        'Input_Value_CheckedListBoxControl_LayoutControlItem
        '
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Input_Value_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Control = Me.Input_Value_CheckedListBoxControl
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Location = New System.Drawing.Point(172, 132)
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.MinSize = New System.Drawing.Size(154, 138)
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Name = "Input_Value_CheckedListBoxControl_LayoutControlItem"
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Size = New System.Drawing.Size(173, 178)
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        resources.ApplyResources(Me.Input_Value_CheckedListBoxControl_LayoutControlItem, "Input_Value_CheckedListBoxControl_LayoutControlItem")
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.TextSize = New System.Drawing.Size(112, 20)
        '
        'Input_Select_CheckedListBoxControl_LayoutControlItem
        '
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Input_Select_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Control = Me.Input_Select_CheckedListBoxControl
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Location = New System.Drawing.Point(0, 132)
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.MinSize = New System.Drawing.Size(153, 138)
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Name = "Input_Select_CheckedListBoxControl_LayoutControlItem"
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Size = New System.Drawing.Size(172, 178)
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        resources.ApplyResources(Me.Input_Select_CheckedListBoxControl_LayoutControlItem, "Input_Select_CheckedListBoxControl_LayoutControlItem")
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.TextSize = New System.Drawing.Size(112, 20)
        '
        'Job_Inpos_Selection_LayoutControlGroup
        '
        Me.Job_Inpos_Selection_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Job_Inpos_Selection_LayoutControlGroup.GroupBordersVisible = False
        Me.Job_Inpos_Selection_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.Job_Inpos_Selection_LayoutControlGroup.Name = "Root"
        Me.Job_Inpos_Selection_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.Job_Inpos_Selection_LayoutControlGroup.Size = New System.Drawing.Size(355, 354)
        Me.Job_Inpos_Selection_LayoutControlGroup.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.XtraTabControl
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(351, 350)
        Me.LayoutControlItem1.TextVisible = False
        '
        'Job_Signal_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Job_Inpos_Selection_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Job_Signal_Settings"
        CType(Me.Job_Inpos_Selection_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Job_Inpos_Selection_LayoutControl.ResumeLayout(False)
        CType(Me.XtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl.ResumeLayout(False)
        Me.Output_XtraTabPage.ResumeLayout(False)
        CType(Me.Output_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Output_LayoutControl.ResumeLayout(False)
        CType(Me.Run_Signal_GroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Run_Signal_GroupControl.ResumeLayout(False)
        CType(Me.Run_Signal_GroupControl_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Run_Signal_GroupControl_LayoutControl.ResumeLayout(False)
        CType(Me.Run_Output_Bits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Run_Output_Delay_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Run_Output_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Run_Signal_GroupControl_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Run_Output_Bits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Run_Output_Delay_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Run_Output_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Unfinished_Signal_GroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Unfinished_Signal_GroupControl.ResumeLayout(False)
        CType(Me.Unfinished_Signal_GroupControl_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Unfinished_Signal_GroupControl_LayoutControl.ResumeLayout(False)
        CType(Me.Unfinished_Output_Bits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Unfinished_Output_Delay_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Unfinished_Output_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Unfinished_Signal_GroupControl_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Unfinished_Output_Delay_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Finished_Signal_GroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Finished_Signal_GroupControl.ResumeLayout(False)
        CType(Me.Finished_Signal_GroupControl_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Finished_Signal_GroupControl_LayoutControl.ResumeLayout(False)
        CType(Me.Finished_Output_Bits_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Finished_Output_Delay_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Finished_Output_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Finished_Signal_GroupControl_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Finished_Output_Bits_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Finished_Output_Delay_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Finished_Output_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Output_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Finished_Signal_GroupControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Unfinished_Signal_GroupControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Run_Signal_GroupControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Input_XtraTabPage.ResumeLayout(False)
        CType(Me.Job_Inpos_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Job_Inpos_LayoutControl.ResumeLayout(False)
        CType(Me.Input_Value_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Inpos_Selection_Action_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Select_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Inpos_Selection_Display_Message_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Inpos_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Select_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Value_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Inpos_Selection_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
