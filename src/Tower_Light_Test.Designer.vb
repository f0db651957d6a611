Partial Class Tower_Light_Test
    Inherits DevExpress.XtraEditors.XtraForm

    '注意: 以下為設計工具所需的程序
    '您可以使用設計工具進行修改。
    '請不要用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
 Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tower_Light_Test))
        Me.Tower_Light_Test_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Tower_Light_Test_Connect_Status_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Tower_Light_Test_Red_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tower_Light_Test_Blue_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tower_Light_Test_Green_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tower_Light_Test_Yellow_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tower_Light_Test_Buzzer_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tower_Light_Test_All_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Tower_Light_Test_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Exit_Timer = New System.Timers.Timer()
        CType(Me.Tower_Light_Test_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tower_Light_Test_LayoutControl.SuspendLayout()
        CType(Me.Tower_Light_Test_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Test_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Exit_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tower_Light_Test_LayoutControl
        '
        Me.Tower_Light_Test_LayoutControl.AllowCustomization = False
        Me.Tower_Light_Test_LayoutControl.Controls.Add(Me.Tower_Light_Test_Connect_Status_TextEdit)
        Me.Tower_Light_Test_LayoutControl.Controls.Add(Me.Tower_Light_Test_Red_SimpleButton)
        Me.Tower_Light_Test_LayoutControl.Controls.Add(Me.Tower_Light_Test_Yellow_SimpleButton)
        Me.Tower_Light_Test_LayoutControl.Controls.Add(Me.Tower_Light_Test_Blue_SimpleButton)
        Me.Tower_Light_Test_LayoutControl.Controls.Add(Me.Tower_Light_Test_Green_SimpleButton)
        Me.Tower_Light_Test_LayoutControl.Controls.Add(Me.Tower_Light_Test_Buzzer_SimpleButton)
        Me.Tower_Light_Test_LayoutControl.Controls.Add(Me.Tower_Light_Test_All_SimpleButton)
        Me.Tower_Light_Test_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tower_Light_Test_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Tower_Light_Test_LayoutControl.Name = "Tower_Light_Test_LayoutControl"
        Me.Tower_Light_Test_LayoutControl.Root = Me.Tower_Light_Test_LayoutControlGroup
        Me.Tower_Light_Test_LayoutControl.Size = New System.Drawing.Size(284, 295)
        Me.Tower_Light_Test_LayoutControl.TabIndex = 0
        Me.Tower_Light_Test_LayoutControl.Text = "LayoutControl1"
        '
        'Tower_Light_Test_Connect_Status_TextEdit
        '
        Me.Tower_Light_Test_Connect_Status_TextEdit.Name = "Tower_Light_Test_Connect_Status_TextEdit"
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.AllowFocused = False
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!)
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Connect_Status_TextEdit.Properties.ReadOnly = True
        Me.Tower_Light_Test_Connect_Status_TextEdit.Size = New System.Drawing.Size(260, 28)
        Me.Tower_Light_Test_Connect_Status_TextEdit.StyleController = Me.Tower_Light_Test_LayoutControl
        Me.Tower_Light_Test_Connect_Status_TextEdit.TabIndex = 10
        '
        'Tower_Light_Test_Red_SimpleButton
        '
        Me.Tower_Light_Test_Red_SimpleButton.Appearance.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Red_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Red_SimpleButton.Appearance.Options.UseFont = True
        Me.Tower_Light_Test_Red_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Tower_Light_Test_Red_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Tower_Light_Test_Red_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Red_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Red_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Red_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Red_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Tower_Light_Test_Red_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Tower_Light_Test_Red_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Tower_Light_Test_Red_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Red_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Red_SimpleButton.AppearancePressed.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Red_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Red_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Tower_Light_Test_Red_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Tower_Light_Test_Red_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Tower_Light_Test_Red_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Red_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Red_SimpleButton.Name = "Tower_Light_Test_Red_SimpleButton"
        Me.Tower_Light_Test_Red_SimpleButton.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_Red_SimpleButton.StyleController = Me.Tower_Light_Test_LayoutControl
        Me.Tower_Light_Test_Red_SimpleButton.TabIndex = 4
        '
        'Tower_Light_Test_Yellow_SimpleButton
        '
        Me.Tower_Light_Test_Yellow_SimpleButton.Appearance.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Yellow_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Yellow_SimpleButton.Appearance.Options.UseFont = True
        Me.Tower_Light_Test_Yellow_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Tower_Light_Test_Yellow_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Tower_Light_Test_Yellow_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Yellow_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearancePressed.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Yellow_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Yellow_SimpleButton.Name = "Tower_Light_Test_Yellow_SimpleButton"
        Me.Tower_Light_Test_Yellow_SimpleButton.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_Yellow_SimpleButton.StyleController = Me.Tower_Light_Test_LayoutControl
        Me.Tower_Light_Test_Yellow_SimpleButton.TabIndex = 7
        '
        'Tower_Light_Test_Blue_SimpleButton
        '
        Me.Tower_Light_Test_Blue_SimpleButton.Appearance.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Blue_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Blue_SimpleButton.Appearance.Options.UseFont = True
        Me.Tower_Light_Test_Blue_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Tower_Light_Test_Blue_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Tower_Light_Test_Blue_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Blue_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Blue_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Blue_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Blue_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Tower_Light_Test_Blue_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Tower_Light_Test_Blue_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Tower_Light_Test_Blue_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Blue_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Blue_SimpleButton.AppearancePressed.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Blue_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Blue_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Tower_Light_Test_Blue_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Tower_Light_Test_Blue_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Tower_Light_Test_Blue_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Blue_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Blue_SimpleButton.Name = "Tower_Light_Test_Blue_SimpleButton"
        Me.Tower_Light_Test_Blue_SimpleButton.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_Blue_SimpleButton.StyleController = Me.Tower_Light_Test_LayoutControl
        Me.Tower_Light_Test_Blue_SimpleButton.TabIndex = 5
        '
        'Tower_Light_Test_Green_SimpleButton
        '
        Me.Tower_Light_Test_Green_SimpleButton.Appearance.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Green_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Green_SimpleButton.Appearance.Options.UseFont = True
        Me.Tower_Light_Test_Green_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Tower_Light_Test_Green_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Tower_Light_Test_Green_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Green_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Green_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Green_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Green_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Tower_Light_Test_Green_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Tower_Light_Test_Green_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Tower_Light_Test_Green_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Green_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Green_SimpleButton.AppearancePressed.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Green_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Green_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Tower_Light_Test_Green_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Tower_Light_Test_Green_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Tower_Light_Test_Green_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Green_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Green_SimpleButton.Name = "Tower_Light_Test_Green_SimpleButton"
        Me.Tower_Light_Test_Green_SimpleButton.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_Green_SimpleButton.StyleController = Me.Tower_Light_Test_LayoutControl
        Me.Tower_Light_Test_Green_SimpleButton.TabIndex = 6
        '
        'Tower_Light_Test_Buzzer_SimpleButton
        '
        Me.Tower_Light_Test_Buzzer_SimpleButton.Appearance.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Buzzer_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Buzzer_SimpleButton.Appearance.Options.UseFont = True
        Me.Tower_Light_Test_Buzzer_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Tower_Light_Test_Buzzer_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Tower_Light_Test_Buzzer_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Buzzer_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearancePressed.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_Buzzer_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_Buzzer_SimpleButton.Name = "Tower_Light_Test_Buzzer_SimpleButton"
        Me.Tower_Light_Test_Buzzer_SimpleButton.Size = New System.Drawing.Size(264, 41)
        Me.Tower_Light_Test_Buzzer_SimpleButton.StyleController = Me.Tower_Light_Test_LayoutControl
        Me.Tower_Light_Test_Buzzer_SimpleButton.TabIndex = 8
        '
        'Tower_Light_Test_All_SimpleButton
        '
        Me.Tower_Light_Test_All_SimpleButton.Appearance.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_All_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_All_SimpleButton.Appearance.Options.UseFont = True
        Me.Tower_Light_Test_All_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Tower_Light_Test_All_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Tower_Light_Test_All_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_All_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_All_SimpleButton.AppearanceHovered.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_All_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_All_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Tower_Light_Test_All_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Tower_Light_Test_All_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Tower_Light_Test_All_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_All_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_All_SimpleButton.AppearancePressed.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tower_Light_Test_All_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_All_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Tower_Light_Test_All_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Tower_Light_Test_All_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Tower_Light_Test_All_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Tower_Light_Test_All_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Tower_Light_Test_All_SimpleButton.Name = "Tower_Light_Test_All_SimpleButton"
        Me.Tower_Light_Test_All_SimpleButton.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_All_SimpleButton.StyleController = Me.Tower_Light_Test_LayoutControl
        Me.Tower_Light_Test_All_SimpleButton.TabIndex = 9
        '
        'Tower_Light_Test_LayoutControlGroup
        '
        Me.Tower_Light_Test_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Tower_Light_Test_LayoutControlGroup.GroupBordersVisible = False
        Me.Tower_Light_Test_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem, Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem, Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem, Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem, Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem, Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem, Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem})
        Me.Tower_Light_Test_LayoutControlGroup.Name = "Tower_Light_Test_LayoutControlGroup"
        Me.Tower_Light_Test_LayoutControlGroup.Size = New System.Drawing.Size(284, 295)
        Me.Tower_Light_Test_LayoutControlGroup.TextVisible = False
        '
        'Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem
        '
        Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem.Control = Me.Tower_Light_Test_Connect_Status_TextEdit
        Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem.Name = "Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem"
        Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 9)
        Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem.Text = "連線狀態"
        Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem.TextVisible = False
        '
        'Tower_Light_Test_Red_SimpleButton_LayoutControlItem
        '
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!)
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.Control = Me.Tower_Light_Test_Red_SimpleButton
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 78)
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.Name = "Tower_Light_Test_Red_SimpleButton_LayoutControlItem"
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 11)
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.Text = "紅色"
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(100, 21)
        Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem.TextToControlDistance = 5
        '
        'Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem
        '
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!)
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.Control = Me.Tower_Light_Test_Yellow_SimpleButton
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 117)
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.Name = "Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem"
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 11)
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.Text = "黃色"
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(100, 21)
        Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem.TextToControlDistance = 5
        '
        'Tower_Light_Test_Blue_SimpleButton_LayoutControlItem
        '
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!)
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.Control = Me.Tower_Light_Test_Blue_SimpleButton
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 156)
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.Name = "Tower_Light_Test_Blue_SimpleButton_LayoutControlItem"
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 11)
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.Text = "藍色"
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(100, 21)
        Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem.TextToControlDistance = 5
        '
        'Tower_Light_Test_Green_SimpleButton_LayoutControlItem
        '
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!)
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.Control = Me.Tower_Light_Test_Green_SimpleButton
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 195)
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.Name = "Tower_Light_Test_Green_SimpleButton_LayoutControlItem"
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 11)
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.Text = "綠色"
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(100, 21)
        Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem.TextToControlDistance = 5
        '
        'Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem
        '
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!)
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.Control = Me.Tower_Light_Test_Buzzer_SimpleButton
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 234)
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.Name = "Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem"
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 11)
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(264, 41)
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.Text = "蜂鳴器"
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(100, 21)
        Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem.TextToControlDistance = 5
        '
        'Tower_Light_Test_All_SimpleButton_LayoutControlItem
        '
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft JhengHei UI", 12.0!)
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.Control = Me.Tower_Light_Test_All_SimpleButton
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 39)
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.Name = "Tower_Light_Test_All_SimpleButton_LayoutControlItem"
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 11)
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(264, 39)
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.Text = "全部開關"
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(100, 21)
        Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem.TextToControlDistance = 5
        '
        'Exit_Timer
        '
        Me.Exit_Timer.Interval = 2000.0R
        Me.Exit_Timer.SynchronizingObject = Me
        '
        'Tower_Light_Test
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 295)
        Me.Controls.Add(Me.Tower_Light_Test_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tower_Light_Test"
        Me.Text = "Tower_Light_Test"
        CType(Me.Tower_Light_Test_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tower_Light_Test_LayoutControl.ResumeLayout(False)
        CType(Me.Tower_Light_Test_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Test_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Test_Red_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Test_Blue_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Test_Green_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tower_Light_Test_All_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Exit_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
