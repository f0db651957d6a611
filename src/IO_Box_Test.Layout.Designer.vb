Partial Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    '注意: 以下為 Windows Form 設計工具所需的程序
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IO_Box_Test))
        Me.IO_Box_Test_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.IO_Box_Test_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.IO_Box_Test_Connect_Status_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Connect_Status_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_All_Output_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_All_Output_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input1_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input1_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output1_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output1_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input2_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input2_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output2_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output2_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input3_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input3_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output3_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output3_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input4_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input4_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output4_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output4_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input5_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input5_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output5_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output5_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input6_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input6_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output6_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output6_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input7_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input7_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output7_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output7_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input8_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input8_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output8_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output8_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input9_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input9_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output9_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output9_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input10_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input10_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output10_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output10_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input11_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input11_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output11_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output11_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input12_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input12_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output12_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output12_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input13_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input13_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output13_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output13_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input14_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input14_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output14_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output14_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input15_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input15_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output15_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output15_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Input16_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IO_Box_Test_Input16_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Box_Test_Output16_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IO_Box_Test_Output16_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.IO_Box_Test_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IO_Box_Test_LayoutControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'IO_Box_Test_Connect_Status_TextEdit
        '
        Me.IO_Box_Test_Connect_Status_TextEdit.Name = "IO_Box_Test_Connect_Status_TextEdit"
        Me.IO_Box_Test_Connect_Status_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Connect_Status_TextEdit.TabStop = False
        Me.IO_Box_Test_Connect_Status_TextEdit.Text = ""
        '
        'IO_Box_Test_Connect_Status_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Connect_Status_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Connect_Status_TextEdit
        Me.IO_Box_Test_Connect_Status_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.IO_Box_Test_Connect_Status_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Connect_Status_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Connect_Status_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(736, 34)
        Me.IO_Box_Test_Connect_Status_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input1_TextEdit
        '
        Me.IO_Box_Test_Input1_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input1_TextEdit.Name = "IO_Box_Test_Input1_TextEdit"
        Me.IO_Box_Test_Input1_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input1_TextEdit.TabStop = False
        Me.IO_Box_Test_Input1_TextEdit.Text = "IN 1"
        '
        'IO_Box_Test_Input1_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input1_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input1_TextEdit
        Me.IO_Box_Test_Input1_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 40)
        Me.IO_Box_Test_Input1_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input1_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input1_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input1_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output1_SimpleButton
        '
        Me.IO_Box_Test_Output1_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output1_SimpleButton.Name = "IO_Box_Test_Output1_SimpleButton"
        Me.IO_Box_Test_Output1_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output1_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output1_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output1_SimpleButton
        Me.IO_Box_Test_Output1_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 76)
        Me.IO_Box_Test_Output1_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output1_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output1_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output1_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input2_TextEdit
        '
        Me.IO_Box_Test_Input2_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input2_TextEdit.Name = "IO_Box_Test_Input2_TextEdit"
        Me.IO_Box_Test_Input2_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input2_TextEdit.TabStop = False
        Me.IO_Box_Test_Input2_TextEdit.Text = "IN 2"
        '
        'IO_Box_Test_Input2_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input2_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input2_TextEdit
        Me.IO_Box_Test_Input2_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(92, 40)
        Me.IO_Box_Test_Input2_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input2_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input2_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input2_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output2_SimpleButton
        '
        Me.IO_Box_Test_Output2_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output2_SimpleButton.Name = "IO_Box_Test_Output2_SimpleButton"
        Me.IO_Box_Test_Output2_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output2_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output2_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output2_SimpleButton
        Me.IO_Box_Test_Output2_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(92, 76)
        Me.IO_Box_Test_Output2_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output2_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output2_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output2_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input3_TextEdit
        '
        Me.IO_Box_Test_Input3_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input3_TextEdit.Name = "IO_Box_Test_Input3_TextEdit"
        Me.IO_Box_Test_Input3_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input3_TextEdit.TabStop = False
        Me.IO_Box_Test_Input3_TextEdit.Text = "IN 3"
        '
        'IO_Box_Test_Input3_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input3_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input3_TextEdit
        Me.IO_Box_Test_Input3_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(184, 40)
        Me.IO_Box_Test_Input3_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input3_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input3_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input3_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output3_SimpleButton
        '
        Me.IO_Box_Test_Output3_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output3_SimpleButton.Name = "IO_Box_Test_Output3_SimpleButton"
        Me.IO_Box_Test_Output3_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output3_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output3_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output3_SimpleButton
        Me.IO_Box_Test_Output3_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(184, 76)
        Me.IO_Box_Test_Output3_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output3_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output3_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output3_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input4_TextEdit
        '
        Me.IO_Box_Test_Input4_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input4_TextEdit.Name = "IO_Box_Test_Input4_TextEdit"
        Me.IO_Box_Test_Input4_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input4_TextEdit.TabStop = False
        Me.IO_Box_Test_Input4_TextEdit.Text = "IN 4"
        '
        'IO_Box_Test_Input4_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input4_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input4_TextEdit
        Me.IO_Box_Test_Input4_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(276, 40)
        Me.IO_Box_Test_Input4_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input4_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input4_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input4_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output4_SimpleButton
        '
        Me.IO_Box_Test_Output4_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output4_SimpleButton.Name = "IO_Box_Test_Output4_SimpleButton"
        Me.IO_Box_Test_Output4_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output4_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output4_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output4_SimpleButton
        Me.IO_Box_Test_Output4_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(276, 76)
        Me.IO_Box_Test_Output4_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output4_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output4_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output4_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input5_TextEdit
        '
        Me.IO_Box_Test_Input5_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input5_TextEdit.Name = "IO_Box_Test_Input5_TextEdit"
        Me.IO_Box_Test_Input5_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input5_TextEdit.TabStop = False
        Me.IO_Box_Test_Input5_TextEdit.Text = "IN 5"
        '
        'IO_Box_Test_Input5_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input5_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input5_TextEdit
        Me.IO_Box_Test_Input5_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(368, 40)
        Me.IO_Box_Test_Input5_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input5_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input5_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input5_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output5_SimpleButton
        '
        Me.IO_Box_Test_Output5_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output5_SimpleButton.Name = "IO_Box_Test_Output5_SimpleButton"
        Me.IO_Box_Test_Output5_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output5_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output5_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output5_SimpleButton
        Me.IO_Box_Test_Output5_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(368, 76)
        Me.IO_Box_Test_Output5_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output5_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output5_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output5_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input6_TextEdit
        '
        Me.IO_Box_Test_Input6_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input6_TextEdit.Name = "IO_Box_Test_Input6_TextEdit"
        Me.IO_Box_Test_Input6_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input6_TextEdit.TabStop = False
        Me.IO_Box_Test_Input6_TextEdit.Text = "IN 6"
        '
        'IO_Box_Test_Input6_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input6_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input6_TextEdit
        Me.IO_Box_Test_Input6_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(460, 40)
        Me.IO_Box_Test_Input6_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input6_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input6_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input6_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output6_SimpleButton
        '
        Me.IO_Box_Test_Output6_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output6_SimpleButton.Name = "IO_Box_Test_Output6_SimpleButton"
        Me.IO_Box_Test_Output6_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output6_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output6_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output6_SimpleButton
        Me.IO_Box_Test_Output6_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(460, 76)
        Me.IO_Box_Test_Output6_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output6_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output6_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output6_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input7_TextEdit
        '
        Me.IO_Box_Test_Input7_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input7_TextEdit.Name = "IO_Box_Test_Input7_TextEdit"
        Me.IO_Box_Test_Input7_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input7_TextEdit.TabStop = False
        Me.IO_Box_Test_Input7_TextEdit.Text = "IN 7"
        '
        'IO_Box_Test_Input7_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input7_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input7_TextEdit
        Me.IO_Box_Test_Input7_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(552, 40)
        Me.IO_Box_Test_Input7_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input7_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input7_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input7_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output7_SimpleButton
        '
        Me.IO_Box_Test_Output7_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output7_SimpleButton.Name = "IO_Box_Test_Output7_SimpleButton"
        Me.IO_Box_Test_Output7_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output7_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output7_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output7_SimpleButton
        Me.IO_Box_Test_Output7_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(552, 76)
        Me.IO_Box_Test_Output7_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output7_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output7_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output7_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input8_TextEdit
        '
        Me.IO_Box_Test_Input8_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input8_TextEdit.Name = "IO_Box_Test_Input8_TextEdit"
        Me.IO_Box_Test_Input8_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input8_TextEdit.TabStop = False
        Me.IO_Box_Test_Input8_TextEdit.Text = "IN 8"
        '
        'IO_Box_Test_Input8_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input8_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input8_TextEdit
        Me.IO_Box_Test_Input8_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(644, 40)
        Me.IO_Box_Test_Input8_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input8_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input8_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input8_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output8_SimpleButton
        '
        Me.IO_Box_Test_Output8_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output8_SimpleButton.Name = "IO_Box_Test_Output8_SimpleButton"
        Me.IO_Box_Test_Output8_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output8_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output8_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output8_SimpleButton
        Me.IO_Box_Test_Output8_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(644, 76)
        Me.IO_Box_Test_Output8_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output8_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output8_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output8_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input9_TextEdit
        '
        Me.IO_Box_Test_Input9_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input9_TextEdit.Name = "IO_Box_Test_Input9_TextEdit"
        Me.IO_Box_Test_Input9_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input9_TextEdit.TabStop = False
        Me.IO_Box_Test_Input9_TextEdit.Text = "IN 9"
        '
        'IO_Box_Test_Input9_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input9_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input9_TextEdit
        Me.IO_Box_Test_Input9_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 140)
        Me.IO_Box_Test_Input9_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input9_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input9_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input9_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output9_SimpleButton
        '
        Me.IO_Box_Test_Output9_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output9_SimpleButton.Name = "IO_Box_Test_Output9_SimpleButton"
        Me.IO_Box_Test_Output9_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output9_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output9_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output9_SimpleButton
        Me.IO_Box_Test_Output9_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 176)
        Me.IO_Box_Test_Output9_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output9_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output9_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output9_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input10_TextEdit
        '
        Me.IO_Box_Test_Input10_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input10_TextEdit.Name = "IO_Box_Test_Input10_TextEdit"
        Me.IO_Box_Test_Input10_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input10_TextEdit.TabStop = False
        Me.IO_Box_Test_Input10_TextEdit.Text = "IN 10"
        '
        'IO_Box_Test_Input10_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input10_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input10_TextEdit
        Me.IO_Box_Test_Input10_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(92, 140)
        Me.IO_Box_Test_Input10_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input10_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input10_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input10_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output10_SimpleButton
        '
        Me.IO_Box_Test_Output10_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output10_SimpleButton.Name = "IO_Box_Test_Output10_SimpleButton"
        Me.IO_Box_Test_Output10_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output10_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output10_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output10_SimpleButton
        Me.IO_Box_Test_Output10_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(92, 176)
        Me.IO_Box_Test_Output10_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output10_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output10_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output10_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input11_TextEdit
        '
        Me.IO_Box_Test_Input11_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input11_TextEdit.Name = "IO_Box_Test_Input11_TextEdit"
        Me.IO_Box_Test_Input11_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input11_TextEdit.TabStop = False
        Me.IO_Box_Test_Input11_TextEdit.Text = "IN 11"
        '
        'IO_Box_Test_Input11_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input11_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input11_TextEdit
        Me.IO_Box_Test_Input11_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(184, 140)
        Me.IO_Box_Test_Input11_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input11_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input11_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input11_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output11_SimpleButton
        '
        Me.IO_Box_Test_Output11_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output11_SimpleButton.Name = "IO_Box_Test_Output11_SimpleButton"
        Me.IO_Box_Test_Output11_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output11_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output11_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output11_SimpleButton
        Me.IO_Box_Test_Output11_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(184, 176)
        Me.IO_Box_Test_Output11_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output11_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output11_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output11_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input12_TextEdit
        '
        Me.IO_Box_Test_Input12_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input12_TextEdit.Name = "IO_Box_Test_Input12_TextEdit"
        Me.IO_Box_Test_Input12_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input12_TextEdit.TabStop = False
        Me.IO_Box_Test_Input12_TextEdit.Text = "IN 12"
        '
        'IO_Box_Test_Input12_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input12_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input12_TextEdit
        Me.IO_Box_Test_Input12_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(276, 140)
        Me.IO_Box_Test_Input12_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input12_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input12_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input12_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output12_SimpleButton
        '
        Me.IO_Box_Test_Output12_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output12_SimpleButton.Name = "IO_Box_Test_Output12_SimpleButton"
        Me.IO_Box_Test_Output12_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_Output12_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output12_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output12_SimpleButton
        Me.IO_Box_Test_Output12_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(276, 176)
        Me.IO_Box_Test_Output12_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output12_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output12_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output12_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input13_TextEdit
        '
        Me.IO_Box_Test_Input13_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input13_TextEdit.Name = "IO_Box_Test_Input13_TextEdit"
        Me.IO_Box_Test_Input13_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input13_TextEdit.TabStop = False
        Me.IO_Box_Test_Input13_TextEdit.Text = "IN 13"
        '
        'IO_Box_Test_Input13_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input13_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input13_TextEdit
        Me.IO_Box_Test_Input13_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(368, 140)
        Me.IO_Box_Test_Input13_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input13_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input13_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input13_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output13_SimpleButton
        '
        Me.IO_Box_Test_Output13_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output13_SimpleButton.Name = "IO_Box_Test_Output13_SimpleButton"
        Me.IO_Box_Test_Output13_SimpleButton.Text = resources.GetString("Active_Off")
        '
        'IO_Box_Test_Output13_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output13_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output13_SimpleButton
        Me.IO_Box_Test_Output13_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(368, 176)
        Me.IO_Box_Test_Output13_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output13_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output13_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output13_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input14_TextEdit
        '
        Me.IO_Box_Test_Input14_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input14_TextEdit.Name = "IO_Box_Test_Input14_TextEdit"
        Me.IO_Box_Test_Input14_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input14_TextEdit.TabStop = False
        Me.IO_Box_Test_Input14_TextEdit.Text = "IN 14"
        '
        'IO_Box_Test_Input14_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input14_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input14_TextEdit
        Me.IO_Box_Test_Input14_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(460, 140)
        Me.IO_Box_Test_Input14_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input14_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input14_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input14_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output14_SimpleButton
        '
        Me.IO_Box_Test_Output14_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output14_SimpleButton.Name = "IO_Box_Test_Output14_SimpleButton"
        Me.IO_Box_Test_Output14_SimpleButton.Text = resources.GetString("Active_Off")
        '
        'IO_Box_Test_Output14_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output14_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output14_SimpleButton
        Me.IO_Box_Test_Output14_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(460, 176)
        Me.IO_Box_Test_Output14_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output14_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output14_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output14_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input15_TextEdit
        '
        Me.IO_Box_Test_Input15_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input15_TextEdit.Name = "IO_Box_Test_Input15_TextEdit"
        Me.IO_Box_Test_Input15_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input15_TextEdit.TabStop = False
        Me.IO_Box_Test_Input15_TextEdit.Text = "IN 15"
        '
        'IO_Box_Test_Input15_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input15_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input15_TextEdit
        Me.IO_Box_Test_Input15_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(552, 140)
        Me.IO_Box_Test_Input15_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input15_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input15_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input15_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output15_SimpleButton
        '
        Me.IO_Box_Test_Output15_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output15_SimpleButton.Name = "IO_Box_Test_Output15_SimpleButton"
        Me.IO_Box_Test_Output15_SimpleButton.Text = resources.GetString("Active_Off")
        '
        'IO_Box_Test_Output15_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output15_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output15_SimpleButton
        Me.IO_Box_Test_Output15_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(552, 176)
        Me.IO_Box_Test_Output15_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output15_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output15_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output15_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Input16_TextEdit
        '
        Me.IO_Box_Test_Input16_TextEdit.BackColor = System.Drawing.Color.Gray
        Me.IO_Box_Test_Input16_TextEdit.Name = "IO_Box_Test_Input16_TextEdit"
        Me.IO_Box_Test_Input16_TextEdit.Properties.ReadOnly = True
        Me.IO_Box_Test_Input16_TextEdit.TabStop = False
        Me.IO_Box_Test_Input16_TextEdit.Text = "IN 16"
        '
        'IO_Box_Test_Input16_TextEdit_LayoutControlItem
        '
        Me.IO_Box_Test_Input16_TextEdit_LayoutControlItem.Control = Me.IO_Box_Test_Input16_TextEdit
        Me.IO_Box_Test_Input16_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(644, 140)
        Me.IO_Box_Test_Input16_TextEdit_LayoutControlItem.Name = "IO_Box_Test_Input16_TextEdit_LayoutControlItem"
        Me.IO_Box_Test_Input16_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(92, 34)
        Me.IO_Box_Test_Input16_TextEdit_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_Output16_SimpleButton
        '
        Me.IO_Box_Test_Output16_SimpleButton.Enabled = False
        Me.IO_Box_Test_Output16_SimpleButton.Name = "IO_Box_Test_Output16_SimpleButton"
        Me.IO_Box_Test_Output16_SimpleButton.Text = resources.GetString("Active_Off")
        '
        'IO_Box_Test_Output16_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_Output16_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_Output16_SimpleButton
        Me.IO_Box_Test_Output16_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(644, 176)
        Me.IO_Box_Test_Output16_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_Output16_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_Output16_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(92, 56)
        Me.IO_Box_Test_Output16_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_All_Output_SimpleButton
        '
        Me.IO_Box_Test_All_Output_SimpleButton.Name = "IO_Box_Test_All_Output_SimpleButton"
        Me.IO_Box_Test_All_Output_SimpleButton.Text = resources.GetString("Output_ON_Button")
        '
        'IO_Box_Test_All_Output_SimpleButton_LayoutControlItem
        '
        Me.IO_Box_Test_All_Output_SimpleButton_LayoutControlItem.Control = Me.IO_Box_Test_All_Output_SimpleButton
        Me.IO_Box_Test_All_Output_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 240)
        Me.IO_Box_Test_All_Output_SimpleButton_LayoutControlItem.Name = "IO_Box_Test_All_Output_SimpleButton_LayoutControlItem"
        Me.IO_Box_Test_All_Output_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(736, 48)
        Me.IO_Box_Test_All_Output_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'IO_Box_Test_LayoutControlGroup
        '
        Me.IO_Box_Test_LayoutControlGroup.GroupBordersVisible = False
        Me.IO_Box_Test_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.IO_Box_Test_Connect_Status_TextEdit_LayoutControlItem, Me.IO_Box_Test_Input1_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output1_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input2_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output2_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input3_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output3_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input4_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output4_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input5_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output5_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input6_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output6_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input7_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output7_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input8_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output8_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input9_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output9_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input10_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output10_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input11_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output11_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input12_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output12_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input13_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output13_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input14_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output14_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input15_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output15_SimpleButton_LayoutControlItem, Me.IO_Box_Test_Input16_TextEdit_LayoutControlItem, Me.IO_Box_Test_Output16_SimpleButton_LayoutControlItem, Me.IO_Box_Test_All_Output_SimpleButton_LayoutControlItem})
        Me.IO_Box_Test_LayoutControlGroup.Name = "IO_Box_Test_LayoutControlGroup"
        Me.IO_Box_Test_LayoutControlGroup.Size = New System.Drawing.Size(756, 310)
        Me.IO_Box_Test_LayoutControlGroup.TextVisible = False
        '
        'IO_Box_Test_LayoutControl
        '
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Connect_Status_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input1_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output1_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input2_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output2_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input3_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output3_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input4_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output4_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input5_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output5_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input6_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output6_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input7_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output7_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input8_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output8_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input9_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output9_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input10_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output10_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input11_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output11_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input12_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output12_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input13_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output13_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input14_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output14_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input15_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output15_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Input16_TextEdit)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_Output16_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Controls.Add(Me.IO_Box_Test_All_Output_SimpleButton)
        Me.IO_Box_Test_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IO_Box_Test_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.IO_Box_Test_LayoutControl.Name = "IO_Box_Test_LayoutControl"
        Me.IO_Box_Test_LayoutControl.Root = Me.IO_Box_Test_LayoutControlGroup
        Me.IO_Box_Test_LayoutControl.Size = New System.Drawing.Size(756, 310)
        Me.IO_Box_Test_LayoutControl.TabIndex = 0
        '
        'IO_Box_Test
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 310)
        Me.Controls.Add(Me.IO_Box_Test_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IO_Box_Test"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IO_Box_Test"
        CType(Me.IO_Box_Test_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IO_Box_Test_LayoutControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
