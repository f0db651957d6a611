Partial Class Login
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Login))
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.Login_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Login_Logo_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Login_Logo_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.Login_In_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Login_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Login_Keyboard_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Login_User_Password_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Login_User_Name_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Login_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Login_Logo_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Login_Logo_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Login_Left_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Login_Center_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Login_User_Password_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Login_In_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Login_Cancel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Login_Keyboard_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Login_User_Name_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Login_Right_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Close_Timer = New System.Timers.Timer()
        CType(Me.Login_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Login_LayoutControl.SuspendLayout()
        Me.Login_Logo_SidePanel.SuspendLayout()
        CType(Me.Login_Logo_PictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_User_Password_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_User_Name_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Logo_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Logo_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Left_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Center_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_User_Password_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_In_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Cancel_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Keyboard_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_User_Name_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Right_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Close_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Login_LayoutControl
        '
        Me.Login_LayoutControl.AllowCustomization = False
        Me.Login_LayoutControl.BackColor = System.Drawing.Color.White
        Me.Login_LayoutControl.Controls.Add(Me.Login_Logo_SidePanel)
        Me.Login_LayoutControl.Controls.Add(Me.Login_In_SimpleButton)
        Me.Login_LayoutControl.Controls.Add(Me.Login_Cancel_SimpleButton)
        Me.Login_LayoutControl.Controls.Add(Me.Login_Keyboard_SimpleButton)
        Me.Login_LayoutControl.Controls.Add(Me.Login_User_Password_TextEdit)
        Me.Login_LayoutControl.Controls.Add(Me.Login_User_Name_ComboBoxEdit)
        resources.ApplyResources(Me.Login_LayoutControl, "Login_LayoutControl")
        Me.Login_LayoutControl.Name = "Login_LayoutControl"
        Me.Login_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(466, 122, 1040, 731)
        Me.Login_LayoutControl.Root = Me.Login_LayoutControlGroup
        '
        'Login_Logo_SidePanel
        '
        Me.Login_Logo_SidePanel.Appearance.BackColor = System.Drawing.Color.White
        Me.Login_Logo_SidePanel.Appearance.Options.UseBackColor = True
        Me.Login_Logo_SidePanel.Controls.Add(Me.Login_Logo_PictureEdit)
        resources.ApplyResources(Me.Login_Logo_SidePanel, "Login_Logo_SidePanel")
        Me.Login_Logo_SidePanel.Name = "Login_Logo_SidePanel"
        '
        'Login_Logo_PictureEdit
        '
        resources.ApplyResources(Me.Login_Logo_PictureEdit, "Login_Logo_PictureEdit")
        Me.Login_Logo_PictureEdit.EditValue = Global.TELVIRIX.My.Resources.Resources.Logo
        Me.Login_Logo_PictureEdit.Name = "Login_Logo_PictureEdit"
        Me.Login_Logo_PictureEdit.Properties.AllowFocused = False
        Me.Login_Logo_PictureEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Login_Logo_PictureEdit.Properties.Appearance.Options.UseBackColor = True
        Me.Login_Logo_PictureEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Login_Logo_PictureEdit.Properties.PictureAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.Login_Logo_PictureEdit.Properties.ReadOnly = True
        Me.Login_Logo_PictureEdit.Properties.ShowMenu = False
        Me.Login_Logo_PictureEdit.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[False]
        Me.Login_Logo_PictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'Login_In_SimpleButton
        '
        Me.Login_In_SimpleButton.Appearance.Font = CType(resources.GetObject("Login_In_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Login_In_SimpleButton.Appearance.Options.UseFont = True
        Me.Login_In_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Login_In_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Login_In_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_In_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_In_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        resources.ApplyResources(Me.Login_In_SimpleButton, "Login_In_SimpleButton")
        Me.Login_In_SimpleButton.Name = "Login_In_SimpleButton"
        Me.Login_In_SimpleButton.StyleController = Me.Login_LayoutControl
        '
        'Login_Cancel_SimpleButton
        '
        Me.Login_Cancel_SimpleButton.Appearance.Font = CType(resources.GetObject("Login_Cancel_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Login_Cancel_SimpleButton.Appearance.Options.UseFont = True
        Me.Login_Cancel_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Login_Cancel_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Login_Cancel_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_Cancel_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_Cancel_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        resources.ApplyResources(Me.Login_Cancel_SimpleButton, "Login_Cancel_SimpleButton")
        Me.Login_Cancel_SimpleButton.Name = "Login_Cancel_SimpleButton"
        Me.Login_Cancel_SimpleButton.StyleController = Me.Login_LayoutControl
        '
        'Login_Keyboard_SimpleButton
        '
        Me.Login_Keyboard_SimpleButton.Appearance.Font = CType(resources.GetObject("Login_Keyboard_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Login_Keyboard_SimpleButton.Appearance.Options.UseFont = True
        Me.Login_Keyboard_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Login_Keyboard_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Login_Keyboard_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_Keyboard_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_Keyboard_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        resources.ApplyResources(Me.Login_Keyboard_SimpleButton, "Login_Keyboard_SimpleButton")
        Me.Login_Keyboard_SimpleButton.Name = "Login_Keyboard_SimpleButton"
        Me.Login_Keyboard_SimpleButton.StyleController = Me.Login_LayoutControl
        '
        'Login_User_Password_TextEdit
        '
        resources.ApplyResources(Me.Login_User_Password_TextEdit, "Login_User_Password_TextEdit")
        Me.Login_User_Password_TextEdit.Name = "Login_User_Password_TextEdit"
        Me.Login_User_Password_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Login_User_Password_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Login_User_Password_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Silver
        Me.Login_User_Password_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Login_User_Password_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Login_User_Password_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Login_User_Password_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_User_Password_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_User_Password_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Login_User_Password_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Login_User_Password_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Login_User_Password_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Login_User_Password_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Login_User_Password_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_User_Password_TextEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_User_Password_TextEdit.Properties.AutoHeight = CType(resources.GetObject("Login_User_Password_TextEdit.Properties.AutoHeight"), Boolean)
        Me.Login_User_Password_TextEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Login_User_Password_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Login_User_Password_TextEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Login_User_Password_TextEdit.Properties.Buttons1"), CType(resources.GetObject("Login_User_Password_TextEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Login_User_Password_TextEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Login_User_Password_TextEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Login_User_Password_TextEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, resources.GetString("Login_User_Password_TextEdit.Properties.Buttons6"), resources.GetObject("Login_User_Password_TextEdit.Properties.Buttons7"), CType(resources.GetObject("Login_User_Password_TextEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Login_User_Password_TextEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Login_User_Password_TextEdit.Properties.ContextImageOptions.Alignment = DevExpress.XtraEditors.ContextImageAlignment.Far
        Me.Login_User_Password_TextEdit.Properties.PasswordChar = "*"c
        Me.Login_User_Password_TextEdit.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.Login_User_Password_TextEdit.StyleController = Me.Login_LayoutControl
        '
        'Login_User_Name_ComboBoxEdit
        '
        resources.ApplyResources(Me.Login_User_Name_ComboBoxEdit, "Login_User_Name_ComboBoxEdit")
        Me.Login_User_Name_ComboBoxEdit.Name = "Login_User_Name_ComboBoxEdit"
        Me.Login_User_Name_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Login_User_Name_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Login_User_Name_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Login_User_Name_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Login_User_Name_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_User_Name_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_User_Name_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_User_Name_ComboBoxEdit.Properties.AutoHeight = CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.AutoHeight"), Boolean)
        Me.Login_User_Name_ComboBoxEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Login_User_Name_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Login_User_Name_ComboBoxEdit.Properties.Buttons1"), CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, resources.GetString("Login_User_Name_ComboBoxEdit.Properties.Buttons6"), resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.Buttons7"), CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Login_User_Name_ComboBoxEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Login_User_Name_ComboBoxEdit.Properties.ContextImageOptions.Alignment = DevExpress.XtraEditors.ContextImageAlignment.Far
        Me.Login_User_Name_ComboBoxEdit.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.Login_User_Name_ComboBoxEdit.StyleController = Me.Login_LayoutControl
        '
        'Login_LayoutControlGroup
        '
        Me.Login_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Login_LayoutControlGroup.GroupBordersVisible = False
        Me.Login_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Login_Logo_LayoutControlGroup, Me.Login_Left_LayoutControlGroup, Me.Login_Center_LayoutControlGroup, Me.Login_Right_LayoutControlGroup, Me.EmptySpaceItem3})
        Me.Login_LayoutControlGroup.Name = "Root"
        Me.Login_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Login_LayoutControlGroup.Size = New System.Drawing.Size(800, 643)
        Me.Login_LayoutControlGroup.TextVisible = False
        '
        'Login_Logo_LayoutControlGroup
        '
        Me.Login_Logo_LayoutControlGroup.GroupBordersVisible = False
        Me.Login_Logo_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Login_Logo_LayoutControlItem})
        Me.Login_Logo_LayoutControlGroup.Location = New System.Drawing.Point(0, 81)
        Me.Login_Logo_LayoutControlGroup.Name = "Login_Logo_LayoutControlGroup"
        Me.Login_Logo_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Login_Logo_LayoutControlGroup.Size = New System.Drawing.Size(800, 124)
        '
        'Login_Logo_LayoutControlItem
        '
        Me.Login_Logo_LayoutControlItem.Control = Me.Login_Logo_SidePanel
        Me.Login_Logo_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Login_Logo_LayoutControlItem.Name = "Login_Logo_LayoutControlItem"
        Me.Login_Logo_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Login_Logo_LayoutControlItem.Size = New System.Drawing.Size(800, 124)
        Me.Login_Logo_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Login_Logo_LayoutControlItem.TextVisible = False
        '
        'Login_Left_LayoutControlGroup
        '
        Me.Login_Left_LayoutControlGroup.GroupBordersVisible = False
        Me.Login_Left_LayoutControlGroup.Location = New System.Drawing.Point(0, 205)
        Me.Login_Left_LayoutControlGroup.Name = "Login_Left_LayoutControlGroup"
        Me.Login_Left_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Login_Left_LayoutControlGroup.Size = New System.Drawing.Size(200, 438)
        '
        'Login_Center_LayoutControlGroup
        '
        Me.Login_Center_LayoutControlGroup.GroupBordersVisible = False
        Me.Login_Center_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.Login_User_Password_LayoutControlItem, Me.Login_In_LayoutControlItem, Me.Login_Cancel_LayoutControlItem, Me.EmptySpaceItem2, Me.Login_Keyboard_LayoutControlItem, Me.Login_User_Name_LayoutControlItem})
        Me.Login_Center_LayoutControlGroup.Location = New System.Drawing.Point(200, 205)
        Me.Login_Center_LayoutControlGroup.Name = "Login_Center_LayoutControlGroup"
        Me.Login_Center_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Login_Center_LayoutControlGroup.Size = New System.Drawing.Size(400, 438)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 427)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(400, 11)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'Login_User_Password_LayoutControlItem
        '
        Me.Login_User_Password_LayoutControlItem.Control = Me.Login_User_Password_TextEdit
        Me.Login_User_Password_LayoutControlItem.Location = New System.Drawing.Point(0, 106)
        Me.Login_User_Password_LayoutControlItem.MaxSize = New System.Drawing.Size(0, 96)
        Me.Login_User_Password_LayoutControlItem.MinSize = New System.Drawing.Size(1, 96)
        Me.Login_User_Password_LayoutControlItem.Name = "Login_User_Password_LayoutControlItem"
        Me.Login_User_Password_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 43)
        Me.Login_User_Password_LayoutControlItem.Size = New System.Drawing.Size(400, 96)
        Me.Login_User_Password_LayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.Login_User_Password_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Login_User_Password_LayoutControlItem.TextVisible = False
        '
        'Login_In_LayoutControlItem
        '
        Me.Login_In_LayoutControlItem.Control = Me.Login_In_SimpleButton
        Me.Login_In_LayoutControlItem.Location = New System.Drawing.Point(0, 202)
        Me.Login_In_LayoutControlItem.MaxSize = New System.Drawing.Size(0, 75)
        Me.Login_In_LayoutControlItem.MinSize = New System.Drawing.Size(1, 75)
        Me.Login_In_LayoutControlItem.Name = "Login_In_LayoutControlItem"
        Me.Login_In_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 21)
        Me.Login_In_LayoutControlItem.Size = New System.Drawing.Size(400, 75)
        Me.Login_In_LayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.Login_In_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Login_In_LayoutControlItem.TextVisible = False
        '
        'Login_Cancel_LayoutControlItem
        '
        Me.Login_Cancel_LayoutControlItem.Control = Me.Login_Cancel_SimpleButton
        resources.ApplyResources(Me.Login_Cancel_LayoutControlItem, "Login_Cancel_LayoutControlItem")
        Me.Login_Cancel_LayoutControlItem.Location = New System.Drawing.Point(0, 277)
        Me.Login_Cancel_LayoutControlItem.MaxSize = New System.Drawing.Size(0, 75)
        Me.Login_Cancel_LayoutControlItem.MinSize = New System.Drawing.Size(1, 75)
        Me.Login_Cancel_LayoutControlItem.Name = "Login_Cancel_LayoutControlItem"
        Me.Login_Cancel_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 21)
        Me.Login_Cancel_LayoutControlItem.Size = New System.Drawing.Size(400, 75)
        Me.Login_Cancel_LayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.Login_Cancel_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Login_Cancel_LayoutControlItem.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(400, 32)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'Login_Keyboard_LayoutControlItem
        '
        Me.Login_Keyboard_LayoutControlItem.Control = Me.Login_Keyboard_SimpleButton
        resources.ApplyResources(Me.Login_Keyboard_LayoutControlItem, "Login_Keyboard_LayoutControlItem")
        Me.Login_Keyboard_LayoutControlItem.Location = New System.Drawing.Point(0, 352)
        Me.Login_Keyboard_LayoutControlItem.MaxSize = New System.Drawing.Size(0, 75)
        Me.Login_Keyboard_LayoutControlItem.MinSize = New System.Drawing.Size(1, 75)
        Me.Login_Keyboard_LayoutControlItem.Name = "Login_Keyboard_LayoutControlItem"
        Me.Login_Keyboard_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 21)
        Me.Login_Keyboard_LayoutControlItem.Size = New System.Drawing.Size(400, 75)
        Me.Login_Keyboard_LayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.Login_Keyboard_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Login_Keyboard_LayoutControlItem.TextVisible = False
        '
        'Login_User_Name_LayoutControlItem
        '
        Me.Login_User_Name_LayoutControlItem.Control = Me.Login_User_Name_ComboBoxEdit
        Me.Login_User_Name_LayoutControlItem.Location = New System.Drawing.Point(0, 32)
        Me.Login_User_Name_LayoutControlItem.MaxSize = New System.Drawing.Size(0, 74)
        Me.Login_User_Name_LayoutControlItem.MinSize = New System.Drawing.Size(50, 74)
        Me.Login_User_Name_LayoutControlItem.Name = "Login_User_Name_LayoutControlItem"
        Me.Login_User_Name_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 21)
        Me.Login_User_Name_LayoutControlItem.Size = New System.Drawing.Size(400, 74)
        Me.Login_User_Name_LayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.Login_User_Name_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Login_User_Name_LayoutControlItem.TextVisible = False
        '
        'Login_Right_LayoutControlGroup
        '
        Me.Login_Right_LayoutControlGroup.GroupBordersVisible = False
        Me.Login_Right_LayoutControlGroup.Location = New System.Drawing.Point(600, 205)
        Me.Login_Right_LayoutControlGroup.Name = "Login_Right_LayoutControlGroup"
        Me.Login_Right_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Login_Right_LayoutControlGroup.Size = New System.Drawing.Size(200, 438)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(800, 81)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'Close_Timer
        '
        Me.Close_Timer.Interval = 500.0R
        Me.Close_Timer.SynchronizingObject = Me
        '
        'Login
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayoutStore = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.Login_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Login"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Login_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Login_LayoutControl.ResumeLayout(False)
        Me.Login_Logo_SidePanel.ResumeLayout(False)
        CType(Me.Login_Logo_PictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_User_Password_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_User_Name_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Logo_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Logo_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Left_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Center_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_User_Password_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_In_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Cancel_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Keyboard_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_User_Name_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Right_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Close_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
