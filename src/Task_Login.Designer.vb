Partial Class Task_Login
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Task_Login))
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
        Me.Change_Login_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.OK_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Logo_PictureBox = New System.Windows.Forms.PictureBox()
        Me.User_ID_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.User_Pwd_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.User_ID_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.User_Pwd_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Logo_PictureBox_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.OK_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Bottom_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.Change_Login_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Change_Login_LayoutControl.SuspendLayout()
        CType(Me.Logo_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.User_ID_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.User_Pwd_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.User_ID_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.User_Pwd_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo_PictureBox_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OK_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bottom_EmptySpaceItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Change_Login_LayoutControl
        '
        resources.ApplyResources(Me.Change_Login_LayoutControl, "Change_Login_LayoutControl")
        Me.Change_Login_LayoutControl.AllowCustomization = False
        Me.Change_Login_LayoutControl.BackColor = System.Drawing.Color.Transparent
        Me.Change_Login_LayoutControl.Controls.Add(Me.OK_SimpleButton)
        Me.Change_Login_LayoutControl.Controls.Add(Me.Logo_PictureBox)
        Me.Change_Login_LayoutControl.Controls.Add(Me.User_ID_TextEdit)
        Me.Change_Login_LayoutControl.Controls.Add(Me.User_Pwd_TextEdit)
        Me.Change_Login_LayoutControl.LookAndFeel.SkinName = "Sharp"
        Me.Change_Login_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Change_Login_LayoutControl.Name = "Change_Login_LayoutControl"
        Me.Change_Login_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(509, 144, 650, 400)
        Me.Change_Login_LayoutControl.Root = Me.Root
        '
        'OK_SimpleButton
        '
        resources.ApplyResources(Me.OK_SimpleButton, "OK_SimpleButton")
        Me.OK_SimpleButton.Appearance.Font = CType(resources.GetObject("OK_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.OK_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.OK_SimpleButton.Appearance.Options.UseFont = True
        Me.OK_SimpleButton.Appearance.Options.UseForeColor = True
        Me.OK_SimpleButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.OK_SimpleButton.ImageOptions.ImageToTextIndent = 15
        Me.OK_SimpleButton.ImageOptions.SvgImage = My.Resources.Resources._next
        Me.OK_SimpleButton.ImageOptions.SvgImageSize = New System.Drawing.Size(15, 15)
        Me.OK_SimpleButton.Name = "OK_SimpleButton"
        Me.OK_SimpleButton.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.OK_SimpleButton.StyleController = Me.Change_Login_LayoutControl
        '
        'Logo_PictureBox
        '
        resources.ApplyResources(Me.Logo_PictureBox, "Logo_PictureBox")
        Me.Logo_PictureBox.Image = My.Resources.Resources.BMS_Logo
        Me.Logo_PictureBox.Name = "Logo_PictureBox"
        Me.Logo_PictureBox.TabStop = False
        '
        'User_ID_TextEdit
        '
        resources.ApplyResources(Me.User_ID_TextEdit, "User_ID_TextEdit")
        Me.User_ID_TextEdit.Name = "User_ID_TextEdit"
        Me.User_ID_TextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.User_ID_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("User_ID_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.User_ID_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.User_ID_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("User_ID_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.User_ID_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.User_ID_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.User_ID_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.User_ID_TextEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.SvgImage = My.Resources.Resources.user
        EditorButtonImageOptions1.SvgImageSize = New System.Drawing.Size(20, 20)
        Me.User_ID_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("User_ID_TextEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("User_ID_TextEdit.Properties.Buttons1"), CType(resources.GetObject("User_ID_TextEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("User_ID_TextEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("User_ID_TextEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("User_ID_TextEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, resources.GetString("User_ID_TextEdit.Properties.Buttons6"), CType(resources.GetObject("User_ID_TextEdit.Properties.Buttons7"), Object), CType(resources.GetObject("User_ID_TextEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("User_ID_TextEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.User_ID_TextEdit.Properties.NullText = resources.GetString("User_ID_TextEdit.Properties.NullText")
        Me.User_ID_TextEdit.StyleController = Me.Change_Login_LayoutControl
        '
        'User_Pwd_TextEdit
        '
        resources.ApplyResources(Me.User_Pwd_TextEdit, "User_Pwd_TextEdit")
        Me.User_Pwd_TextEdit.Name = "User_Pwd_TextEdit"
        Me.User_Pwd_TextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.User_Pwd_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("User_Pwd_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.User_Pwd_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.User_Pwd_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("User_Pwd_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.User_Pwd_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.User_Pwd_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.User_Pwd_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.User_Pwd_TextEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions2.SvgImage = My.Resources.Resources.electronics_keyboard2
        EditorButtonImageOptions2.SvgImageSize = New System.Drawing.Size(20, 20)
        Me.User_Pwd_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("User_Pwd_TextEdit.Properties.Buttons1"), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, resources.GetString("User_Pwd_TextEdit.Properties.Buttons6"), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons7"), Object), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.User_Pwd_TextEdit.Properties.NullText = resources.GetString("User_Pwd_TextEdit.Properties.NullText")
        Me.User_Pwd_TextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.User_Pwd_TextEdit.StyleController = Me.Change_Login_LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.User_ID_TextEdit_LayoutControlItem, Me.User_Pwd_TextEdit_LayoutControlItem, Me.Logo_PictureBox_LayoutControlItem, Me.EmptySpaceItem1, Me.EmptySpaceItem3, Me.EmptySpaceItem2, Me.SimpleSeparator1, Me.SimpleSeparator2, Me.OK_SimpleButton_LayoutControlItem, Me.Bottom_EmptySpaceItem})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(25, 25, 27, 27)
        Me.Root.Size = New System.Drawing.Size(354, 381)
        Me.Root.TextVisible = False
        '
        'User_ID_TextEdit_LayoutControlItem
        '
        Me.User_ID_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("User_ID_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.User_ID_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        resources.ApplyResources(Me.User_ID_TextEdit_LayoutControlItem, "User_ID_TextEdit_LayoutControlItem")
        Me.User_ID_TextEdit_LayoutControlItem.Control = Me.User_ID_TextEdit
        Me.User_ID_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 83)
        Me.User_ID_TextEdit_LayoutControlItem.Name = "User_ID_TextEdit_LayoutControlItem"
        Me.User_ID_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(304, 67)
        Me.User_ID_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.User_ID_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 28)
        '
        'User_Pwd_TextEdit_LayoutControlItem
        '
        Me.User_Pwd_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("User_Pwd_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.User_Pwd_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.User_Pwd_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.User_Pwd_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.User_Pwd_TextEdit_LayoutControlItem, "User_Pwd_TextEdit_LayoutControlItem")
        Me.User_Pwd_TextEdit_LayoutControlItem.Control = Me.User_Pwd_TextEdit
        Me.User_Pwd_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 174)
        Me.User_Pwd_TextEdit_LayoutControlItem.Name = "User_Pwd_TextEdit_LayoutControlItem"
        Me.User_Pwd_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(304, 67)
        Me.User_Pwd_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.User_Pwd_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 28)
        '
        'Logo_PictureBox_LayoutControlItem
        '
        resources.ApplyResources(Me.Logo_PictureBox_LayoutControlItem, "Logo_PictureBox_LayoutControlItem")
        Me.Logo_PictureBox_LayoutControlItem.Control = Me.Logo_PictureBox
        Me.Logo_PictureBox_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Logo_PictureBox_LayoutControlItem.Name = "Logo_PictureBox_LayoutControlItem"
        Me.Logo_PictureBox_LayoutControlItem.Size = New System.Drawing.Size(304, 53)
        Me.Logo_PictureBox_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Logo_PictureBox_LayoutControlItem.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 53)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(304, 30)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 242)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(304, 56)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 151)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(304, 23)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 150)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(304, 1)
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.Location = New System.Drawing.Point(0, 241)
        Me.SimpleSeparator2.Name = "SimpleSeparator2"
        Me.SimpleSeparator2.Size = New System.Drawing.Size(304, 1)
        '
        'OK_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.OK_SimpleButton_LayoutControlItem, "OK_SimpleButton_LayoutControlItem")
        Me.OK_SimpleButton_LayoutControlItem.Control = Me.OK_SimpleButton
        Me.OK_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(206, 298)
        Me.OK_SimpleButton_LayoutControlItem.Name = "OK_SimpleButton_LayoutControlItem"
        Me.OK_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(98, 29)
        Me.OK_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.OK_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Bottom_EmptySpaceItem
        '
        Me.Bottom_EmptySpaceItem.AllowHotTrack = False
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.Font = CType(resources.GetObject("Bottom_EmptySpaceItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.White
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.Options.UseFont = True
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Bottom_EmptySpaceItem.Location = New System.Drawing.Point(0, 298)
        Me.Bottom_EmptySpaceItem.Name = "Bottom_EmptySpaceItem"
        Me.Bottom_EmptySpaceItem.Size = New System.Drawing.Size(206, 29)
        resources.ApplyResources(Me.Bottom_EmptySpaceItem, "Bottom_EmptySpaceItem")
        Me.Bottom_EmptySpaceItem.TextSize = New System.Drawing.Size(84, 0)
        Me.Bottom_EmptySpaceItem.TextVisible = True
        '
        'Task_Login
        '
        resources.ApplyResources(Me, "$this")
        Me.ClientSize = New System.Drawing.Size(354, 381)
        Me.BackColor = System.Drawing.Color.White
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Change_Login_LayoutControl)
        Me.IconOptions.ShowIcon = False
        Me.LookAndFeel.SkinName = "Sharp"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Task_Login"
        CType(Me.Change_Login_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Change_Login_LayoutControl.ResumeLayout(False)
        CType(Me.Logo_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.User_ID_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.User_Pwd_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.User_ID_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.User_Pwd_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo_PictureBox_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OK_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bottom_EmptySpaceItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
