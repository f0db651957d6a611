Partial Class Tool_Calibration_Data
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tool_Calibration_Data))
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Search_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.DateEdit2 = New DevExpress.XtraEditors.DateEdit()
        Me.DateEdit1 = New DevExpress.XtraEditors.DateEdit()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Export_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.GridControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Search_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Export_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Export_Data_Format_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Export_Data_Format_FlyoutPanel_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Export_Data_Format_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Export_Data_Format_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Export_Data_Format_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.DateEdit2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Search_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Export_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Export_Data_Format_FlyoutPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Export_Data_Format_FlyoutPanel.SuspendLayout()
        CType(Me.Export_Data_Format_FlyoutPanel_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.SuspendLayout()
        CType(Me.Export_Data_Format_Select_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl
        '
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.AllowCustomization = False
        Me.LayoutControl.Controls.Add(Me.Search_SimpleButton)
        Me.LayoutControl.Controls.Add(Me.DateEdit2)
        Me.LayoutControl.Controls.Add(Me.DateEdit1)
        Me.LayoutControl.Controls.Add(Me.GridControl)
        Me.LayoutControl.Controls.Add(Me.Export_SimpleButton)
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(570, 123, 650, 400)
        Me.LayoutControl.Root = Me.Root
        '
        'Search_SimpleButton
        '
        resources.ApplyResources(Me.Search_SimpleButton, "Search_SimpleButton")
        Me.Search_SimpleButton.Name = "Search_SimpleButton"
        Me.Search_SimpleButton.StyleController = Me.LayoutControl
        '
        'DateEdit2
        '
        resources.ApplyResources(Me.DateEdit2, "DateEdit2")
        Me.DateEdit2.Name = "DateEdit2"
        Me.DateEdit2.Properties.Appearance.Font = CType(resources.GetObject("DateEdit2.Properties.Appearance.Font"), System.Drawing.Font)
        Me.DateEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DateEdit2.Properties.Appearance.Options.UseFont = True
        Me.DateEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.DateEdit2.Properties.Appearance.Options.UseTextOptions = True
        Me.DateEdit2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DateEdit2.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.DateEdit2.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DateEdit2.Properties.AppearanceFocused.Font = CType(resources.GetObject("DateEdit2.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.DateEdit2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.DateEdit2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DateEdit2.Properties.AppearanceFocused.Options.UseFont = True
        Me.DateEdit2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DateEdit2.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.DateEdit2.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DateEdit2.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.DateEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("DateEdit2.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.DateEdit2.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[True]
        Me.DateEdit2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("DateEdit2.Properties.CalendarTimeProperties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.DateEdit2.Properties.CalendarTimeProperties.Mask.EditMask = resources.GetString("DateEdit2.Properties.CalendarTimeProperties.Mask.EditMask")
        Me.DateEdit2.Properties.DisplayFormat.FormatString = "yyyy/MM/dd"
        Me.DateEdit2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateEdit2.Properties.EditFormat.FormatString = "yyyy/MM/dd"
        Me.DateEdit2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateEdit2.Properties.Mask.EditMask = resources.GetString("DateEdit2.Properties.Mask.EditMask")
        Me.DateEdit2.StyleController = Me.LayoutControl
        '
        'DateEdit1
        '
        resources.ApplyResources(Me.DateEdit1, "DateEdit1")
        Me.DateEdit1.Name = "DateEdit1"
        Me.DateEdit1.Properties.Appearance.Font = CType(resources.GetObject("DateEdit1.Properties.Appearance.Font"), System.Drawing.Font)
        Me.DateEdit1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DateEdit1.Properties.Appearance.Options.UseFont = True
        Me.DateEdit1.Properties.Appearance.Options.UseForeColor = True
        Me.DateEdit1.Properties.Appearance.Options.UseTextOptions = True
        Me.DateEdit1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DateEdit1.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.DateEdit1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DateEdit1.Properties.AppearanceFocused.Font = CType(resources.GetObject("DateEdit1.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.DateEdit1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.DateEdit1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DateEdit1.Properties.AppearanceFocused.Options.UseFont = True
        Me.DateEdit1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DateEdit1.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.DateEdit1.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DateEdit1.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.DateEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("DateEdit1.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.DateEdit1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("DateEdit1.Properties.CalendarTimeProperties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.DateEdit1.Properties.CalendarTimeProperties.Mask.EditMask = resources.GetString("DateEdit1.Properties.CalendarTimeProperties.Mask.EditMask")
        Me.DateEdit1.Properties.DisplayFormat.FormatString = "yyyy/MM/dd"
        Me.DateEdit1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateEdit1.Properties.EditFormat.FormatString = "yyyy/MM/dd"
        Me.DateEdit1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateEdit1.Properties.Mask.EditMask = resources.GetString("DateEdit1.Properties.Mask.EditMask")
        Me.DateEdit1.StyleController = Me.LayoutControl
        '
        'GridControl
        '
        resources.ApplyResources(Me.GridControl, "GridControl")
        Me.GridControl.EmbeddedNavigator.AccessibleDescription = resources.GetString("resource.AccessibleDescription")
        Me.GridControl.EmbeddedNavigator.AccessibleName = resources.GetString("resource.AccessibleName")
        Me.GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("resource.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.GridControl.EmbeddedNavigator.Anchor = CType(resources.GetObject("resource.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GridControl.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("resource.BackgroundImage"), System.Drawing.Image)
        Me.GridControl.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("resource.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.GridControl.EmbeddedNavigator.ImeMode = CType(resources.GetObject("resource.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GridControl.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("resource.MaximumSize"), System.Drawing.Size)
        Me.GridControl.EmbeddedNavigator.TextLocation = CType(resources.GetObject("resource.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.GridControl.EmbeddedNavigator.ToolTip = resources.GetString("resource.ToolTip")
        Me.GridControl.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("resource.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.GridControl.EmbeddedNavigator.ToolTipTitle = resources.GetString("resource.ToolTipTitle")
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        resources.ApplyResources(Me.GridView, "GridView")
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowIndicator = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = CType(resources.GetObject("GridColumn1.AppearanceCell.Font"), System.Drawing.Font)
        Me.GridColumn1.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceCell.Options.UseForeColor = True
        Me.GridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridColumn1.AppearanceHeader.Font = CType(resources.GetObject("GridColumn1.AppearanceHeader.Font"), System.Drawing.Font)
        Me.GridColumn1.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Options.UseForeColor = True
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.GridColumn1, "GridColumn1")
        Me.GridColumn1.FieldName = resources.GetString("GridColumn1.FieldName")
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.OptionsColumn.AllowMove = False
        Me.GridColumn1.OptionsColumn.AllowSize = False
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = CType(resources.GetObject("GridColumn2.AppearanceCell.Font"), System.Drawing.Font)
        Me.GridColumn2.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceCell.Options.UseForeColor = True
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridColumn2.AppearanceHeader.Font = CType(resources.GetObject("GridColumn2.AppearanceHeader.Font"), System.Drawing.Font)
        Me.GridColumn2.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseForeColor = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.GridColumn2, "GridColumn2")
        Me.GridColumn2.FieldName = resources.GetString("GridColumn2.FieldName")
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        Me.GridColumn2.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn2.OptionsColumn.AllowMove = False
        Me.GridColumn2.OptionsColumn.AllowSize = False
        '
        'Export_SimpleButton
        '
        resources.ApplyResources(Me.Export_SimpleButton, "Export_SimpleButton")
        Me.Export_SimpleButton.Name = "Export_SimpleButton"
        Me.Export_SimpleButton.StyleController = Me.LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.GridControl_LayoutControlItem, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.Search_SimpleButton_LayoutControlItem, Me.Export_SimpleButton_LayoutControlItem})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.Root.Size = New System.Drawing.Size(534, 379)
        Me.Root.TextVisible = False
        '
        'GridControl_LayoutControlItem
        '
        resources.ApplyResources(Me.GridControl_LayoutControlItem, "GridControl_LayoutControlItem")
        Me.GridControl_LayoutControlItem.Control = Me.GridControl
        Me.GridControl_LayoutControlItem.Location = New System.Drawing.Point(0, 98)
        Me.GridControl_LayoutControlItem.Name = "GridControl_LayoutControlItem"
        Me.GridControl_LayoutControlItem.Size = New System.Drawing.Size(524, 271)
        Me.GridControl_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.GridControl_LayoutControlItem.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = CType(resources.GetObject("LayoutControlItem1.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Control = Me.DateEdit1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(262, 98)
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(48, 17)
        Me.LayoutControlItem1.TextToControlDistance = 15
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = CType(resources.GetObject("LayoutControlItem2.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.LayoutControlItem2.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Control = Me.DateEdit2
        Me.LayoutControlItem2.Location = New System.Drawing.Point(262, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(262, 30)
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(48, 17)
        Me.LayoutControlItem2.TextToControlDistance = 15
        '
        'Search_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.Search_SimpleButton_LayoutControlItem, "Search_SimpleButton_LayoutControlItem")
        Me.Search_SimpleButton_LayoutControlItem.Control = Me.Search_SimpleButton
        Me.Search_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(262, 30)
        Me.Search_SimpleButton_LayoutControlItem.Name = "Search_SimpleButton_LayoutControlItem"
        Me.Search_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Search_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(262, 34)
        Me.Search_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Search_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Export_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.Export_SimpleButton_LayoutControlItem, "Export_SimpleButton_LayoutControlItem")
        Me.Export_SimpleButton_LayoutControlItem.Control = Me.Export_SimpleButton
        Me.Export_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(262, 64)
        Me.Export_SimpleButton_LayoutControlItem.Name = "Export_SimpleButton_LayoutControlItem"
        Me.Export_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Export_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(262, 34)
        Me.Export_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Export_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Export_Data_Format_FlyoutPanel
        '
        resources.ApplyResources(Me.Export_Data_Format_FlyoutPanel, "Export_Data_Format_FlyoutPanel")
        Me.Export_Data_Format_FlyoutPanel.Controls.Add(Me.Export_Data_Format_FlyoutPanel_LayoutControl)
        Me.Export_Data_Format_FlyoutPanel.LookAndFeel.SkinName = ""
        Me.Export_Data_Format_FlyoutPanel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Export_Data_Format_FlyoutPanel.Name = "Export_Data_Format_FlyoutPanel"
        Me.Export_Data_Format_FlyoutPanel.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Center
        Me.Export_Data_Format_FlyoutPanel.Options.CloseOnOuterClick = True
        Me.Export_Data_Format_FlyoutPanel.Options.HorzIndent = 32
        Me.Export_Data_Format_FlyoutPanel.OwnerControl = Me
        '
        'Export_Data_Format_FlyoutPanel_LayoutControl
        '
        resources.ApplyResources(Me.Export_Data_Format_FlyoutPanel_LayoutControl, "Export_Data_Format_FlyoutPanel_LayoutControl")
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Controls.Add(Me.Export_Data_Format_Select_ComboBoxEdit)
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Controls.Add(Me.Export_Data_Format_Confirm_SimpleButton)
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Controls.Add(Me.Export_Data_Format_Cancel_SimpleButton)
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.LookAndFeel.SkinName = ""
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Name = "Export_Data_Format_FlyoutPanel_LayoutControl"
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Root = Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup
        '
        'Export_Data_Format_Select_ComboBoxEdit
        '
        resources.ApplyResources(Me.Export_Data_Format_Select_ComboBoxEdit, "Export_Data_Format_Select_ComboBoxEdit")
        Me.Export_Data_Format_Select_ComboBoxEdit.Name = "Export_Data_Format_Select_ComboBoxEdit"
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Export_Data_Format_Select_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Export_Data_Format_Select_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Export_Data_Format_Select_ComboBoxEdit.Properties.Items"), resources.GetString("Export_Data_Format_Select_ComboBoxEdit.Properties.Items1"), resources.GetString("Export_Data_Format_Select_ComboBoxEdit.Properties.Items2"), resources.GetString("Export_Data_Format_Select_ComboBoxEdit.Properties.Items3"), resources.GetString("Export_Data_Format_Select_ComboBoxEdit.Properties.Items4")})
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Export_Data_Format_Select_ComboBoxEdit.StyleController = Me.Export_Data_Format_FlyoutPanel_LayoutControl
        '
        'Export_Data_Format_Confirm_SimpleButton
        '
        resources.ApplyResources(Me.Export_Data_Format_Confirm_SimpleButton, "Export_Data_Format_Confirm_SimpleButton")
        Me.Export_Data_Format_Confirm_SimpleButton.Appearance.Font = CType(resources.GetObject("Export_Data_Format_Confirm_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Export_Data_Format_Confirm_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_Format_Confirm_SimpleButton.Appearance.Options.UseFont = True
        Me.Export_Data_Format_Confirm_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Export_Data_Format_Confirm_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Export_Data_Format_Confirm_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Export_Data_Format_Confirm_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Export_Data_Format_Confirm_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Export_Data_Format_Confirm_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Export_Data_Format_Confirm_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_Format_Confirm_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Export_Data_Format_Confirm_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Export_Data_Format_Confirm_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Export_Data_Format_Confirm_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Export_Data_Format_Confirm_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Export_Data_Format_Confirm_SimpleButton.Name = "Export_Data_Format_Confirm_SimpleButton"
        Me.Export_Data_Format_Confirm_SimpleButton.StyleController = Me.Export_Data_Format_FlyoutPanel_LayoutControl
        '
        'Export_Data_Format_Cancel_SimpleButton
        '
        resources.ApplyResources(Me.Export_Data_Format_Cancel_SimpleButton, "Export_Data_Format_Cancel_SimpleButton")
        Me.Export_Data_Format_Cancel_SimpleButton.Appearance.Font = CType(resources.GetObject("Export_Data_Format_Cancel_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Export_Data_Format_Cancel_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_Format_Cancel_SimpleButton.Appearance.Options.UseFont = True
        Me.Export_Data_Format_Cancel_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Export_Data_Format_Cancel_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Export_Data_Format_Cancel_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Export_Data_Format_Cancel_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Export_Data_Format_Cancel_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Export_Data_Format_Cancel_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Export_Data_Format_Cancel_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_Format_Cancel_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Export_Data_Format_Cancel_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Export_Data_Format_Cancel_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Export_Data_Format_Cancel_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Export_Data_Format_Cancel_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Export_Data_Format_Cancel_SimpleButton.Name = "Export_Data_Format_Cancel_SimpleButton"
        Me.Export_Data_Format_Cancel_SimpleButton.StyleController = Me.Export_Data_Format_FlyoutPanel_LayoutControl
        '
        'Export_Data_Format_FlyoutPanel_LayoutControlGroup
        '
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.GroupBordersVisible = False
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem, Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem, Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem})
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.Name = "Export_Data_Format_FlyoutPanel_LayoutControlGroup"
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.Size = New System.Drawing.Size(290, 159)
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup.TextVisible = False
        '
        'Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem
        '
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem, "Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem")
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Export_Data_Format_Select_ComboBoxEdit
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.Name = "Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem"
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 11)
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(270, 45)
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(130, 25)
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 15
        '
        'Export_Data_Format_Confirm_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem, "Export_Data_Format_Confirm_SimpleButton_LayoutControlItem")
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.Control = Me.Export_Data_Format_Confirm_SimpleButton
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 45)
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.Name = "Export_Data_Format_Confirm_SimpleButton_LayoutControlItem"
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 11)
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(270, 43)
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Export_Data_Format_Cancel_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem, "Export_Data_Format_Cancel_SimpleButton_LayoutControlItem")
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.Control = Me.Export_Data_Format_Cancel_SimpleButton
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 88)
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.Name = "Export_Data_Format_Cancel_SimpleButton_LayoutControlItem"
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 11)
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(270, 51)
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Tool_Calibration_Data
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Export_Data_Format_FlyoutPanel)
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = My.Resources.App_Icon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tool_Calibration_Data"
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.DateEdit2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Search_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Export_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Export_Data_Format_FlyoutPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Export_Data_Format_FlyoutPanel.ResumeLayout(False)
        CType(Me.Export_Data_Format_FlyoutPanel_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.ResumeLayout(False)
        CType(Me.Export_Data_Format_Select_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
