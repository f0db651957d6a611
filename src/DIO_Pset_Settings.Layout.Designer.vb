' Layout of DIO_Pset_Settings: the input page (value and select ticks for 16 inputs) and the output page (mode and delay for 16 outputs).
Partial Class DIO_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DIO_Pset_Settings_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.DIO_Pset_Input_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.DIO_Pset_Output_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.DIO_Pset_Input_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.DIO_Pset_Input_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Input_Value_CheckedListBoxControl = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input_Select_CheckedListBoxControl = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DIO_Pset_Output_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.DIO_Pset_Output_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Output1_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output1_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output1_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output1_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output2_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output2_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output2_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output2_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output3_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output3_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output3_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output3_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output4_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output4_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output4_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output4_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output5_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output5_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output5_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output5_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output6_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output6_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output6_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output6_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output7_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output7_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output7_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output7_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output8_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output8_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output8_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output8_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output9_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output9_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output9_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output9_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output10_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output10_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output10_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output10_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output11_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output11_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output11_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output11_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output12_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output12_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output12_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output12_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output13_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output13_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output13_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output13_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output14_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output14_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output14_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output14_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output15_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output15_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output15_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output15_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output16_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Output16_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output16_Delay_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Output16_Delay_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SuspendLayout()
        '
        'DIO_Pset_Settings_NavigationFrame: page 0 inputs (IO type 0), page 1 outputs (IO type 1)
        '
        Me.DIO_Pset_Settings_NavigationFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DIO_Pset_Settings_NavigationFrame.Name = "DIO_Pset_Settings_NavigationFrame"
        Me.DIO_Pset_Settings_NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.DIO_Pset_Input_Settings_NavigationPage, Me.DIO_Pset_Output_Settings_NavigationPage})
        Me.DIO_Pset_Input_Settings_NavigationPage.Name = "DIO_Pset_Input_Settings_NavigationPage"
        Me.DIO_Pset_Output_Settings_NavigationPage.Name = "DIO_Pset_Output_Settings_NavigationPage"
        '
        'Input page
        '
        Me.DIO_Pset_Input_Settings_LayoutControl.BeginUpdate()
        Me.DIO_Pset_Input_Settings_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DIO_Pset_Input_Settings_LayoutControl.Name = "DIO_Pset_Input_Settings_LayoutControl"
        Me.DIO_Pset_Input_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.DIO_Pset_Input_Settings_LayoutControlGroup.TextVisible = False
        Me.DIO_Pset_Input_Settings_LayoutControl.Root = Me.DIO_Pset_Input_Settings_LayoutControlGroup
        Me.Input_Value_CheckedListBoxControl.Name = "Input_Value_CheckedListBoxControl"
        Me.Input_Value_CheckedListBoxControl.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("1"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("2"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("3"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("4"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("5"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("6"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("7"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("8"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("9"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("10"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("11"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("12"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("13"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("14"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("15"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("16")})
        Me.DIO_Pset_Input_Settings_LayoutControl.Controls.Add(Me.Input_Value_CheckedListBoxControl)
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Control = Me.Input_Value_CheckedListBoxControl
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Name = "Input_Value_CheckedListBoxControl_LayoutControlItem"
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Text = "Input Value"
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Size = New System.Drawing.Size(220, 380)
        Me.DIO_Pset_Input_Settings_LayoutControlGroup.Items.Add(Me.Input_Value_CheckedListBoxControl_LayoutControlItem)
        Me.Input_Select_CheckedListBoxControl.Name = "Input_Select_CheckedListBoxControl"
        Me.Input_Select_CheckedListBoxControl.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("1"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("2"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("3"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("4"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("5"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("6"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("7"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("8"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("9"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("10"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("11"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("12"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("13"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("14"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("15"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("16")})
        Me.DIO_Pset_Input_Settings_LayoutControl.Controls.Add(Me.Input_Select_CheckedListBoxControl)
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Control = Me.Input_Select_CheckedListBoxControl
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Name = "Input_Select_CheckedListBoxControl_LayoutControlItem"
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Text = "Input Select"
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Location = New System.Drawing.Point(230, 0)
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Size = New System.Drawing.Size(220, 380)
        Me.DIO_Pset_Input_Settings_LayoutControlGroup.Items.Add(Me.Input_Select_CheckedListBoxControl_LayoutControlItem)
        Me.DIO_Pset_Input_Settings_NavigationPage.Controls.Add(Me.DIO_Pset_Input_Settings_LayoutControl)
        Me.DIO_Pset_Input_Settings_LayoutControl.EndUpdate()
        '
        'Output page: mode 2 enables the delay
        '
        Me.DIO_Pset_Output_Settings_LayoutControl.BeginUpdate()
        Me.DIO_Pset_Output_Settings_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DIO_Pset_Output_Settings_LayoutControl.AutoScroll = True
        Me.DIO_Pset_Output_Settings_LayoutControl.Name = "DIO_Pset_Output_Settings_LayoutControl"
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.TextVisible = False
        Me.DIO_Pset_Output_Settings_LayoutControl.Root = Me.DIO_Pset_Output_Settings_LayoutControlGroup
        Me.Output1_Select_ComboBoxEdit.Name = "Output1_Select_ComboBoxEdit"
        Me.Output1_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output1_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output1_Select_ComboBoxEdit)
        Me.Output1_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output1_Select_ComboBoxEdit
        Me.Output1_Select_ComboBoxEdit_LayoutControlItem.Name = "Output1_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output1_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 1"
        Me.Output1_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output1_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Output1_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output1_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output1_Delay_SpinEdit.Name = "Output1_Delay_SpinEdit"
        Me.Output1_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output1_Delay_SpinEdit)
        Me.Output1_Delay_SpinEdit_LayoutControlItem.Control = Me.Output1_Delay_SpinEdit
        Me.Output1_Delay_SpinEdit_LayoutControlItem.Name = "Output1_Delay_SpinEdit_LayoutControlItem"
        Me.Output1_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output1_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output1_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 0)
        Me.Output1_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output1_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output1_Delay_SpinEdit_LayoutControlItem)
        Me.Output2_Select_ComboBoxEdit.Name = "Output2_Select_ComboBoxEdit"
        Me.Output2_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output2_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output2_Select_ComboBoxEdit)
        Me.Output2_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output2_Select_ComboBoxEdit
        Me.Output2_Select_ComboBoxEdit_LayoutControlItem.Name = "Output2_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output2_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 2"
        Me.Output2_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output2_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 26)
        Me.Output2_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output2_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output2_Delay_SpinEdit.Name = "Output2_Delay_SpinEdit"
        Me.Output2_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output2_Delay_SpinEdit)
        Me.Output2_Delay_SpinEdit_LayoutControlItem.Control = Me.Output2_Delay_SpinEdit
        Me.Output2_Delay_SpinEdit_LayoutControlItem.Name = "Output2_Delay_SpinEdit_LayoutControlItem"
        Me.Output2_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output2_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output2_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 26)
        Me.Output2_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output2_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output2_Delay_SpinEdit_LayoutControlItem)
        Me.Output3_Select_ComboBoxEdit.Name = "Output3_Select_ComboBoxEdit"
        Me.Output3_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output3_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output3_Select_ComboBoxEdit)
        Me.Output3_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output3_Select_ComboBoxEdit
        Me.Output3_Select_ComboBoxEdit_LayoutControlItem.Name = "Output3_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output3_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 3"
        Me.Output3_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output3_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 52)
        Me.Output3_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output3_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output3_Delay_SpinEdit.Name = "Output3_Delay_SpinEdit"
        Me.Output3_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output3_Delay_SpinEdit)
        Me.Output3_Delay_SpinEdit_LayoutControlItem.Control = Me.Output3_Delay_SpinEdit
        Me.Output3_Delay_SpinEdit_LayoutControlItem.Name = "Output3_Delay_SpinEdit_LayoutControlItem"
        Me.Output3_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output3_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output3_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 52)
        Me.Output3_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output3_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output3_Delay_SpinEdit_LayoutControlItem)
        Me.Output4_Select_ComboBoxEdit.Name = "Output4_Select_ComboBoxEdit"
        Me.Output4_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output4_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output4_Select_ComboBoxEdit)
        Me.Output4_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output4_Select_ComboBoxEdit
        Me.Output4_Select_ComboBoxEdit_LayoutControlItem.Name = "Output4_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output4_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 4"
        Me.Output4_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output4_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 78)
        Me.Output4_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output4_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output4_Delay_SpinEdit.Name = "Output4_Delay_SpinEdit"
        Me.Output4_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output4_Delay_SpinEdit)
        Me.Output4_Delay_SpinEdit_LayoutControlItem.Control = Me.Output4_Delay_SpinEdit
        Me.Output4_Delay_SpinEdit_LayoutControlItem.Name = "Output4_Delay_SpinEdit_LayoutControlItem"
        Me.Output4_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output4_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output4_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 78)
        Me.Output4_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output4_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output4_Delay_SpinEdit_LayoutControlItem)
        Me.Output5_Select_ComboBoxEdit.Name = "Output5_Select_ComboBoxEdit"
        Me.Output5_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output5_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output5_Select_ComboBoxEdit)
        Me.Output5_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output5_Select_ComboBoxEdit
        Me.Output5_Select_ComboBoxEdit_LayoutControlItem.Name = "Output5_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output5_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 5"
        Me.Output5_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output5_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 104)
        Me.Output5_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output5_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output5_Delay_SpinEdit.Name = "Output5_Delay_SpinEdit"
        Me.Output5_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output5_Delay_SpinEdit)
        Me.Output5_Delay_SpinEdit_LayoutControlItem.Control = Me.Output5_Delay_SpinEdit
        Me.Output5_Delay_SpinEdit_LayoutControlItem.Name = "Output5_Delay_SpinEdit_LayoutControlItem"
        Me.Output5_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output5_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output5_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 104)
        Me.Output5_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output5_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output5_Delay_SpinEdit_LayoutControlItem)
        Me.Output6_Select_ComboBoxEdit.Name = "Output6_Select_ComboBoxEdit"
        Me.Output6_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output6_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output6_Select_ComboBoxEdit)
        Me.Output6_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output6_Select_ComboBoxEdit
        Me.Output6_Select_ComboBoxEdit_LayoutControlItem.Name = "Output6_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output6_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 6"
        Me.Output6_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output6_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 130)
        Me.Output6_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output6_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output6_Delay_SpinEdit.Name = "Output6_Delay_SpinEdit"
        Me.Output6_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output6_Delay_SpinEdit)
        Me.Output6_Delay_SpinEdit_LayoutControlItem.Control = Me.Output6_Delay_SpinEdit
        Me.Output6_Delay_SpinEdit_LayoutControlItem.Name = "Output6_Delay_SpinEdit_LayoutControlItem"
        Me.Output6_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output6_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output6_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 130)
        Me.Output6_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output6_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output6_Delay_SpinEdit_LayoutControlItem)
        Me.Output7_Select_ComboBoxEdit.Name = "Output7_Select_ComboBoxEdit"
        Me.Output7_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output7_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output7_Select_ComboBoxEdit)
        Me.Output7_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output7_Select_ComboBoxEdit
        Me.Output7_Select_ComboBoxEdit_LayoutControlItem.Name = "Output7_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output7_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 7"
        Me.Output7_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output7_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 156)
        Me.Output7_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output7_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output7_Delay_SpinEdit.Name = "Output7_Delay_SpinEdit"
        Me.Output7_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output7_Delay_SpinEdit)
        Me.Output7_Delay_SpinEdit_LayoutControlItem.Control = Me.Output7_Delay_SpinEdit
        Me.Output7_Delay_SpinEdit_LayoutControlItem.Name = "Output7_Delay_SpinEdit_LayoutControlItem"
        Me.Output7_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output7_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output7_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 156)
        Me.Output7_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output7_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output7_Delay_SpinEdit_LayoutControlItem)
        Me.Output8_Select_ComboBoxEdit.Name = "Output8_Select_ComboBoxEdit"
        Me.Output8_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output8_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output8_Select_ComboBoxEdit)
        Me.Output8_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output8_Select_ComboBoxEdit
        Me.Output8_Select_ComboBoxEdit_LayoutControlItem.Name = "Output8_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output8_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 8"
        Me.Output8_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output8_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 182)
        Me.Output8_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output8_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output8_Delay_SpinEdit.Name = "Output8_Delay_SpinEdit"
        Me.Output8_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output8_Delay_SpinEdit)
        Me.Output8_Delay_SpinEdit_LayoutControlItem.Control = Me.Output8_Delay_SpinEdit
        Me.Output8_Delay_SpinEdit_LayoutControlItem.Name = "Output8_Delay_SpinEdit_LayoutControlItem"
        Me.Output8_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output8_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output8_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 182)
        Me.Output8_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output8_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output8_Delay_SpinEdit_LayoutControlItem)
        Me.Output9_Select_ComboBoxEdit.Name = "Output9_Select_ComboBoxEdit"
        Me.Output9_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output9_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output9_Select_ComboBoxEdit)
        Me.Output9_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output9_Select_ComboBoxEdit
        Me.Output9_Select_ComboBoxEdit_LayoutControlItem.Name = "Output9_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output9_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 9"
        Me.Output9_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output9_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 208)
        Me.Output9_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output9_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output9_Delay_SpinEdit.Name = "Output9_Delay_SpinEdit"
        Me.Output9_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output9_Delay_SpinEdit)
        Me.Output9_Delay_SpinEdit_LayoutControlItem.Control = Me.Output9_Delay_SpinEdit
        Me.Output9_Delay_SpinEdit_LayoutControlItem.Name = "Output9_Delay_SpinEdit_LayoutControlItem"
        Me.Output9_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output9_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output9_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 208)
        Me.Output9_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output9_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output9_Delay_SpinEdit_LayoutControlItem)
        Me.Output10_Select_ComboBoxEdit.Name = "Output10_Select_ComboBoxEdit"
        Me.Output10_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output10_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output10_Select_ComboBoxEdit)
        Me.Output10_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output10_Select_ComboBoxEdit
        Me.Output10_Select_ComboBoxEdit_LayoutControlItem.Name = "Output10_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output10_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 10"
        Me.Output10_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output10_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 234)
        Me.Output10_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output10_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output10_Delay_SpinEdit.Name = "Output10_Delay_SpinEdit"
        Me.Output10_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output10_Delay_SpinEdit)
        Me.Output10_Delay_SpinEdit_LayoutControlItem.Control = Me.Output10_Delay_SpinEdit
        Me.Output10_Delay_SpinEdit_LayoutControlItem.Name = "Output10_Delay_SpinEdit_LayoutControlItem"
        Me.Output10_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output10_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output10_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 234)
        Me.Output10_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output10_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output10_Delay_SpinEdit_LayoutControlItem)
        Me.Output11_Select_ComboBoxEdit.Name = "Output11_Select_ComboBoxEdit"
        Me.Output11_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output11_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output11_Select_ComboBoxEdit)
        Me.Output11_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output11_Select_ComboBoxEdit
        Me.Output11_Select_ComboBoxEdit_LayoutControlItem.Name = "Output11_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output11_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 11"
        Me.Output11_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output11_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 260)
        Me.Output11_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output11_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output11_Delay_SpinEdit.Name = "Output11_Delay_SpinEdit"
        Me.Output11_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output11_Delay_SpinEdit)
        Me.Output11_Delay_SpinEdit_LayoutControlItem.Control = Me.Output11_Delay_SpinEdit
        Me.Output11_Delay_SpinEdit_LayoutControlItem.Name = "Output11_Delay_SpinEdit_LayoutControlItem"
        Me.Output11_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output11_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output11_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 260)
        Me.Output11_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output11_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output11_Delay_SpinEdit_LayoutControlItem)
        Me.Output12_Select_ComboBoxEdit.Name = "Output12_Select_ComboBoxEdit"
        Me.Output12_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output12_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output12_Select_ComboBoxEdit)
        Me.Output12_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output12_Select_ComboBoxEdit
        Me.Output12_Select_ComboBoxEdit_LayoutControlItem.Name = "Output12_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output12_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 12"
        Me.Output12_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output12_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 286)
        Me.Output12_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output12_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output12_Delay_SpinEdit.Name = "Output12_Delay_SpinEdit"
        Me.Output12_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output12_Delay_SpinEdit)
        Me.Output12_Delay_SpinEdit_LayoutControlItem.Control = Me.Output12_Delay_SpinEdit
        Me.Output12_Delay_SpinEdit_LayoutControlItem.Name = "Output12_Delay_SpinEdit_LayoutControlItem"
        Me.Output12_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output12_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output12_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 286)
        Me.Output12_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output12_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output12_Delay_SpinEdit_LayoutControlItem)
        Me.Output13_Select_ComboBoxEdit.Name = "Output13_Select_ComboBoxEdit"
        Me.Output13_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output13_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output13_Select_ComboBoxEdit)
        Me.Output13_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output13_Select_ComboBoxEdit
        Me.Output13_Select_ComboBoxEdit_LayoutControlItem.Name = "Output13_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output13_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 13"
        Me.Output13_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output13_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 312)
        Me.Output13_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output13_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output13_Delay_SpinEdit.Name = "Output13_Delay_SpinEdit"
        Me.Output13_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output13_Delay_SpinEdit)
        Me.Output13_Delay_SpinEdit_LayoutControlItem.Control = Me.Output13_Delay_SpinEdit
        Me.Output13_Delay_SpinEdit_LayoutControlItem.Name = "Output13_Delay_SpinEdit_LayoutControlItem"
        Me.Output13_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output13_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output13_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 312)
        Me.Output13_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output13_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output13_Delay_SpinEdit_LayoutControlItem)
        Me.Output14_Select_ComboBoxEdit.Name = "Output14_Select_ComboBoxEdit"
        Me.Output14_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output14_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output14_Select_ComboBoxEdit)
        Me.Output14_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output14_Select_ComboBoxEdit
        Me.Output14_Select_ComboBoxEdit_LayoutControlItem.Name = "Output14_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output14_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 14"
        Me.Output14_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output14_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 338)
        Me.Output14_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output14_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output14_Delay_SpinEdit.Name = "Output14_Delay_SpinEdit"
        Me.Output14_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output14_Delay_SpinEdit)
        Me.Output14_Delay_SpinEdit_LayoutControlItem.Control = Me.Output14_Delay_SpinEdit
        Me.Output14_Delay_SpinEdit_LayoutControlItem.Name = "Output14_Delay_SpinEdit_LayoutControlItem"
        Me.Output14_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output14_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output14_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 338)
        Me.Output14_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output14_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output14_Delay_SpinEdit_LayoutControlItem)
        Me.Output15_Select_ComboBoxEdit.Name = "Output15_Select_ComboBoxEdit"
        Me.Output15_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output15_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output15_Select_ComboBoxEdit)
        Me.Output15_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output15_Select_ComboBoxEdit
        Me.Output15_Select_ComboBoxEdit_LayoutControlItem.Name = "Output15_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output15_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 15"
        Me.Output15_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output15_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 364)
        Me.Output15_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output15_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output15_Delay_SpinEdit.Name = "Output15_Delay_SpinEdit"
        Me.Output15_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output15_Delay_SpinEdit)
        Me.Output15_Delay_SpinEdit_LayoutControlItem.Control = Me.Output15_Delay_SpinEdit
        Me.Output15_Delay_SpinEdit_LayoutControlItem.Name = "Output15_Delay_SpinEdit_LayoutControlItem"
        Me.Output15_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output15_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output15_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 364)
        Me.Output15_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output15_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output15_Delay_SpinEdit_LayoutControlItem)
        Me.Output16_Select_ComboBoxEdit.Name = "Output16_Select_ComboBoxEdit"
        Me.Output16_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Output16_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output16_Select_ComboBoxEdit)
        Me.Output16_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Output16_Select_ComboBoxEdit
        Me.Output16_Select_ComboBoxEdit_LayoutControlItem.Name = "Output16_Select_ComboBoxEdit_LayoutControlItem"
        Me.Output16_Select_ComboBoxEdit_LayoutControlItem.Text = "Output 16"
        Me.Output16_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output16_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 390)
        Me.Output16_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(240, 26)
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output16_Select_ComboBoxEdit_LayoutControlItem)
        Me.Output16_Delay_SpinEdit.Name = "Output16_Delay_SpinEdit"
        Me.Output16_Delay_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.DIO_Pset_Output_Settings_LayoutControl.Controls.Add(Me.Output16_Delay_SpinEdit)
        Me.Output16_Delay_SpinEdit_LayoutControlItem.Control = Me.Output16_Delay_SpinEdit
        Me.Output16_Delay_SpinEdit_LayoutControlItem.Name = "Output16_Delay_SpinEdit_LayoutControlItem"
        Me.Output16_Delay_SpinEdit_LayoutControlItem.Text = "Delay"
        Me.Output16_Delay_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Output16_Delay_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(250, 390)
        Me.Output16_Delay_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 26)
        Me.Output16_Delay_SpinEdit_LayoutControlItem.Enabled = False
        Me.DIO_Pset_Output_Settings_LayoutControlGroup.Items.Add(Me.Output16_Delay_SpinEdit_LayoutControlItem)
        Me.DIO_Pset_Output_Settings_NavigationPage.Controls.Add(Me.DIO_Pset_Output_Settings_LayoutControl)
        Me.DIO_Pset_Output_Settings_LayoutControl.EndUpdate()
        '
        'DIO_Pset_Settings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(480, 460)
        Me.Controls.Add(Me.DIO_Pset_Settings_NavigationFrame)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DIO_Pset_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub
End Class
