Partial Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Wizard))
        Me.WizardControl = New DevExpress.XtraWizard.WizardControl()
        Me.Welcome_WizardPage = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.Welcome_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Welcome_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.Welcome_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Welcome_PictureEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Welcome_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Administrator_Data_WizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.Administrator_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Administrator_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Administrator_Password_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Administrator_Data_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.Administrator_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Administrator_Name_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Administrator_Password_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Administrator_Data_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CompletionWizardPage = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.Completion_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Completion_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.Completion_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Completion_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Completion_SimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.Operator_Data_WizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.Operator_Data_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Operator_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Operator_Password_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Operator_Data_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.Operator_Data_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Operator_Name_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Operator_Password_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Operator_Data_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.WizardControl,System.ComponentModel.ISupportInitialize).BeginInit
        Me.WizardControl.SuspendLayout
        Me.Welcome_WizardPage.SuspendLayout
        CType(Me.Welcome_LayoutControl,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Welcome_LayoutControl.SuspendLayout
        CType(Me.Welcome_PictureEdit.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Welcome_LayoutControlGroup,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Welcome_PictureEdit_LayoutControlItem,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Welcome_SimpleLabelItem,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Administrator_Data_WizardPage.SuspendLayout
        CType(Me.Administrator_Data_LayoutControl,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Administrator_Data_LayoutControl.SuspendLayout
        CType(Me.Administrator_Name_TextEdit.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Administrator_Password_TextEdit.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Administrator_Data_PictureEdit.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Administrator_Data_LayoutControlGroup,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Administrator_Name_LayoutControlItem,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Administrator_Password_LayoutControlItem,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Administrator_Data_LayoutControlItem,System.ComponentModel.ISupportInitialize).BeginInit
        Me.CompletionWizardPage.SuspendLayout
        CType(Me.Completion_LayoutControl,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Completion_LayoutControl.SuspendLayout
        CType(Me.Completion_PictureEdit.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Completion_LayoutControlGroup,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Completion_LayoutControlItem,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Completion_SimpleLabelItem,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Operator_Data_WizardPage.SuspendLayout
        CType(Me.Operator_Data_LayoutControl,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Operator_Data_LayoutControl.SuspendLayout
        CType(Me.Operator_Name_TextEdit.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Operator_Password_TextEdit.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Operator_Data_PictureEdit.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Operator_Data_LayoutControlGroup,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Operator_Name_LayoutControlItem,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Operator_Password_LayoutControlItem,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem5,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem6,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Operator_Data_LayoutControlItem,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'WizardControl
        '
        Me.WizardControl.Appearance.AeroWizardTitle.BackColor = System.Drawing.Color.Transparent
        Me.WizardControl.Appearance.AeroWizardTitle.Font = CType(resources.GetObject("WizardControl.Appearance.AeroWizardTitle.Font"),System.Drawing.Font)
        Me.WizardControl.Appearance.AeroWizardTitle.ForeColor = System.Drawing.Color.Navy
        Me.WizardControl.Appearance.AeroWizardTitle.Options.UseBorderColor = true
        Me.WizardControl.Appearance.AeroWizardTitle.Options.UseFont = true
        Me.WizardControl.Appearance.AeroWizardTitle.Options.UseForeColor = true
        Me.WizardControl.Appearance.ExteriorPage.BackColor = System.Drawing.Color.Transparent
        Me.WizardControl.Appearance.ExteriorPage.Options.UseBackColor = true
        Me.WizardControl.Appearance.Page.BackColor = System.Drawing.Color.Transparent
        Me.WizardControl.Appearance.Page.Options.UseBackColor = true
        Me.WizardControl.Appearance.PageTitle.BackColor = System.Drawing.Color.Transparent
        Me.WizardControl.Appearance.PageTitle.Font = CType(resources.GetObject("WizardControl.Appearance.PageTitle.Font"),System.Drawing.Font)
        Me.WizardControl.Appearance.PageTitle.Options.UseBorderColor = true
        Me.WizardControl.Appearance.PageTitle.Options.UseFont = true
        resources.ApplyResources(Me.WizardControl, "WizardControl")
        Me.WizardControl.Controls.Add(Me.Welcome_WizardPage)
        Me.WizardControl.Controls.Add(Me.Administrator_Data_WizardPage)
        Me.WizardControl.Controls.Add(Me.CompletionWizardPage)
        Me.WizardControl.Controls.Add(Me.Operator_Data_WizardPage)
        Me.WizardControl.AllowTransparentPages = true
        Me.WizardControl.LookAndFeel.SkinName = "DevExpress Style"
        Me.WizardControl.LookAndFeel.UseDefaultLookAndFeel = false
        Me.WizardControl.Name = "WizardControl"
        Me.WizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.Welcome_WizardPage, Me.Administrator_Data_WizardPage, Me.Operator_Data_WizardPage, Me.CompletionWizardPage})
        Me.WizardControl.WizardStyle = DevExpress.XtraWizard.WizardStyle.WizardAero
        '
        'Welcome_WizardPage
        '
        Me.Welcome_WizardPage.Controls.Add(Me.Welcome_LayoutControl)
        Me.Welcome_WizardPage.Name = "Welcome_WizardPage"
        resources.ApplyResources(Me.Welcome_WizardPage, "Welcome_WizardPage")
        '
        'Welcome_LayoutControl
        '
        Me.Welcome_LayoutControl.BackColor = System.Drawing.Color.Transparent
        Me.Welcome_LayoutControl.Controls.Add(Me.Welcome_PictureEdit)
        resources.ApplyResources(Me.Welcome_LayoutControl, "Welcome_LayoutControl")
        Me.Welcome_LayoutControl.Name = "Welcome_LayoutControl"
        Me.Welcome_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(618, 54, 450, 400))
        Me.Welcome_LayoutControl.Root = Me.Welcome_LayoutControlGroup
        '
        'Welcome_PictureEdit
        '
        Me.Welcome_PictureEdit.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Welcome_PictureEdit, "Welcome_PictureEdit")
        Me.Welcome_PictureEdit.Name = "Welcome_PictureEdit"
        Me.Welcome_PictureEdit.Properties.AllowFocused = false
        Me.Welcome_PictureEdit.Properties.AllowScrollOnMouseWheel = DevExpress.Utils.DefaultBoolean.[False]
        Me.Welcome_PictureEdit.Properties.AllowZoom = DevExpress.Utils.DefaultBoolean.[False]
        Me.Welcome_PictureEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Welcome_PictureEdit.Properties.PictureAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.Welcome_PictureEdit.Properties.ReadOnly = true
        Me.Welcome_PictureEdit.Properties.ShowMenu = false
        Me.Welcome_PictureEdit.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[False]
        Me.Welcome_PictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.Welcome_PictureEdit.StyleController = Me.Welcome_LayoutControl
        '
        'Welcome_LayoutControlGroup
        '
        Me.Welcome_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Welcome_LayoutControlGroup.GroupBordersVisible = false
        Me.Welcome_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Welcome_PictureEdit_LayoutControlItem, Me.Welcome_SimpleLabelItem})
        Me.Welcome_LayoutControlGroup.Name = "Welcome_LayoutControlGroup"
        Me.Welcome_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Welcome_LayoutControlGroup.Size = New System.Drawing.Size(649, 290)
        Me.Welcome_LayoutControlGroup.TextVisible = false
        '
        'Welcome_PictureEdit_LayoutControlItem
        '
        Me.Welcome_PictureEdit_LayoutControlItem.Control = Me.Welcome_PictureEdit
        Me.Welcome_PictureEdit_LayoutControlItem.Location = New System.Drawing.Point(432, 0)
        Me.Welcome_PictureEdit_LayoutControlItem.Name = "Welcome_PictureEdit_LayoutControlItem"
        Me.Welcome_PictureEdit_LayoutControlItem.Size = New System.Drawing.Size(217, 290)
        Me.Welcome_PictureEdit_LayoutControlItem.TextVisible = false
        '
        'Welcome_SimpleLabelItem
        '
        Me.Welcome_SimpleLabelItem.AppearanceItemCaption.Font = CType(resources.GetObject("Welcome_SimpleLabelItem.AppearanceItemCaption.Font"),System.Drawing.Font)
        Me.Welcome_SimpleLabelItem.AppearanceItemCaption.Options.UseFont = true
        Me.Welcome_SimpleLabelItem.Location = New System.Drawing.Point(0, 0)
        Me.Welcome_SimpleLabelItem.Name = "Welcome_SimpleLabelItem"
        Me.Welcome_SimpleLabelItem.Size = New System.Drawing.Size(432, 290)
        resources.ApplyResources(Me.Welcome_SimpleLabelItem, "Welcome_SimpleLabelItem")
        Me.Welcome_SimpleLabelItem.TextSize = New System.Drawing.Size(304, 21)
        '
        'Administrator_Data_WizardPage
        '
        Me.Administrator_Data_WizardPage.AllowBack = false
        Me.Administrator_Data_WizardPage.Controls.Add(Me.Administrator_Data_LayoutControl)
        Me.Administrator_Data_WizardPage.Name = "Administrator_Data_WizardPage"
        resources.ApplyResources(Me.Administrator_Data_WizardPage, "Administrator_Data_WizardPage")
        '
        'Administrator_Data_LayoutControl
        '
        Me.Administrator_Data_LayoutControl.AllowCustomization = false
        Me.Administrator_Data_LayoutControl.BackColor = System.Drawing.Color.Transparent
        Me.Administrator_Data_LayoutControl.Controls.Add(Me.Administrator_Name_TextEdit)
        Me.Administrator_Data_LayoutControl.Controls.Add(Me.Administrator_Password_TextEdit)
        Me.Administrator_Data_LayoutControl.Controls.Add(Me.Administrator_Data_PictureEdit)
        resources.ApplyResources(Me.Administrator_Data_LayoutControl, "Administrator_Data_LayoutControl")
        Me.Administrator_Data_LayoutControl.Name = "Administrator_Data_LayoutControl"
        Me.Administrator_Data_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(618, 54, 450, 400))
        Me.Administrator_Data_LayoutControl.Root = Me.Administrator_Data_LayoutControlGroup
        '
        'Administrator_Name_TextEdit
        '
        resources.ApplyResources(Me.Administrator_Name_TextEdit, "Administrator_Name_TextEdit")
        Me.Administrator_Name_TextEdit.Name = "Administrator_Name_TextEdit"
        Me.Administrator_Name_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Administrator_Name_TextEdit.Properties.Appearance.Font"),System.Drawing.Font)
        Me.Administrator_Name_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Administrator_Name_TextEdit.Properties.Appearance.Options.UseFont = true
        Me.Administrator_Name_TextEdit.Properties.Appearance.Options.UseForeColor = true
        Me.Administrator_Name_TextEdit.Properties.Appearance.Options.UseTextOptions = true
        Me.Administrator_Name_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Administrator_Name_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Administrator_Name_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Administrator_Name_TextEdit.Properties.AppearanceFocused.Font"),System.Drawing.Font)
        Me.Administrator_Name_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Administrator_Name_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.Administrator_Name_TextEdit.Properties.AppearanceFocused.Options.UseFont = true
        Me.Administrator_Name_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.Administrator_Name_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = true
        Me.Administrator_Name_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Administrator_Name_TextEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.Administrator_Name_TextEdit.StyleController = Me.Administrator_Data_LayoutControl
        '
        'Administrator_Password_TextEdit
        '
        resources.ApplyResources(Me.Administrator_Password_TextEdit, "Administrator_Password_TextEdit")
        Me.Administrator_Password_TextEdit.Name = "Administrator_Password_TextEdit"
        Me.Administrator_Password_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Administrator_Password_TextEdit.Properties.Appearance.Font"),System.Drawing.Font)
        Me.Administrator_Password_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Administrator_Password_TextEdit.Properties.Appearance.Options.UseFont = true
        Me.Administrator_Password_TextEdit.Properties.Appearance.Options.UseForeColor = true
        Me.Administrator_Password_TextEdit.Properties.Appearance.Options.UseTextOptions = true
        Me.Administrator_Password_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Administrator_Password_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Administrator_Password_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Administrator_Password_TextEdit.Properties.AppearanceFocused.Font"),System.Drawing.Font)
        Me.Administrator_Password_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Administrator_Password_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.Administrator_Password_TextEdit.Properties.AppearanceFocused.Options.UseFont = true
        Me.Administrator_Password_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.Administrator_Password_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = true
        Me.Administrator_Password_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Administrator_Password_TextEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.Administrator_Password_TextEdit.StyleController = Me.Administrator_Data_LayoutControl
        '
        'Administrator_Data_PictureEdit
        '
        Me.Administrator_Data_PictureEdit.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Administrator_Data_PictureEdit, "Administrator_Data_PictureEdit")
        Me.Administrator_Data_PictureEdit.Name = "Administrator_Data_PictureEdit"
        Me.Administrator_Data_PictureEdit.Properties.AllowFocused = false
        Me.Administrator_Data_PictureEdit.Properties.AllowScrollOnMouseWheel = DevExpress.Utils.DefaultBoolean.[False]
        Me.Administrator_Data_PictureEdit.Properties.AllowZoom = DevExpress.Utils.DefaultBoolean.[False]
        Me.Administrator_Data_PictureEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Administrator_Data_PictureEdit.Properties.ReadOnly = true
        Me.Administrator_Data_PictureEdit.Properties.ShowMenu = false
        Me.Administrator_Data_PictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.Administrator_Data_PictureEdit.StyleController = Me.Administrator_Data_LayoutControl
        '
        'Administrator_Data_LayoutControlGroup
        '
        Me.Administrator_Data_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Administrator_Data_LayoutControlGroup.GroupBordersVisible = false
        Me.Administrator_Data_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Administrator_Name_LayoutControlItem, Me.Administrator_Password_LayoutControlItem, Me.EmptySpaceItem3, Me.EmptySpaceItem2, Me.Administrator_Data_LayoutControlItem})
        Me.Administrator_Data_LayoutControlGroup.Name = "Administrator_Data_LayoutControlGroup"
        Me.Administrator_Data_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Administrator_Data_LayoutControlGroup.Size = New System.Drawing.Size(649, 290)
        Me.Administrator_Data_LayoutControlGroup.TextVisible = false
        '
        'Administrator_Name_LayoutControlItem
        '
        Me.Administrator_Name_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Administrator_Name_LayoutControlItem.AppearanceItemCaption.Font"),System.Drawing.Font)
        Me.Administrator_Name_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Administrator_Name_LayoutControlItem.AppearanceItemCaption.Options.UseFont = true
        Me.Administrator_Name_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = true
        Me.Administrator_Name_LayoutControlItem.Control = Me.Administrator_Name_TextEdit
        Me.Administrator_Name_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Administrator_Name_LayoutControlItem.Name = "Administrator_Name_LayoutControlItem"
        Me.Administrator_Name_LayoutControlItem.Size = New System.Drawing.Size(432, 72)
        resources.ApplyResources(Me.Administrator_Name_LayoutControlItem, "Administrator_Name_LayoutControlItem")
        Me.Administrator_Name_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.Administrator_Name_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Administrator_Name_LayoutControlItem.TextSize = New System.Drawing.Size(140, 20)
        Me.Administrator_Name_LayoutControlItem.TextToControlDistance = 20
        '
        'Administrator_Password_LayoutControlItem
        '
        Me.Administrator_Password_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Administrator_Password_LayoutControlItem.AppearanceItemCaption.Font"),System.Drawing.Font)
        Me.Administrator_Password_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Administrator_Password_LayoutControlItem.AppearanceItemCaption.Options.UseFont = true
        Me.Administrator_Password_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = true
        Me.Administrator_Password_LayoutControlItem.Control = Me.Administrator_Password_TextEdit
        Me.Administrator_Password_LayoutControlItem.Location = New System.Drawing.Point(0, 118)
        Me.Administrator_Password_LayoutControlItem.Name = "Administrator_Password_LayoutControlItem"
        Me.Administrator_Password_LayoutControlItem.Size = New System.Drawing.Size(432, 72)
        resources.ApplyResources(Me.Administrator_Password_LayoutControlItem, "Administrator_Password_LayoutControlItem")
        Me.Administrator_Password_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.Administrator_Password_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Administrator_Password_LayoutControlItem.TextSize = New System.Drawing.Size(126, 20)
        Me.Administrator_Password_LayoutControlItem.TextToControlDistance = 20
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 190)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(432, 100)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(432, 46)
        '
        'Administrator_Data_LayoutControlItem
        '
        Me.Administrator_Data_LayoutControlItem.Control = Me.Administrator_Data_PictureEdit
        Me.Administrator_Data_LayoutControlItem.Location = New System.Drawing.Point(432, 0)
        Me.Administrator_Data_LayoutControlItem.Name = "Administrator_Data_LayoutControlItem"
        Me.Administrator_Data_LayoutControlItem.Size = New System.Drawing.Size(217, 290)
        Me.Administrator_Data_LayoutControlItem.TextVisible = false
        '
        'CompletionWizardPage
        '
        Me.CompletionWizardPage.Controls.Add(Me.Completion_LayoutControl)
        Me.CompletionWizardPage.Name = "CompletionWizardPage"
        resources.ApplyResources(Me.CompletionWizardPage, "CompletionWizardPage")
        '
        'Completion_LayoutControl
        '
        Me.Completion_LayoutControl.AllowCustomization = false
        Me.Completion_LayoutControl.BackColor = System.Drawing.Color.Transparent
        Me.Completion_LayoutControl.Controls.Add(Me.Completion_PictureEdit)
        resources.ApplyResources(Me.Completion_LayoutControl, "Completion_LayoutControl")
        Me.Completion_LayoutControl.Name = "Completion_LayoutControl"
        Me.Completion_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(618, 54, 450, 400))
        Me.Completion_LayoutControl.Root = Me.Completion_LayoutControlGroup
        '
        'Completion_PictureEdit
        '
        Me.Completion_PictureEdit.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Completion_PictureEdit, "Completion_PictureEdit")
        Me.Completion_PictureEdit.Name = "Completion_PictureEdit"
        Me.Completion_PictureEdit.Properties.AllowFocused = false
        Me.Completion_PictureEdit.Properties.AllowScrollOnMouseWheel = DevExpress.Utils.DefaultBoolean.[False]
        Me.Completion_PictureEdit.Properties.AllowZoom = DevExpress.Utils.DefaultBoolean.[False]
        Me.Completion_PictureEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Completion_PictureEdit.Properties.PictureAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.Completion_PictureEdit.Properties.ReadOnly = true
        Me.Completion_PictureEdit.Properties.ShowMenu = false
        Me.Completion_PictureEdit.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[False]
        Me.Completion_PictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.Completion_PictureEdit.StyleController = Me.Completion_LayoutControl
        '
        'Completion_LayoutControlGroup
        '
        Me.Completion_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Completion_LayoutControlGroup.GroupBordersVisible = false
        Me.Completion_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Completion_LayoutControlItem, Me.Completion_SimpleLabelItem})
        Me.Completion_LayoutControlGroup.Name = "Completion_LayoutControlGroup"
        Me.Completion_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Completion_LayoutControlGroup.Size = New System.Drawing.Size(649, 290)
        Me.Completion_LayoutControlGroup.TextVisible = false
        '
        'Completion_LayoutControlItem
        '
        Me.Completion_LayoutControlItem.Control = Me.Completion_PictureEdit
        Me.Completion_LayoutControlItem.Location = New System.Drawing.Point(432, 0)
        Me.Completion_LayoutControlItem.Name = "Completion_LayoutControlItem"
        Me.Completion_LayoutControlItem.Size = New System.Drawing.Size(217, 290)
        Me.Completion_LayoutControlItem.TextVisible = false
        '
        'Completion_SimpleLabelItem
        '
        Me.Completion_SimpleLabelItem.AppearanceItemCaption.Font = CType(resources.GetObject("Completion_SimpleLabelItem.AppearanceItemCaption.Font"),System.Drawing.Font)
        Me.Completion_SimpleLabelItem.AppearanceItemCaption.Options.UseFont = true
        Me.Completion_SimpleLabelItem.AppearanceItemCaption.Options.UseTextOptions = true
        Me.Completion_SimpleLabelItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Completion_SimpleLabelItem.Location = New System.Drawing.Point(0, 0)
        Me.Completion_SimpleLabelItem.Name = "Completion_SimpleLabelItem"
        Me.Completion_SimpleLabelItem.Size = New System.Drawing.Size(432, 290)
        resources.ApplyResources(Me.Completion_SimpleLabelItem, "Completion_SimpleLabelItem")
        Me.Completion_SimpleLabelItem.TextSize = New System.Drawing.Size(80, 27)
        '
        'Operator_Data_WizardPage
        '
        Me.Operator_Data_WizardPage.AllowBack = false
        Me.Operator_Data_WizardPage.Controls.Add(Me.Operator_Data_LayoutControl)
        Me.Operator_Data_WizardPage.Name = "Operator_Data_WizardPage"
        resources.ApplyResources(Me.Operator_Data_WizardPage, "Operator_Data_WizardPage")
        '
        'Operator_Data_LayoutControl
        '
        Me.Operator_Data_LayoutControl.AllowCustomization = false
        Me.Operator_Data_LayoutControl.BackColor = System.Drawing.Color.Transparent
        Me.Operator_Data_LayoutControl.Controls.Add(Me.Operator_Name_TextEdit)
        Me.Operator_Data_LayoutControl.Controls.Add(Me.Operator_Password_TextEdit)
        Me.Operator_Data_LayoutControl.Controls.Add(Me.Operator_Data_PictureEdit)
        resources.ApplyResources(Me.Operator_Data_LayoutControl, "Operator_Data_LayoutControl")
        Me.Operator_Data_LayoutControl.Name = "Operator_Data_LayoutControl"
        Me.Operator_Data_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(618, 54, 450, 400))
        Me.Operator_Data_LayoutControl.Root = Me.Operator_Data_LayoutControlGroup
        '
        'Operator_Name_TextEdit
        '
        resources.ApplyResources(Me.Operator_Name_TextEdit, "Operator_Name_TextEdit")
        Me.Operator_Name_TextEdit.Name = "Operator_Name_TextEdit"
        Me.Operator_Name_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Operator_Name_TextEdit.Properties.Appearance.Font"),System.Drawing.Font)
        Me.Operator_Name_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Operator_Name_TextEdit.Properties.Appearance.Options.UseFont = true
        Me.Operator_Name_TextEdit.Properties.Appearance.Options.UseForeColor = true
        Me.Operator_Name_TextEdit.Properties.Appearance.Options.UseTextOptions = true
        Me.Operator_Name_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Operator_Name_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Operator_Name_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Operator_Name_TextEdit.Properties.AppearanceFocused.Font"),System.Drawing.Font)
        Me.Operator_Name_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Operator_Name_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.Operator_Name_TextEdit.Properties.AppearanceFocused.Options.UseFont = true
        Me.Operator_Name_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.Operator_Name_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = true
        Me.Operator_Name_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Operator_Name_TextEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.Operator_Name_TextEdit.StyleController = Me.Operator_Data_LayoutControl
        '
        'Operator_Password_TextEdit
        '
        resources.ApplyResources(Me.Operator_Password_TextEdit, "Operator_Password_TextEdit")
        Me.Operator_Password_TextEdit.Name = "Operator_Password_TextEdit"
        Me.Operator_Password_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Operator_Password_TextEdit.Properties.Appearance.Font"),System.Drawing.Font)
        Me.Operator_Password_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Operator_Password_TextEdit.Properties.Appearance.Options.UseFont = true
        Me.Operator_Password_TextEdit.Properties.Appearance.Options.UseForeColor = true
        Me.Operator_Password_TextEdit.Properties.Appearance.Options.UseTextOptions = true
        Me.Operator_Password_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Operator_Password_TextEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Operator_Password_TextEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Operator_Password_TextEdit.Properties.AppearanceFocused.Font"),System.Drawing.Font)
        Me.Operator_Password_TextEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Operator_Password_TextEdit.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.Operator_Password_TextEdit.Properties.AppearanceFocused.Options.UseFont = true
        Me.Operator_Password_TextEdit.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.Operator_Password_TextEdit.Properties.AppearanceFocused.Options.UseTextOptions = true
        Me.Operator_Password_TextEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Operator_Password_TextEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.Operator_Password_TextEdit.StyleController = Me.Operator_Data_LayoutControl
        '
        'Operator_Data_PictureEdit
        '
        Me.Operator_Data_PictureEdit.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Operator_Data_PictureEdit, "Operator_Data_PictureEdit")
        Me.Operator_Data_PictureEdit.Name = "Operator_Data_PictureEdit"
        Me.Operator_Data_PictureEdit.Properties.AllowFocused = false
        Me.Operator_Data_PictureEdit.Properties.AllowScrollOnMouseWheel = DevExpress.Utils.DefaultBoolean.[False]
        Me.Operator_Data_PictureEdit.Properties.AllowZoom = DevExpress.Utils.DefaultBoolean.[False]
        Me.Operator_Data_PictureEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Operator_Data_PictureEdit.Properties.ReadOnly = true
        Me.Operator_Data_PictureEdit.Properties.ShowMenu = false
        Me.Operator_Data_PictureEdit.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[False]
        Me.Operator_Data_PictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.Operator_Data_PictureEdit.StyleController = Me.Operator_Data_LayoutControl
        '
        'Operator_Data_LayoutControlGroup
        '
        Me.Operator_Data_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Operator_Data_LayoutControlGroup.GroupBordersVisible = false
        Me.Operator_Data_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Operator_Name_LayoutControlItem, Me.Operator_Password_LayoutControlItem, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.Operator_Data_LayoutControlItem})
        Me.Operator_Data_LayoutControlGroup.Name = "Operator_Data_LayoutControlGroup"
        Me.Operator_Data_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Operator_Data_LayoutControlGroup.Size = New System.Drawing.Size(649, 290)
        Me.Operator_Data_LayoutControlGroup.TextVisible = false
        '
        'Operator_Name_LayoutControlItem
        '
        Me.Operator_Name_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Operator_Name_LayoutControlItem.AppearanceItemCaption.Font"),System.Drawing.Font)
        Me.Operator_Name_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Operator_Name_LayoutControlItem.AppearanceItemCaption.Options.UseFont = true
        Me.Operator_Name_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = true
        Me.Operator_Name_LayoutControlItem.Control = Me.Operator_Name_TextEdit
        Me.Operator_Name_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Operator_Name_LayoutControlItem.Name = "Operator_Name_LayoutControlItem"
        Me.Operator_Name_LayoutControlItem.Size = New System.Drawing.Size(432, 72)
        resources.ApplyResources(Me.Operator_Name_LayoutControlItem, "Operator_Name_LayoutControlItem")
        Me.Operator_Name_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.Operator_Name_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Operator_Name_LayoutControlItem.TextSize = New System.Drawing.Size(140, 20)
        Me.Operator_Name_LayoutControlItem.TextToControlDistance = 20
        '
        'Operator_Password_LayoutControlItem
        '
        Me.Operator_Password_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Operator_Password_LayoutControlItem.AppearanceItemCaption.Font"),System.Drawing.Font)
        Me.Operator_Password_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Operator_Password_LayoutControlItem.AppearanceItemCaption.Options.UseFont = true
        Me.Operator_Password_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = true
        Me.Operator_Password_LayoutControlItem.Control = Me.Operator_Password_TextEdit
        Me.Operator_Password_LayoutControlItem.Location = New System.Drawing.Point(0, 118)
        Me.Operator_Password_LayoutControlItem.Name = "Operator_Password_LayoutControlItem"
        Me.Operator_Password_LayoutControlItem.Size = New System.Drawing.Size(432, 72)
        resources.ApplyResources(Me.Operator_Password_LayoutControlItem, "Operator_Password_LayoutControlItem")
        Me.Operator_Password_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.Operator_Password_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Operator_Password_LayoutControlItem.TextSize = New System.Drawing.Size(126, 20)
        Me.Operator_Password_LayoutControlItem.TextToControlDistance = 20
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 190)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(432, 100)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(432, 46)
        '
        'Operator_Data_LayoutControlItem
        '
        Me.Operator_Data_LayoutControlItem.Control = Me.Operator_Data_PictureEdit
        Me.Operator_Data_LayoutControlItem.Location = New System.Drawing.Point(432, 0)
        Me.Operator_Data_LayoutControlItem.Name = "Operator_Data_LayoutControlItem"
        Me.Operator_Data_LayoutControlItem.Size = New System.Drawing.Size(217, 290)
        Me.Operator_Data_LayoutControlItem.TextVisible = false
        '
        'Wizard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WizardControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("$this.IconOptions.Icon"),System.Drawing.Icon)
        Me.LookAndFeel.UseDefaultLookAndFeel = false
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "Wizard"
        CType(Me.WizardControl,System.ComponentModel.ISupportInitialize).EndInit
        Me.WizardControl.ResumeLayout(false)
        Me.Welcome_WizardPage.ResumeLayout(false)
        CType(Me.Welcome_LayoutControl,System.ComponentModel.ISupportInitialize).EndInit
        Me.Welcome_LayoutControl.ResumeLayout(false)
        CType(Me.Welcome_PictureEdit.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Welcome_LayoutControlGroup,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Welcome_PictureEdit_LayoutControlItem,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Welcome_SimpleLabelItem,System.ComponentModel.ISupportInitialize).EndInit
        Me.Administrator_Data_WizardPage.ResumeLayout(false)
        CType(Me.Administrator_Data_LayoutControl,System.ComponentModel.ISupportInitialize).EndInit
        Me.Administrator_Data_LayoutControl.ResumeLayout(false)
        CType(Me.Administrator_Name_TextEdit.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Administrator_Password_TextEdit.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Administrator_Data_PictureEdit.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Administrator_Data_LayoutControlGroup,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Administrator_Name_LayoutControlItem,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Administrator_Password_LayoutControlItem,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Administrator_Data_LayoutControlItem,System.ComponentModel.ISupportInitialize).EndInit
        Me.CompletionWizardPage.ResumeLayout(false)
        CType(Me.Completion_LayoutControl,System.ComponentModel.ISupportInitialize).EndInit
        Me.Completion_LayoutControl.ResumeLayout(false)
        CType(Me.Completion_PictureEdit.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Completion_LayoutControlGroup,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Completion_LayoutControlItem,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Completion_SimpleLabelItem,System.ComponentModel.ISupportInitialize).EndInit
        Me.Operator_Data_WizardPage.ResumeLayout(false)
        CType(Me.Operator_Data_LayoutControl,System.ComponentModel.ISupportInitialize).EndInit
        Me.Operator_Data_LayoutControl.ResumeLayout(false)
        CType(Me.Operator_Name_TextEdit.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Operator_Password_TextEdit.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Operator_Data_PictureEdit.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Operator_Data_LayoutControlGroup,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Operator_Name_LayoutControlItem,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Operator_Password_LayoutControlItem,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem5,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem6,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Operator_Data_LayoutControlItem,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents WizardControl As DevExpress.XtraWizard.WizardControl
    Friend WithEvents Welcome_WizardPage As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents Administrator_Data_WizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents Operator_Data_WizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionWizardPage As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents Welcome_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Welcome_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Welcome_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Welcome_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Welcome_PictureEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Administrator_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Administrator_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Administrator_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Administrator_Password_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Administrator_Data_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Administrator_Name_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Administrator_Password_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Administrator_Data_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Operator_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Operator_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Operator_Data_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Operator_Password_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Operator_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Operator_Name_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Operator_Password_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Operator_Data_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Completion_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Completion_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Completion_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Completion_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Completion_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
End Class
