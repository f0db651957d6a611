Partial Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm

    '注意: 以下过程是 Windows Form 设计器所必需的
    '可以使用 Windows Form 设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(User_Seletion))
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
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.Change_Login_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.User_List_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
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
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.OK_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Bottom_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.User_List_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.New_Login_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Exist_Login_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.User_List_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.User_List_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.User_List_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.User_List_CN_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemPopupContainerEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.New_Login_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.User_List_OK_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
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
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OK_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bottom_EmptySpaceItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.User_List_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NavigationFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationFrame.SuspendLayout()
        Me.New_Login_NavigationPage.SuspendLayout()
        Me.Exist_Login_NavigationPage.SuspendLayout()
        CType(Me.User_List_GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.User_List_GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPopupContainerEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Change_Login_LayoutControl
        '
        resources.ApplyResources(Me.Change_Login_LayoutControl, "Change_Login_LayoutControl")
        Me.Change_Login_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Change_Login_LayoutControl.AllowCustomization = False
        Me.Change_Login_LayoutControl.BackColor = System.Drawing.Color.Transparent
        Me.Change_Login_LayoutControl.Controls.Add(Me.User_List_SimpleButton)
        Me.Change_Login_LayoutControl.Controls.Add(Me.OK_SimpleButton)
        Me.Change_Login_LayoutControl.Controls.Add(Me.Logo_PictureBox)
        Me.Change_Login_LayoutControl.Controls.Add(Me.User_ID_TextEdit)
        Me.Change_Login_LayoutControl.Controls.Add(Me.User_Pwd_TextEdit)
        Me.Change_Login_LayoutControl.LookAndFeel.SkinName = "Office 2019 Colorful"
        Me.Change_Login_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Change_Login_LayoutControl.Name = "Change_Login_LayoutControl"
        Me.Change_Login_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(509, 144, 650, 400)
        Me.Change_Login_LayoutControl.Root = Me.Root
        '
        'User_List_SimpleButton
        '
        resources.ApplyResources(Me.User_List_SimpleButton, "User_List_SimpleButton")
        Me.User_List_SimpleButton.Appearance.Font = CType(resources.GetObject("User_List_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.User_List_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.User_List_SimpleButton.Appearance.Options.UseFont = True
        Me.User_List_SimpleButton.Appearance.Options.UseForeColor = True
        Me.User_List_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.User_List_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.User_List_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.User_List_SimpleButton.ImageOptions.SvgImage = My.Resources.Resources.User_List
        Me.User_List_SimpleButton.ImageOptions.SvgImageSize = New System.Drawing.Size(15, 15)
        Me.User_List_SimpleButton.Name = "User_List_SimpleButton"
        Me.User_List_SimpleButton.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.User_List_SimpleButton.StyleController = Me.Change_Login_LayoutControl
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
        Me.Logo_PictureBox.Image = My.Resources.Resources.Logo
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
        EditorButtonImageOptions1.SvgImage = My.Resources.Resources.User_Black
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
        EditorButtonImageOptions2.SvgImage = My.Resources.Resources.Password_Black
        EditorButtonImageOptions2.SvgImageSize = New System.Drawing.Size(20, 20)
        Me.User_Pwd_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("User_Pwd_TextEdit.Properties.Buttons1"), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, resources.GetString("User_Pwd_TextEdit.Properties.Buttons6"), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons7"), Object), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("User_Pwd_TextEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.User_Pwd_TextEdit.Properties.NullText = resources.GetString("User_Pwd_TextEdit.Properties.NullText")
        Me.User_Pwd_TextEdit.Properties.PasswordChar = "*"c
        Me.User_Pwd_TextEdit.StyleController = Me.Change_Login_LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.User_ID_TextEdit_LayoutControlItem, Me.User_Pwd_TextEdit_LayoutControlItem, Me.Logo_PictureBox_LayoutControlItem, Me.EmptySpaceItem1, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.SimpleSeparator1, Me.SimpleSeparator2, Me.OK_SimpleButton_LayoutControlItem, Me.Bottom_EmptySpaceItem, Me.User_List_SimpleButton_LayoutControlItem})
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
        Me.User_ID_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 84)
        Me.User_ID_TextEdit_LayoutControlItem.Name = "User_ID_TextEdit_LayoutControlItem"
        Me.User_ID_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(304, 67)
        Me.User_ID_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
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
        Me.User_Pwd_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 175)
        Me.User_Pwd_TextEdit_LayoutControlItem.Name = "User_Pwd_TextEdit_LayoutControlItem"
        Me.User_Pwd_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(304, 67)
        Me.User_Pwd_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.User_Pwd_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 28)
        '
        'Logo_PictureBox_LayoutControlItem
        '
        resources.ApplyResources(Me.Logo_PictureBox_LayoutControlItem, "Logo_PictureBox_LayoutControlItem")
        Me.Logo_PictureBox_LayoutControlItem.Control = Me.Logo_PictureBox
        Me.Logo_PictureBox_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Logo_PictureBox_LayoutControlItem.Name = "Logo_PictureBox_LayoutControlItem"
        Me.Logo_PictureBox_LayoutControlItem.Size = New System.Drawing.Size(304, 54)
        Me.Logo_PictureBox_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Logo_PictureBox_LayoutControlItem.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 54)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(304, 30)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 243)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(304, 55)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 152)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(304, 23)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 151)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(304, 1)
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.Location = New System.Drawing.Point(0, 242)
        Me.SimpleSeparator2.Name = "SimpleSeparator2"
        Me.SimpleSeparator2.Size = New System.Drawing.Size(304, 1)
        '
        'OK_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.OK_SimpleButton_LayoutControlItem, "OK_SimpleButton_LayoutControlItem")
        Me.OK_SimpleButton_LayoutControlItem.Control = Me.OK_SimpleButton
        Me.OK_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(235, 298)
        Me.OK_SimpleButton_LayoutControlItem.Name = "OK_SimpleButton_LayoutControlItem"
        Me.OK_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(69, 29)
        Me.OK_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.OK_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Bottom_EmptySpaceItem
        '
        Me.Bottom_EmptySpaceItem.AllowHotTrack = False
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.Font = CType(resources.GetObject("Bottom_EmptySpaceItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Gold
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.Options.UseFont = True
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.Bottom_EmptySpaceItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Bottom_EmptySpaceItem.Location = New System.Drawing.Point(0, 298)
        Me.Bottom_EmptySpaceItem.Name = "Bottom_EmptySpaceItem"
        Me.Bottom_EmptySpaceItem.Size = New System.Drawing.Size(209, 29)
        resources.ApplyResources(Me.Bottom_EmptySpaceItem, "Bottom_EmptySpaceItem")
        Me.Bottom_EmptySpaceItem.TextSize = New System.Drawing.Size(84, 0)
        Me.Bottom_EmptySpaceItem.TextVisible = True
        '
        'User_List_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.User_List_SimpleButton_LayoutControlItem, "User_List_SimpleButton_LayoutControlItem")
        Me.User_List_SimpleButton_LayoutControlItem.Control = Me.User_List_SimpleButton
        Me.User_List_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(209, 298)
        Me.User_List_SimpleButton_LayoutControlItem.Name = "User_List_SimpleButton_LayoutControlItem"
        Me.User_List_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(26, 29)
        Me.User_List_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.User_List_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'NavigationFrame
        '
        resources.ApplyResources(Me.NavigationFrame, "NavigationFrame")
        Me.NavigationFrame.Controls.Add(Me.New_Login_NavigationPage)
        Me.NavigationFrame.Controls.Add(Me.Exist_Login_NavigationPage)
        Me.NavigationFrame.Name = "NavigationFrame"
        Me.NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.New_Login_NavigationPage, Me.Exist_Login_NavigationPage})
        Me.NavigationFrame.SelectedPage = Me.Exist_Login_NavigationPage
        '
        'New_Login_NavigationPage
        '
        resources.ApplyResources(Me.New_Login_NavigationPage, "New_Login_NavigationPage")
        Me.New_Login_NavigationPage.Controls.Add(Me.Change_Login_LayoutControl)
        Me.New_Login_NavigationPage.Name = "New_Login_NavigationPage"
        Me.New_Login_NavigationPage.PageText = "New Login"
        '
        'Exist_Login_NavigationPage
        '
        resources.ApplyResources(Me.Exist_Login_NavigationPage, "Exist_Login_NavigationPage")
        Me.Exist_Login_NavigationPage.Controls.Add(Me.User_List_GridControl)
        Me.Exist_Login_NavigationPage.Controls.Add(Me.Panel1)
        Me.Exist_Login_NavigationPage.Name = "Exist_Login_NavigationPage"
        Me.Exist_Login_NavigationPage.PageText = "Exist Login"
        '
        'User_List_GridControl
        '
        resources.ApplyResources(Me.User_List_GridControl, "User_List_GridControl")
        Me.User_List_GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.User_List_GridControl.EmbeddedNavigator.AccessibleDescription = resources.GetString("User_List_GridControl.EmbeddedNavigator.AccessibleDescription")
        Me.User_List_GridControl.EmbeddedNavigator.AccessibleName = resources.GetString("User_List_GridControl.EmbeddedNavigator.AccessibleName")
        Me.User_List_GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("User_List_GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.User_List_GridControl.EmbeddedNavigator.Anchor = CType(resources.GetObject("User_List_GridControl.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.User_List_GridControl.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("User_List_GridControl.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.User_List_GridControl.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("User_List_GridControl.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.User_List_GridControl.EmbeddedNavigator.ImeMode = CType(resources.GetObject("User_List_GridControl.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.User_List_GridControl.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("User_List_GridControl.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.User_List_GridControl.EmbeddedNavigator.TextLocation = CType(resources.GetObject("User_List_GridControl.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.User_List_GridControl.EmbeddedNavigator.ToolTip = resources.GetString("User_List_GridControl.EmbeddedNavigator.ToolTip")
        Me.User_List_GridControl.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("User_List_GridControl.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.User_List_GridControl.EmbeddedNavigator.ToolTipTitle = resources.GetString("User_List_GridControl.EmbeddedNavigator.ToolTipTitle")
        Me.User_List_GridControl.MainView = Me.User_List_GridView
        Me.User_List_GridControl.Name = "User_List_GridControl"
        Me.User_List_GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemPopupContainerEdit3, Me.RepositoryItemCheckEdit2, Me.RepositoryItemButtonEdit2})
        Me.User_List_GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.User_List_GridView})
        '
        'User_List_GridView
        '
        Me.User_List_GridView.Appearance.Row.Font = CType(resources.GetObject("User_List_GridView.Appearance.Row.Font"), System.Drawing.Font)
        Me.User_List_GridView.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.User_List_GridView.Appearance.Row.Options.UseFont = True
        Me.User_List_GridView.Appearance.Row.Options.UseForeColor = True
        Me.User_List_GridView.Appearance.Row.Options.UseTextOptions = True
        Me.User_List_GridView.Appearance.Row.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.User_List_GridView.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightGray
        Me.User_List_GridView.Appearance.SelectedRow.Font = CType(resources.GetObject("User_List_GridView.Appearance.SelectedRow.Font"), System.Drawing.Font)
        Me.User_List_GridView.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me.User_List_GridView.Appearance.SelectedRow.Options.UseBackColor = True
        Me.User_List_GridView.Appearance.SelectedRow.Options.UseFont = True
        Me.User_List_GridView.Appearance.SelectedRow.Options.UseForeColor = True
        resources.ApplyResources(Me.User_List_GridView, "User_List_GridView")
        Me.User_List_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.User_List_Name_GridColumn, Me.User_List_CN_Name_GridColumn})
        Me.User_List_GridView.DetailHeight = 375
        Me.User_List_GridView.GridControl = Me.User_List_GridControl
        Me.User_List_GridView.HorzScrollStep = 40
        Me.User_List_GridView.Name = "User_List_GridView"
        Me.User_List_GridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.User_List_GridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.User_List_GridView.OptionsBehavior.ReadOnly = True
        Me.User_List_GridView.OptionsCustomization.AllowColumnMoving = False
        Me.User_List_GridView.OptionsCustomization.AllowColumnResizing = False
        Me.User_List_GridView.OptionsCustomization.AllowFilter = False
        Me.User_List_GridView.OptionsCustomization.AllowGroup = False
        Me.User_List_GridView.OptionsDetail.EnableMasterViewMode = False
        Me.User_List_GridView.OptionsNavigation.EnterMoveNextColumn = True
        Me.User_List_GridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.User_List_GridView.OptionsView.RowAutoHeight = True
        Me.User_List_GridView.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.User_List_GridView.OptionsView.ShowDetailButtons = False
        Me.User_List_GridView.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.User_List_GridView.OptionsView.ShowGroupPanel = False
        Me.User_List_GridView.OptionsView.ShowIndicator = False
        Me.User_List_GridView.RowHeight = 32
        Me.User_List_GridView.ViewCaptionHeight = 32
        '
        'User_List_Name_GridColumn
        '
        Me.User_List_Name_GridColumn.AppearanceCell.Font = CType(resources.GetObject("User_List_Name_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.User_List_Name_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.User_List_Name_GridColumn.AppearanceCell.Options.UseFont = True
        Me.User_List_Name_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.User_List_Name_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.User_List_Name_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.User_List_Name_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.User_List_Name_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("User_List_Name_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.User_List_Name_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.User_List_Name_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.User_List_Name_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.User_List_Name_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.User_List_Name_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        resources.ApplyResources(Me.User_List_Name_GridColumn, "User_List_Name_GridColumn")
        Me.User_List_Name_GridColumn.FieldName = "User_Name"
        Me.User_List_Name_GridColumn.Name = "User_List_Name_GridColumn"
        Me.User_List_Name_GridColumn.OptionsColumn.AllowEdit = False
        Me.User_List_Name_GridColumn.OptionsColumn.AllowFocus = False
        Me.User_List_Name_GridColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.User_List_Name_GridColumn.OptionsColumn.AllowMove = False
        Me.User_List_Name_GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.User_List_Name_GridColumn.OptionsColumn.ReadOnly = True
        '
        'User_List_CN_Name_GridColumn
        '
        Me.User_List_CN_Name_GridColumn.AppearanceCell.Font = CType(resources.GetObject("User_List_CN_Name_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.User_List_CN_Name_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.User_List_CN_Name_GridColumn.AppearanceCell.Options.UseFont = True
        Me.User_List_CN_Name_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.User_List_CN_Name_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.User_List_CN_Name_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.User_List_CN_Name_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("User_List_CN_Name_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.User_List_CN_Name_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.User_List_CN_Name_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.User_List_CN_Name_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.User_List_CN_Name_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.User_List_CN_Name_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        resources.ApplyResources(Me.User_List_CN_Name_GridColumn, "User_List_CN_Name_GridColumn")
        Me.User_List_CN_Name_GridColumn.FieldName = "User_CN_Name"
        Me.User_List_CN_Name_GridColumn.Name = "User_List_CN_Name_GridColumn"
        Me.User_List_CN_Name_GridColumn.OptionsColumn.AllowEdit = False
        Me.User_List_CN_Name_GridColumn.OptionsColumn.AllowFocus = False
        Me.User_List_CN_Name_GridColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.User_List_CN_Name_GridColumn.OptionsColumn.AllowMove = False
        Me.User_List_CN_Name_GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.User_List_CN_Name_GridColumn.OptionsColumn.ReadOnly = True
        '
        'RepositoryItemPopupContainerEdit3
        '
        Me.RepositoryItemPopupContainerEdit3.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        resources.ApplyResources(Me.RepositoryItemPopupContainerEdit3, "RepositoryItemPopupContainerEdit3")
        EditorButtonImageOptions3.SvgImage = My.Resources.Resources.Logout_Black
        EditorButtonImageOptions3.SvgImageSize = New System.Drawing.Size(20, 20)
        Me.RepositoryItemPopupContainerEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemPopupContainerEdit3.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("RepositoryItemPopupContainerEdit3.Buttons1"), CType(resources.GetObject("RepositoryItemPopupContainerEdit3.Buttons2"), Integer), CType(resources.GetObject("RepositoryItemPopupContainerEdit3.Buttons3"), Boolean), CType(resources.GetObject("RepositoryItemPopupContainerEdit3.Buttons4"), Boolean), CType(resources.GetObject("RepositoryItemPopupContainerEdit3.Buttons5"), Boolean), EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, resources.GetString("RepositoryItemPopupContainerEdit3.Buttons6"), CType(resources.GetObject("RepositoryItemPopupContainerEdit3.Buttons7"), Object), CType(resources.GetObject("RepositoryItemPopupContainerEdit3.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("RepositoryItemPopupContainerEdit3.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.RepositoryItemPopupContainerEdit3.Name = "RepositoryItemPopupContainerEdit3"
        Me.RepositoryItemPopupContainerEdit3.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemCheckEdit2
        '
        resources.ApplyResources(Me.RepositoryItemCheckEdit2, "RepositoryItemCheckEdit2")
        Me.RepositoryItemCheckEdit2.CheckBoxOptions.Style = CType(7, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.RepositoryItemCheckEdit2.CheckBoxOptions.SvgColorChecked = System.Drawing.Color.Gold
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'RepositoryItemButtonEdit2
        '
        resources.ApplyResources(Me.RepositoryItemButtonEdit2, "RepositoryItemButtonEdit2")
        EditorButtonImageOptions4.SvgImage = My.Resources.Resources.Delete_Black
        EditorButtonImageOptions4.SvgImageSize = New System.Drawing.Size(20, 20)
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemButtonEdit2.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("RepositoryItemButtonEdit2.Buttons1"), CType(resources.GetObject("RepositoryItemButtonEdit2.Buttons2"), Integer), CType(resources.GetObject("RepositoryItemButtonEdit2.Buttons3"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit2.Buttons4"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit2.Buttons5"), Boolean), EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, resources.GetString("RepositoryItemButtonEdit2.Buttons6"), CType(resources.GetObject("RepositoryItemButtonEdit2.Buttons7"), Object), CType(resources.GetObject("RepositoryItemButtonEdit2.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("RepositoryItemButtonEdit2.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        Me.RepositoryItemButtonEdit2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Controls.Add(Me.New_Login_SimpleButton)
        Me.Panel1.Controls.Add(Me.User_List_OK_SimpleButton)
        Me.Panel1.Name = "Panel1"
        '
        'New_Login_SimpleButton
        '
        resources.ApplyResources(Me.New_Login_SimpleButton, "New_Login_SimpleButton")
        Me.New_Login_SimpleButton.Appearance.Font = CType(resources.GetObject("New_Login_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.New_Login_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.New_Login_SimpleButton.Appearance.Options.UseFont = True
        Me.New_Login_SimpleButton.Appearance.Options.UseForeColor = True
        Me.New_Login_SimpleButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.New_Login_SimpleButton.ImageOptions.ImageToTextIndent = 15
        Me.New_Login_SimpleButton.ImageOptions.SvgImage = My.Resources.Resources.Add_User
        Me.New_Login_SimpleButton.ImageOptions.SvgImageSize = New System.Drawing.Size(15, 15)
        Me.New_Login_SimpleButton.Name = "New_Login_SimpleButton"
        Me.New_Login_SimpleButton.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.New_Login_SimpleButton.StyleController = Me.Change_Login_LayoutControl
        '
        'User_List_OK_SimpleButton
        '
        resources.ApplyResources(Me.User_List_OK_SimpleButton, "User_List_OK_SimpleButton")
        Me.User_List_OK_SimpleButton.Appearance.Font = CType(resources.GetObject("User_List_OK_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.User_List_OK_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.User_List_OK_SimpleButton.Appearance.Options.UseFont = True
        Me.User_List_OK_SimpleButton.Appearance.Options.UseForeColor = True
        Me.User_List_OK_SimpleButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.User_List_OK_SimpleButton.ImageOptions.ImageToTextIndent = 15
        Me.User_List_OK_SimpleButton.ImageOptions.SvgImage = My.Resources.Resources.Login
        Me.User_List_OK_SimpleButton.ImageOptions.SvgImageSize = New System.Drawing.Size(15, 15)
        Me.User_List_OK_SimpleButton.Name = "User_List_OK_SimpleButton"
        Me.User_List_OK_SimpleButton.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.User_List_OK_SimpleButton.StyleController = Me.Change_Login_LayoutControl
        '
        'User_Seletion
        '
        resources.ApplyResources(Me, "$this")
        Me.ClientSize = New System.Drawing.Size(354, 381)
        Me.ActiveGlowColor = System.Drawing.Color.Gold
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.NavigationFrame)
        Me.IconOptions.ShowIcon = False
        Me.LookAndFeel.SkinName = "Office 2019 Colorful"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "User_Seletion"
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
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OK_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bottom_EmptySpaceItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.User_List_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NavigationFrame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationFrame.ResumeLayout(False)
        Me.New_Login_NavigationPage.ResumeLayout(False)
        Me.Exist_Login_NavigationPage.ResumeLayout(False)
        CType(Me.User_List_GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.User_List_GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPopupContainerEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
