Partial Class Main_User_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Main_User_Settings))
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.User_Settings_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.User_Settings_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.User_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.User_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Login_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Card_No_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CN_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Module_Display_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Login_Password_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Login_Password_Again_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Module_Enable_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.User_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.User_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Card_No_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Login_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Login_Password_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Login_Password_Again_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CN_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Module_Enable_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Module_Display_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.User_Settings_NavigationFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.User_Settings_NavigationFrame.SuspendLayout()
        Me.User_Settings_NavigationPage.SuspendLayout()
        CType(Me.User_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.User_Settings_LayoutControl.SuspendLayout()
        CType(Me.User_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_No_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CN_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Password_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Password_Again_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.User_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.User_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_No_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Password_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Login_Password_Again_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CN_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Module_Enable_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Module_Display_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Confirm_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'User_Settings_NavigationFrame
        '
        Me.User_Settings_NavigationFrame.Controls.Add(Me.User_Settings_NavigationPage)
        resources.ApplyResources(Me.User_Settings_NavigationFrame, "User_Settings_NavigationFrame")
        Me.User_Settings_NavigationFrame.LookAndFeel.SkinName = "NAVIGATION_SKIN_NAME"
        Me.User_Settings_NavigationFrame.LookAndFeel.UseDefaultLookAndFeel = False
        Me.User_Settings_NavigationFrame.Name = "User_Settings_NavigationFrame"
        Me.User_Settings_NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.User_Settings_NavigationPage})
        Me.User_Settings_NavigationFrame.SelectedPage = Me.User_Settings_NavigationPage
        '
        'User_Settings_NavigationPage
        '
        Me.User_Settings_NavigationPage.Controls.Add(Me.User_Settings_LayoutControl)
        Me.User_Settings_NavigationPage.Name = "User_Settings_NavigationPage"
        resources.ApplyResources(Me.User_Settings_NavigationPage, "User_Settings_NavigationPage")
        '
        'User_Settings_LayoutControl
        '
        Me.User_Settings_LayoutControl.AllowCustomization = False
        Me.User_Settings_LayoutControl.Controls.Add(Me.Cancel_SimpleButton)
        Me.User_Settings_LayoutControl.Controls.Add(Me.Confirm_SimpleButton)
        Me.User_Settings_LayoutControl.Controls.Add(Me.User_Type_ComboBoxEdit)
        Me.User_Settings_LayoutControl.Controls.Add(Me.Login_Name_TextEdit)
        Me.User_Settings_LayoutControl.Controls.Add(Me.Card_No_TextEdit)
        Me.User_Settings_LayoutControl.Controls.Add(Me.CN_Name_TextEdit)
        Me.User_Settings_LayoutControl.Controls.Add(Me.Module_Enable_SimpleButton)
        Me.User_Settings_LayoutControl.Controls.Add(Me.Login_Password_TextEdit)
        Me.User_Settings_LayoutControl.Controls.Add(Me.Login_Password_Again_TextEdit)
        Me.User_Settings_LayoutControl.Controls.Add(Me.Module_Display_SimpleButton)
        resources.ApplyResources(Me.User_Settings_LayoutControl, "User_Settings_LayoutControl")
        Me.User_Settings_LayoutControl.Name = "User_Settings_LayoutControl"
        Me.User_Settings_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(574, 264, 450, 400)
        Me.User_Settings_LayoutControl.Root = Me.User_Settings_LayoutControlGroup
        '
        'Cancel_SimpleButton
        '
        resources.ApplyResources(Me.Cancel_SimpleButton, "Cancel_SimpleButton")
        Me.Cancel_SimpleButton.Appearance.Font = CType(resources.GetObject("Cancel_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Cancel_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Cancel_SimpleButton.Appearance.Options.UseFont = True
        Me.Cancel_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Cancel_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Cancel_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Cancel_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Cancel_SimpleButton.AppearancePressed.BackColor = System.Drawing.Color.DimGray
        Me.Cancel_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Cancel_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Cancel_SimpleButton.AppearancePressed.Options.UseBackColor = True
        Me.Cancel_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Cancel_SimpleButton.ImageOptions.SvgImage = CType(resources.GetObject("Cancel_SimpleButton.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.Cancel_SimpleButton.Name = "Cancel_SimpleButton"
        Me.Cancel_SimpleButton.StyleController = Me.User_Settings_LayoutControl
        '
        'Confirm_SimpleButton
        '
        resources.ApplyResources(Me.Confirm_SimpleButton, "Confirm_SimpleButton")
        Me.Confirm_SimpleButton.Appearance.Font = CType(resources.GetObject("Confirm_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Confirm_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Confirm_SimpleButton.Appearance.Options.UseFont = True
        Me.Confirm_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Confirm_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Confirm_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Confirm_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Confirm_SimpleButton.AppearancePressed.BackColor = System.Drawing.Color.DimGray
        Me.Confirm_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Confirm_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Confirm_SimpleButton.AppearancePressed.Options.UseBackColor = True
        Me.Confirm_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Confirm_SimpleButton.ImageOptions.SvgImage = CType(resources.GetObject("Confirm_SimpleButton.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.Confirm_SimpleButton.Name = "Confirm_SimpleButton"
        Me.Confirm_SimpleButton.StyleController = Me.User_Settings_LayoutControl
        '
        'User_Type_ComboBoxEdit
        '
        resources.ApplyResources(Me.User_Type_ComboBoxEdit, "User_Type_ComboBoxEdit")
        Me.User_Type_ComboBoxEdit.Name = "User_Type_ComboBoxEdit"
        Me.User_Type_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("User_Type_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.User_Type_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.User_Type_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.User_Type_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.User_Type_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.User_Type_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.User_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("User_Type_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.User_Type_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.User_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.User_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.User_Type_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.User_Type_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.User_Type_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.User_Type_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("User_Type_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.User_Type_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.User_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.User_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.User_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.User_Type_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.User_Type_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.User_Type_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("User_Type_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.User_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("User_Type_ComboBoxEdit.Properties.Items"), resources.GetString("User_Type_ComboBoxEdit.Properties.Items1"), resources.GetString("User_Type_ComboBoxEdit.Properties.Items2")})
        Me.User_Type_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.User_Type_ComboBoxEdit.StyleController = Me.User_Settings_LayoutControl
        '
        'Login_Name_TextEdit
        '
        resources.ApplyResources(Me.Login_Name_TextEdit, "Login_Name_TextEdit")
        Me.Login_Name_TextEdit.Name = "Login_Name_TextEdit"
        Me.Login_Name_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Login_Name_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Login_Name_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Login_Name_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Login_Name_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Login_Name_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Login_Name_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_Name_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_Name_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Login_Name_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Login_Name_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Login_Name_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Login_Name_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Login_Name_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Login_Name_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Login_Name_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Login_Name_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_Name_TextEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_Name_TextEdit.StyleController = Me.User_Settings_LayoutControl
        '
        'Card_No_TextEdit
        '
        resources.ApplyResources(Me.Card_No_TextEdit, "Card_No_TextEdit")
        Me.Card_No_TextEdit.Name = "Card_No_TextEdit"
        Me.Card_No_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Card_No_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Card_No_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Card_No_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Card_No_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Card_No_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Card_No_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Card_No_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Card_No_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Card_No_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Card_No_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Card_No_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Card_No_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Card_No_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Card_No_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Card_No_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Card_No_TextEdit.StyleController = Me.User_Settings_LayoutControl
        '
        'CN_Name_TextEdit
        '
        resources.ApplyResources(Me.CN_Name_TextEdit, "CN_Name_TextEdit")
        Me.CN_Name_TextEdit.Name = "CN_Name_TextEdit"
        Me.CN_Name_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("CN_Name_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.CN_Name_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CN_Name_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.CN_Name_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.CN_Name_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.CN_Name_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CN_Name_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CN_Name_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("CN_Name_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.CN_Name_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CN_Name_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CN_Name_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.CN_Name_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CN_Name_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.CN_Name_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CN_Name_TextEdit.StyleController = Me.User_Settings_LayoutControl
        '
        'Module_Enable_SimpleButton
        '
        Me.Module_Enable_SimpleButton.Appearance.Font = CType(resources.GetObject("Module_Enable_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Module_Enable_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Module_Enable_SimpleButton.Appearance.Options.UseFont = True
        Me.Module_Enable_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Module_Enable_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Module_Enable_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Module_Enable_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Module_Enable_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Module_Enable_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Module_Enable_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Module_Enable_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Module_Enable_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Module_Enable_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Module_Enable_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Module_Enable_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Module_Enable_SimpleButton.AppearancePressed.BackColor = System.Drawing.Color.DimGray
        Me.Module_Enable_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Module_Enable_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Module_Enable_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Module_Enable_SimpleButton.AppearancePressed.Options.UseBackColor = True
        Me.Module_Enable_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Module_Enable_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Module_Enable_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Module_Enable_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Module_Enable_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Module_Enable_SimpleButton.ImageOptions.SvgImage = CType(resources.GetObject("Module_Enable_SimpleButton.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        resources.ApplyResources(Me.Module_Enable_SimpleButton, "Module_Enable_SimpleButton")
        Me.Module_Enable_SimpleButton.Name = "Module_Enable_SimpleButton"
        Me.Module_Enable_SimpleButton.StyleController = Me.User_Settings_LayoutControl
        '
        'Login_Password_TextEdit
        '
        resources.ApplyResources(Me.Login_Password_TextEdit, "Login_Password_TextEdit")
        Me.Login_Password_TextEdit.Name = "Login_Password_TextEdit"
        Me.Login_Password_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Login_Password_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Login_Password_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Login_Password_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Login_Password_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Login_Password_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Login_Password_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_Password_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_Password_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Login_Password_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Login_Password_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Login_Password_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Login_Password_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Login_Password_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Login_Password_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Login_Password_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Login_Password_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_Password_TextEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        EditorButtonImageOptions2.SvgImage = My.Resources.Resources.show
        EditorButtonImageOptions2.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.Login_Password_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Login_Password_TextEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Login_Password_TextEdit.Properties.Buttons1"), CType(resources.GetObject("Login_Password_TextEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Login_Password_TextEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Login_Password_TextEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Login_Password_TextEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, resources.GetString("Login_Password_TextEdit.Properties.Buttons6"), resources.GetObject("Login_Password_TextEdit.Properties.Buttons7"), CType(resources.GetObject("Login_Password_TextEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Login_Password_TextEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Login_Password_TextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Login_Password_TextEdit.StyleController = Me.User_Settings_LayoutControl
        '
        'Login_Password_Again_TextEdit
        '
        resources.ApplyResources(Me.Login_Password_Again_TextEdit, "Login_Password_Again_TextEdit")
        Me.Login_Password_Again_TextEdit.Name = "Login_Password_Again_TextEdit"
        Me.Login_Password_Again_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Login_Password_Again_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Login_Password_Again_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Login_Password_Again_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Login_Password_Again_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Login_Password_Again_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Login_Password_Again_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_Password_Again_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Login_Password_Again_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Login_Password_Again_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Login_Password_Again_TextEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Login_Password_Again_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Login_Password_Again_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Login_Password_Again_TextEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Login_Password_Again_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Login_Password_Again_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Login_Password_Again_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Login_Password_Again_TextEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        EditorButtonImageOptions3.SvgImage = My.Resources.Resources.show
        EditorButtonImageOptions3.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.Login_Password_Again_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Login_Password_Again_TextEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Login_Password_Again_TextEdit.Properties.Buttons1"), CType(resources.GetObject("Login_Password_Again_TextEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Login_Password_Again_TextEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Login_Password_Again_TextEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Login_Password_Again_TextEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject4, SerializableAppearanceObject5, resources.GetString("Login_Password_Again_TextEdit.Properties.Buttons6"), resources.GetObject("Login_Password_Again_TextEdit.Properties.Buttons7"), CType(resources.GetObject("Login_Password_Again_TextEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Login_Password_Again_TextEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Login_Password_Again_TextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Login_Password_Again_TextEdit.StyleController = Me.User_Settings_LayoutControl
        '
        'Module_Display_SimpleButton
        '
        Me.Module_Display_SimpleButton.Appearance.Font = CType(resources.GetObject("Module_Display_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Module_Display_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Module_Display_SimpleButton.Appearance.Options.UseFont = True
        Me.Module_Display_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Module_Display_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Module_Display_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Module_Display_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Module_Display_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Module_Display_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Module_Display_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Module_Display_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Module_Display_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Module_Display_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Module_Display_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Module_Display_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Module_Display_SimpleButton.AppearancePressed.BackColor = System.Drawing.Color.DimGray
        Me.Module_Display_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Module_Display_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Module_Display_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Module_Display_SimpleButton.AppearancePressed.Options.UseBackColor = True
        Me.Module_Display_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Module_Display_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Module_Display_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Module_Display_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Module_Display_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Module_Display_SimpleButton.ImageOptions.SvgImage = CType(resources.GetObject("Module_Display_SimpleButton.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        resources.ApplyResources(Me.Module_Display_SimpleButton, "Module_Display_SimpleButton")
        Me.Module_Display_SimpleButton.Name = "Module_Display_SimpleButton"
        Me.Module_Display_SimpleButton.StyleController = Me.User_Settings_LayoutControl
        '
        'User_Settings_LayoutControlGroup
        '
        Me.User_Settings_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.User_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.User_Settings_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.User_Type_ComboBoxEdit_LayoutControlItem, Me.Card_No_TextEdit_LayoutControlItem, Me.Login_Name_TextEdit_LayoutControlItem, Me.Login_Password_TextEdit_LayoutControlItem, Me.Login_Password_Again_TextEdit_LayoutControlItem, Me.CN_Name_TextEdit_LayoutControlItem, Me.Module_Enable_SimpleButton_LayoutControlItem, Me.Module_Display_SimpleButton_LayoutControlItem, Me.Cancel_SimpleButton_LayoutControlItem, Me.Confirm_SimpleButton_LayoutControlItem})
        Me.User_Settings_LayoutControlGroup.Name = "User_Settings_LayoutControlGroup"
        Me.User_Settings_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.User_Settings_LayoutControlGroup.Size = New System.Drawing.Size(445, 478)
        Me.User_Settings_LayoutControlGroup.TextVisible = False
        '
        'User_Type_ComboBoxEdit_LayoutControlItem
        '
        Me.User_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("User_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.User_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.User_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.User_Type_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.User_Type_ComboBoxEdit_LayoutControlItem.Control = Me.User_Type_ComboBoxEdit
        Me.User_Type_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 208)
        Me.User_Type_ComboBoxEdit_LayoutControlItem.Name = "User_Type_ComboBoxEdit_LayoutControlItem"
        Me.User_Type_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.User_Type_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(445, 52)
        resources.ApplyResources(Me.User_Type_ComboBoxEdit_LayoutControlItem, "User_Type_ComboBoxEdit_LayoutControlItem")
        Me.User_Type_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.User_Type_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(120, 21)
        Me.User_Type_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Card_No_TextEdit_LayoutControlItem
        '
        Me.Card_No_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Card_No_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Card_No_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Card_No_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Card_No_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Card_No_TextEdit_LayoutControlItem.Control = Me.Card_No_TextEdit
        resources.ApplyResources(Me.Card_No_TextEdit_LayoutControlItem, "Card_No_TextEdit_LayoutControlItem")
        Me.Card_No_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 156)
        Me.Card_No_TextEdit_LayoutControlItem.Name = "Card_No_TextEdit_LayoutControlItem"
        Me.Card_No_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Card_No_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(445, 52)
        Me.Card_No_TextEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Card_No_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(120, 21)
        Me.Card_No_TextEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Login_Name_TextEdit_LayoutControlItem
        '
        Me.Login_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Login_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Login_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Login_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Login_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Login_Name_TextEdit_LayoutControlItem.Control = Me.Login_Name_TextEdit
        Me.Login_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Login_Name_TextEdit_LayoutControlItem.Name = "Login_Name_TextEdit_LayoutControlItem"
        Me.Login_Name_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Login_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(445, 52)
        resources.ApplyResources(Me.Login_Name_TextEdit_LayoutControlItem, "Login_Name_TextEdit_LayoutControlItem")
        Me.Login_Name_TextEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Login_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(120, 21)
        Me.Login_Name_TextEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Login_Password_TextEdit_LayoutControlItem
        '
        Me.Login_Password_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Login_Password_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Login_Password_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Login_Password_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Login_Password_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Login_Password_TextEdit_LayoutControlItem.Control = Me.Login_Password_TextEdit
        resources.ApplyResources(Me.Login_Password_TextEdit_LayoutControlItem, "Login_Password_TextEdit_LayoutControlItem")
        Me.Login_Password_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 52)
        Me.Login_Password_TextEdit_LayoutControlItem.Name = "Login_Password_TextEdit_LayoutControlItem"
        Me.Login_Password_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Login_Password_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(445, 52)
        Me.Login_Password_TextEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Login_Password_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(120, 21)
        Me.Login_Password_TextEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Login_Password_Again_TextEdit_LayoutControlItem
        '
        Me.Login_Password_Again_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Login_Password_Again_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Login_Password_Again_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Login_Password_Again_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Login_Password_Again_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Login_Password_Again_TextEdit_LayoutControlItem.Control = Me.Login_Password_Again_TextEdit
        resources.ApplyResources(Me.Login_Password_Again_TextEdit_LayoutControlItem, "Login_Password_Again_TextEdit_LayoutControlItem")
        Me.Login_Password_Again_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 104)
        Me.Login_Password_Again_TextEdit_LayoutControlItem.Name = "Login_Password_Again_TextEdit_LayoutControlItem"
        Me.Login_Password_Again_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Login_Password_Again_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(445, 52)
        Me.Login_Password_Again_TextEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Login_Password_Again_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(120, 21)
        Me.Login_Password_Again_TextEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'CN_Name_TextEdit_LayoutControlItem
        '
        Me.CN_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("CN_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.CN_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.CN_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.CN_Name_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.CN_Name_TextEdit_LayoutControlItem.Control = Me.CN_Name_TextEdit
        resources.ApplyResources(Me.CN_Name_TextEdit_LayoutControlItem, "CN_Name_TextEdit_LayoutControlItem")
        Me.CN_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 260)
        Me.CN_Name_TextEdit_LayoutControlItem.Name = "CN_Name_TextEdit_LayoutControlItem"
        Me.CN_Name_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.CN_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(445, 52)
        Me.CN_Name_TextEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.CN_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(120, 21)
        Me.CN_Name_TextEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Module_Enable_SimpleButton_LayoutControlItem
        '
        Me.Module_Enable_SimpleButton_LayoutControlItem.Control = Me.Module_Enable_SimpleButton
        Me.Module_Enable_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 362)
        Me.Module_Enable_SimpleButton_LayoutControlItem.Name = "Module_Enable_SimpleButton_LayoutControlItem"
        Me.Module_Enable_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Module_Enable_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(445, 50)
        resources.ApplyResources(Me.Module_Enable_SimpleButton_LayoutControlItem, "Module_Enable_SimpleButton_LayoutControlItem")
        Me.Module_Enable_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Module_Display_SimpleButton_LayoutControlItem
        '
        Me.Module_Display_SimpleButton_LayoutControlItem.Control = Me.Module_Display_SimpleButton
        Me.Module_Display_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 312)
        Me.Module_Display_SimpleButton_LayoutControlItem.Name = "Module_Display_SimpleButton_LayoutControlItem"
        Me.Module_Display_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Module_Display_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(445, 50)
        Me.Module_Display_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Cancel_SimpleButton_LayoutControlItem
        '
        Me.Cancel_SimpleButton_LayoutControlItem.Control = Me.Cancel_SimpleButton
        Me.Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(222, 412)
        Me.Cancel_SimpleButton_LayoutControlItem.Name = "Cancel_SimpleButton_LayoutControlItem"
        Me.Cancel_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 15, 10)
        Me.Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(223, 66)
        Me.Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Confirm_SimpleButton_LayoutControlItem
        '
        Me.Confirm_SimpleButton_LayoutControlItem.Control = Me.Confirm_SimpleButton
        Me.Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 412)
        Me.Confirm_SimpleButton_LayoutControlItem.Name = "Confirm_SimpleButton_LayoutControlItem"
        Me.Confirm_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 15, 10)
        Me.Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(222, 66)
        Me.Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Main_User_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.User_Settings_NavigationFrame)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("Main_User_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Me.LookAndFeel.SkinName = "SKIN_NAME"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "Main_User_Settings"
        CType(Me.User_Settings_NavigationFrame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.User_Settings_NavigationFrame.ResumeLayout(False)
        Me.User_Settings_NavigationPage.ResumeLayout(False)
        CType(Me.User_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.User_Settings_LayoutControl.ResumeLayout(False)
        CType(Me.User_Type_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_No_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CN_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Password_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Password_Again_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.User_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.User_Type_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_No_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Password_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Login_Password_Again_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CN_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Module_Enable_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Module_Display_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Confirm_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
