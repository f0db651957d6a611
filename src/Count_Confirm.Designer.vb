Partial Class Count_Confirm
    Inherits DevExpress.XtraEditors.XtraForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Count_Confirm))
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
        Me.Permission_Keyboard_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Permission_User_Name_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Permission_Password_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Permission_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Permission_User_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Permission_Confrim_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Permission_Password_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Permission_Login_Status_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Message_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Close_Timer = New System.Timers.Timer()
        CType(Me.Permission_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Permission_LayoutControl.SuspendLayout()
        CType(Me.Permission_User_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_Password_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_User_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_Confrim_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_Keyboard_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_Password_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Permission_Login_Status_SimpleLabelItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Message_EmptySpaceItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Close_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Permission_LayoutControl
        '
        Me.Permission_LayoutControl.AllowCustomization = False
        Me.Permission_LayoutControl.Controls.Add(Me.Permission_Confrim_SimpleButton)
        Me.Permission_LayoutControl.Controls.Add(Me.Permission_Keyboard_SimpleButton)
        Me.Permission_LayoutControl.Controls.Add(Me.Permission_User_Name_TextEdit)
        Me.Permission_LayoutControl.Controls.Add(Me.Permission_Password_TextEdit)
        resources.ApplyResources(Me.Permission_LayoutControl, "Permission_LayoutControl")
        Me.Permission_LayoutControl.LookAndFeel.SkinName = ""
        Me.Permission_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Permission_LayoutControl.Name = "Permission_LayoutControl"
        Me.Permission_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(740, 267, 843, 559)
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
        'Permission_User_Name_TextEdit
        '
        resources.ApplyResources(Me.Permission_User_Name_TextEdit, "Permission_User_Name_TextEdit")
        Me.Permission_User_Name_TextEdit.Name = "Permission_User_Name_TextEdit"
        Me.Permission_User_Name_TextEdit.Properties.AllowFocused = False
        Me.Permission_User_Name_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Permission_User_Name_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Permission_User_Name_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Permission_User_Name_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Permission_User_Name_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Permission_User_Name_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Permission_User_Name_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_User_Name_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Permission_User_Name_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Permission_User_Name_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Permission_User_Name_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Permission_User_Name_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Permission_User_Name_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Permission_User_Name_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Permission_User_Name_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Permission_User_Name_TextEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        EditorButtonImageOptions1.SvgImage = My.Resources.Resources.Contacts_26px
        Me.Permission_User_Name_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Permission_User_Name_TextEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Permission_User_Name_TextEdit.Properties.Buttons1"), CType(resources.GetObject("Permission_User_Name_TextEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Permission_User_Name_TextEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Permission_User_Name_TextEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Permission_User_Name_TextEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, resources.GetString("Permission_User_Name_TextEdit.Properties.Buttons6"), resources.GetObject("Permission_User_Name_TextEdit.Properties.Buttons7"), CType(resources.GetObject("Permission_User_Name_TextEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Permission_User_Name_TextEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Permission_User_Name_TextEdit.Properties.ContextImageOptions.Alignment = DevExpress.XtraEditors.ContextImageAlignment.Far
        Me.Permission_User_Name_TextEdit.StyleController = Me.Permission_LayoutControl
        '
        'Permission_Password_TextEdit
        '
        resources.ApplyResources(Me.Permission_Password_TextEdit, "Permission_Password_TextEdit")
        Me.Permission_Password_TextEdit.Name = "Permission_Password_TextEdit"
        Me.Permission_Password_TextEdit.Properties.AllowFocused = False
        Me.Permission_Password_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Permission_Password_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Permission_Password_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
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
        EditorButtonImageOptions2.SvgImage = My.Resources.Resources.Password_26px
        Me.Permission_Password_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Permission_Password_TextEdit.Properties.Buttons1"), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, resources.GetString("Permission_Password_TextEdit.Properties.Buttons6"), resources.GetObject("Permission_Password_TextEdit.Properties.Buttons7"), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Permission_Password_TextEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Permission_Password_TextEdit.Properties.ContextImageOptions.Alignment = DevExpress.XtraEditors.ContextImageAlignment.Far
        Me.Permission_Password_TextEdit.StyleController = Me.Permission_LayoutControl
        '
        'Permission_LayoutControlGroup
        '
        Me.Permission_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Permission_LayoutControlGroup.GroupBordersVisible = False
        Me.Permission_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Permission_User_Name_TextEdit_LayoutControlItem, Me.Permission_Confrim_SimpleButton_LayoutControlItem, Me.Permission_Keyboard_SimpleButton_LayoutControlItem, Me.Permission_Password_TextEdit_LayoutControlItem, Me.Permission_Login_Status_SimpleLabelItem, Me.Message_EmptySpaceItem})
        Me.Permission_LayoutControlGroup.Name = "Permission_LayoutControlGroup"
        Me.Permission_LayoutControlGroup.Size = New System.Drawing.Size(381, 352)
        Me.Permission_LayoutControlGroup.TextVisible = False
        '
        'Permission_User_Name_TextEdit_LayoutControlItem
        '
        Me.Permission_User_Name_TextEdit_LayoutControlItem.Control = Me.Permission_User_Name_TextEdit
        Me.Permission_User_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 80)
        Me.Permission_User_Name_TextEdit_LayoutControlItem.Name = "Permission_User_Name_TextEdit_LayoutControlItem"
        Me.Permission_User_Name_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 21, 16)
        Me.Permission_User_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(361, 73)
        resources.ApplyResources(Me.Permission_User_Name_TextEdit_LayoutControlItem, "Permission_User_Name_TextEdit_LayoutControlItem")
        Me.Permission_User_Name_TextEdit_LayoutControlItem.TextVisible = False
        '
        'Permission_Confrim_SimpleButton_LayoutControlItem
        '
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.Control = Me.Permission_Confrim_SimpleButton
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 207)
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.Name = "Permission_Confrim_SimpleButton_LayoutControlItem"
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 16)
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(361, 53)
        Me.Permission_Confrim_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Permission_Keyboard_SimpleButton_LayoutControlItem
        '
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.Control = Me.Permission_Keyboard_SimpleButton
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 260)
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.Name = "Permission_Keyboard_SimpleButton_LayoutControlItem"
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 16)
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(361, 53)
        Me.Permission_Keyboard_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Permission_Password_TextEdit_LayoutControlItem
        '
        Me.Permission_Password_TextEdit_LayoutControlItem.Control = Me.Permission_Password_TextEdit
        Me.Permission_Password_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 153)
        Me.Permission_Password_TextEdit_LayoutControlItem.Name = "Permission_Password_TextEdit_LayoutControlItem"
        Me.Permission_Password_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 16)
        Me.Permission_Password_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(361, 54)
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
        Me.Permission_Login_Status_SimpleLabelItem.Location = New System.Drawing.Point(0, 313)
        Me.Permission_Login_Status_SimpleLabelItem.Name = "Permission_Login_Status_SimpleLabelItem"
        Me.Permission_Login_Status_SimpleLabelItem.Size = New System.Drawing.Size(361, 19)
        resources.ApplyResources(Me.Permission_Login_Status_SimpleLabelItem, "Permission_Login_Status_SimpleLabelItem")
        Me.Permission_Login_Status_SimpleLabelItem.TextSize = New System.Drawing.Size(3, 15)
        '
        'Message_EmptySpaceItem
        '
        Me.Message_EmptySpaceItem.AppearanceItemCaption.Font = CType(resources.GetObject("Message_EmptySpaceItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Message_EmptySpaceItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Message_EmptySpaceItem.AppearanceItemCaption.Options.UseFont = True
        Me.Message_EmptySpaceItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Message_EmptySpaceItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.Message_EmptySpaceItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Message_EmptySpaceItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Message_EmptySpaceItem.Location = New System.Drawing.Point(0, 0)
        Me.Message_EmptySpaceItem.Name = "Message_EmptySpaceItem"
        Me.Message_EmptySpaceItem.Size = New System.Drawing.Size(361, 80)
        resources.ApplyResources(Me.Message_EmptySpaceItem, "Message_EmptySpaceItem")
        Me.Message_EmptySpaceItem.TextSize = New System.Drawing.Size(3, 0)
        Me.Message_EmptySpaceItem.TextVisible = True
        '
        'Close_Timer
        '
        Me.Close_Timer.SynchronizingObject = Me
        '
        'Count_Confirm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Permission_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImage = My.Resources.Resources.Count_Confirm_Icon
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.LookAndFeel.SkinName = ""
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Count_Confirm"
        Me.TopMost = True
        CType(Me.Permission_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Permission_LayoutControl.ResumeLayout(False)
        CType(Me.Permission_User_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_Password_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_User_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_Confrim_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_Keyboard_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_Password_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Permission_Login_Status_SimpleLabelItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Message_EmptySpaceItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Close_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
