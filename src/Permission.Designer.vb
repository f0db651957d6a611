Partial Class Permission
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Permission))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.Permission_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Permission_Confrim_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Permission_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Permission_Keyboard_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Permission_Password_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Permission_User_Name_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Permission_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Permission_Confrim_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Permission_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Permission_Password_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Permission_Login_Status_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Close_Timer = New System.Timers.Timer()
        CType(Me.Permission_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Permission_LayoutControl.SuspendLayout()
        CType(Me.Permission_Password_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_User_Name_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_Confrim_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_Keyboard_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_Password_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_Login_Status_SimpleLabelItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Close_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Permission_LayoutControl
        '
        Me.Permission_LayoutControl.AutoScroll = False
        Me.Permission_LayoutControl.Controls.Add(Me.Permission_Confrim_SimpleButton)
        Me.Permission_LayoutControl.Controls.Add(Me.Permission_Cancel_SimpleButton)
        Me.Permission_LayoutControl.Controls.Add(Me.Permission_Keyboard_SimpleButton)
        Me.Permission_LayoutControl.Controls.Add(Me.Permission_Password_TextEdit)
        Me.Permission_LayoutControl.Controls.Add(Me.Permission_User_Name_ComboBoxEdit)
        resources.ApplyResources(Me.Permission_LayoutControl, "Permission_LayoutControl")
        Me.Permission_LayoutControl.LookAndFeel.SkinName = ""
        Me.Permission_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Permission_LayoutControl.Name = "Permission_LayoutControl"
        Me.Permission_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(441, 61, 450, 400)
        Me.Permission_LayoutControl.Root = Me.Permission_LayoutControlGroup
        '
        'Permission_Confrim_SimpleButton
        '
        Me.Permission_Confrim_SimpleButton.Appearance.Font = CType(resources.GetObject("Permission_Confrim_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Permission_Confrim_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Permission_Confrim_SimpleButton.Appearance.Options.UseFont = True
        Me.Permission_Confrim_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Permission_Confrim_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Permission_Confrim_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Confrim_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_Confrim_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Permission_Confrim_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Permission_Confrim_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Permission_Confrim_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Permission_Confrim_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Permission_Confrim_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Permission_Confrim_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Confrim_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_Confrim_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Permission_Confrim_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Permission_Confrim_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Permission_Confrim_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Permission_Confrim_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Permission_Confrim_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Permission_Confrim_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Confrim_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Permission_Confrim_SimpleButton, "Permission_Confrim_SimpleButton")
        Me.Permission_Confrim_SimpleButton.Name = "Permission_Confrim_SimpleButton"
        Me.Permission_Confrim_SimpleButton.StyleController = Me.Permission_LayoutControl
        '
        'Permission_Cancel_SimpleButton
        '
        Me.Permission_Cancel_SimpleButton.Appearance.Font = CType(resources.GetObject("Permission_Cancel_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Permission_Cancel_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Permission_Cancel_SimpleButton.Appearance.Options.UseFont = True
        Me.Permission_Cancel_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Permission_Cancel_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Permission_Cancel_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Cancel_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_Cancel_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Permission_Cancel_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Permission_Cancel_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Permission_Cancel_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Permission_Cancel_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Permission_Cancel_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Permission_Cancel_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Cancel_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_Cancel_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Permission_Cancel_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Permission_Cancel_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Permission_Cancel_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Permission_Cancel_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Permission_Cancel_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Permission_Cancel_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Cancel_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Permission_Cancel_SimpleButton, "Permission_Cancel_SimpleButton")
        Me.Permission_Cancel_SimpleButton.Name = "Permission_Cancel_SimpleButton"
        Me.Permission_Cancel_SimpleButton.StyleController = Me.Permission_LayoutControl
        '
        'Permission_Keyboard_SimpleButton
        '
        Me.Permission_Keyboard_SimpleButton.Appearance.Font = CType(resources.GetObject("Permission_Keyboard_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Permission_Keyboard_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Permission_Keyboard_SimpleButton.Appearance.Options.UseFont = True
        Me.Permission_Keyboard_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Permission_Keyboard_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Permission_Keyboard_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Keyboard_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_Keyboard_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Permission_Keyboard_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Permission_Keyboard_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Permission_Keyboard_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Permission_Keyboard_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Permission_Keyboard_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Permission_Keyboard_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Keyboard_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_Keyboard_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Permission_Keyboard_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Permission_Keyboard_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Permission_Keyboard_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Permission_Keyboard_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Permission_Keyboard_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Permission_Keyboard_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Keyboard_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Permission_Keyboard_SimpleButton, "Permission_Keyboard_SimpleButton")
        Me.Permission_Keyboard_SimpleButton.Name = "Permission_Keyboard_SimpleButton"
        Me.Permission_Keyboard_SimpleButton.StyleController = Me.Permission_LayoutControl
        '
        'Permission_Password_TextEdit
        '
        resources.ApplyResources(Me.Permission_Password_TextEdit, "Permission_Password_TextEdit")
        Me.Permission_Password_TextEdit.Name = "Permission_Password_TextEdit"
        Me.Permission_Password_TextEdit.Properties.AllowFocused = False
        Me.Permission_Password_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Permission_Password_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Permission_Password_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.Permission_Password_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Permission_Password_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Permission_Password_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Permission_Password_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Password_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_Password_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Permission_Password_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Permission_Password_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Permission_Password_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Permission_Password_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Permission_Password_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Permission_Password_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Password_TextEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        EditorButtonImageOptions1.SvgImage = Global.TELVIRIX.My.Resources.PuBian.Password_Button
        Me.Permission_Password_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Permission_Password_TextEdit.Properties.Buttons1"), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, resources.GetString("Permission_Password_TextEdit.Properties.Buttons6"), resources.GetObject("Permission_Password_TextEdit.Properties.Buttons7"), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Permission_Password_TextEdit.Properties.ContextImageOptions.Alignment = DevExpress.XtraEditors.ContextImageAlignment.Far
        Me.Permission_Password_TextEdit.StyleController = Me.Permission_LayoutControl
        '
        'Permission_User_Name_ComboBoxEdit
        '
        resources.ApplyResources(Me.Permission_User_Name_ComboBoxEdit, "Permission_User_Name_ComboBoxEdit")
        Me.Permission_User_Name_ComboBoxEdit.Name = "Permission_User_Name_ComboBoxEdit"
        Me.Permission_User_Name_ComboBoxEdit.Properties.AllowFocused = False
        Me.Permission_User_Name_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Permission_User_Name_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.Permission_User_Name_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Permission_User_Name_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Permission_User_Name_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Permission_User_Name_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_User_Name_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_User_Name_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        EditorButtonImageOptions2.SvgImage = Global.TELVIRIX.My.Resources.PuBian.User_Name_Button
        EditorButtonImageOptions2.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.Permission_User_Name_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Permission_User_Name_ComboBoxEdit.Properties.Buttons1"), CType(resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, resources.GetString("Permission_User_Name_ComboBoxEdit.Properties.Buttons6"), resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.Buttons7"), CType(resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Permission_User_Name_ComboBoxEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Permission_User_Name_ComboBoxEdit.Properties.ContextImageOptions.Alignment = DevExpress.XtraEditors.ContextImageAlignment.Far
        Me.Permission_User_Name_ComboBoxEdit.StyleController = Me.Permission_LayoutControl
        '
        'Permission_LayoutControlGroup
        '
        Me.Permission_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Permission_LayoutControlGroup.GroupBordersVisible = False
        Me.Permission_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem, Me.Permission_Confrim_SimpleButton_LayoutControlItem, Me.Permission_Cancel_SimpleButton_LayoutControlItem, Me.Permission_Keyboard_SimpleButton_LayoutControlItem, Me.Permission_Password_TextEdit_LayoutControlItem, Me.Permission_Login_Status_SimpleLabelItem})
        Me.Permission_LayoutControlGroup.Name = "Permission_LayoutControlGroup"
        Me.Permission_LayoutControlGroup.Size = New System.Drawing.Size(350, 350)
        Me.Permission_LayoutControlGroup.TextVisible = False
        '
        'Permission_User_Name_ComboBoxEdit_LayoutControlItem
        '
        Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem.Control = Me.Permission_User_Name_ComboBoxEdit
        Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem.Name = "Permission_User_Name_ComboBoxEdit_LayoutControlItem"
        Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 21, 16)
        Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 73)
        resources.ApplyResources(Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem, "Permission_User_Name_ComboBoxEdit_LayoutControlItem")
        Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem.TextVisible = False
        '
        'Permission_Confrim_SimpleButton_LayoutControlItem
        '
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.Control = Me.Permission_Confrim_SimpleButton
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 127)
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.Name = "Permission_Confrim_SimpleButton_LayoutControlItem"
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 16)
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 53)
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Permission_Cancel_SimpleButton_LayoutControlItem
        '
        Me.Permission_Cancel_SimpleButton_LayoutControlItem.Control = Me.Permission_Cancel_SimpleButton
        Me.Permission_Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 180)
        Me.Permission_Cancel_SimpleButton_LayoutControlItem.Name = "Permission_Cancel_SimpleButton_LayoutControlItem"
        Me.Permission_Cancel_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 16)
        Me.Permission_Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 53)
        Me.Permission_Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Permission_Keyboard_SimpleButton_LayoutControlItem
        '
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.Control = Me.Permission_Keyboard_SimpleButton
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 233)
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.Name = "Permission_Keyboard_SimpleButton_LayoutControlItem"
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 16)
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(330, 53)
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Permission_Password_TextEdit_LayoutControlItem
        '
        Me.Permission_Password_TextEdit_LayoutControlItem.Control = Me.Permission_Password_TextEdit
        Me.Permission_Password_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 73)
        Me.Permission_Password_TextEdit_LayoutControlItem.Name = "Permission_Password_TextEdit_LayoutControlItem"
        Me.Permission_Password_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 16)
        Me.Permission_Password_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(330, 54)
        resources.ApplyResources(Me.Permission_Password_TextEdit_LayoutControlItem, "Permission_Password_TextEdit_LayoutControlItem")
        Me.Permission_Password_TextEdit_LayoutControlItem.TextVisible = False
        '
        'Permission_Login_Status_SimpleLabelItem
        '
        Me.Permission_Login_Status_SimpleLabelItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Permission_Login_Status_SimpleLabelItem.AppearanceItemCaption.Options.UseFont = True
        Me.Permission_Login_Status_SimpleLabelItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Permission_Login_Status_SimpleLabelItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.Permission_Login_Status_SimpleLabelItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_Login_Status_SimpleLabelItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_Login_Status_SimpleLabelItem.Location = New System.Drawing.Point(0, 286)
        Me.Permission_Login_Status_SimpleLabelItem.Name = "Permission_Login_Status_SimpleLabelItem"
        Me.Permission_Login_Status_SimpleLabelItem.Size = New System.Drawing.Size(330, 44)
        resources.ApplyResources(Me.Permission_Login_Status_SimpleLabelItem, "Permission_Login_Status_SimpleLabelItem")
        Me.Permission_Login_Status_SimpleLabelItem.TextSize = New System.Drawing.Size(3, 15)
        '
        'Close_Timer
        '
        Me.Close_Timer.SynchronizingObject = Me
        '
        'Permission
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Permission_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImage = Global.TELVIRIX.My.Resources.PuBian.Permission_Icon
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.CommonPalette
        Me.LookAndFeel.SkinName = ""
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Permission"
        Me.TopMost = True
        CType(Me.Permission_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Permission_LayoutControl.ResumeLayout(False)
        CType(Me.Permission_Password_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_User_Name_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_User_Name_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_Confrim_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_Keyboard_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_Password_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_Login_Status_SimpleLabelItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Close_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Permission_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Permission_User_Name_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Permission_Login_Status_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Permission_Password_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Close_Timer As System.Timers.Timer
    Friend WithEvents Permission_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Permission_Confrim_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Permission_Keyboard_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Permission_Password_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Permission_User_Name_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Permission_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Permission_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Permission_Confrim_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Permission_Keyboard_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
