Partial Class ASD_Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: 下列程序為 Windows Form 設計工具所需的.
    '可以使用 Windows Form 設計工具進行修改.
    '請不要使用程式碼編輯器進行修改.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ASD_Statistics))
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.ASD_Detail_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Channel_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Total_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Auto_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Manual_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NG_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ASD_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.ASD_Overview_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Datetime_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Device_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.Export_Data_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Print_Data_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Show_Keyboard_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Start_Search_BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.Normal_RibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Export_Data_Format_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Export_Data_Format_FlyoutPanel_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Export_Data_Format_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Export_Data_Format_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Export_Data_Format_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Export_Data_Format_FlyoutPanel_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Export_Data_Format_Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Export_Data_Format_Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.ASD_Detail_GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_Overview_GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'ASD_Detail_GridView
        '
        resources.ApplyResources(Me.ASD_Detail_GridView, "ASD_Detail_GridView")
        Me.ASD_Detail_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Channel_GridColumn, Me.Total_GridColumn, Me.Auto_GridColumn, Me.Manual_GridColumn, Me.NG_GridColumn, Me.GridColumn1, Me.GridColumn2})
        Me.ASD_Detail_GridView.GridControl = Me.ASD_GridControl
        Me.ASD_Detail_GridView.Name = "ASD_Detail_GridView"
        Me.ASD_Detail_GridView.OptionsView.ShowGroupPanel = False
        Me.ASD_Detail_GridView.OptionsView.ShowIndicator = False
        Me.ASD_Detail_GridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.Channel_GridColumn, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'Channel_GridColumn
        '
        Me.Channel_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Channel_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Channel_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Channel_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Channel_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Channel_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Channel_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Channel_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Channel_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Channel_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Channel_GridColumn, "Channel_GridColumn")
        Me.Channel_GridColumn.FieldName = ""
        Me.Channel_GridColumn.Name = "Channel_GridColumn"
        Me.Channel_GridColumn.OptionsColumn.AllowEdit = False
        Me.Channel_GridColumn.OptionsColumn.AllowMove = False
        Me.Channel_GridColumn.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.Channel_GridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem()})
        '
        'Total_GridColumn
        '
        Me.Total_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Total_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Total_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Total_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Total_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Total_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Total_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Total_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Total_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Total_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Total_GridColumn, "Total_GridColumn")
        Me.Total_GridColumn.FieldName = ""
        Me.Total_GridColumn.Name = "Total_GridColumn"
        Me.Total_GridColumn.OptionsColumn.AllowEdit = False
        Me.Total_GridColumn.OptionsColumn.AllowMove = False
        Me.Total_GridColumn.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        '
        'Auto_GridColumn
        '
        Me.Auto_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Auto_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Auto_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Auto_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Auto_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Auto_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Auto_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Auto_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Auto_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Auto_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Auto_GridColumn, "Auto_GridColumn")
        Me.Auto_GridColumn.FieldName = ""
        Me.Auto_GridColumn.Name = "Auto_GridColumn"
        Me.Auto_GridColumn.OptionsColumn.AllowEdit = False
        Me.Auto_GridColumn.OptionsColumn.AllowMove = False
        Me.Auto_GridColumn.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        '
        'Manual_GridColumn
        '
        Me.Manual_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Manual_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Manual_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Manual_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Manual_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Manual_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Manual_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Manual_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Manual_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Manual_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Manual_GridColumn, "Manual_GridColumn")
        Me.Manual_GridColumn.FieldName = ""
        Me.Manual_GridColumn.Name = "Manual_GridColumn"
        Me.Manual_GridColumn.OptionsColumn.AllowEdit = False
        Me.Manual_GridColumn.OptionsColumn.AllowMove = False
        Me.Manual_GridColumn.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        '
        'NG_GridColumn
        '
        Me.NG_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.NG_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.NG_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.NG_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NG_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.NG_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.NG_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.NG_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.NG_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NG_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.NG_GridColumn, "NG_GridColumn")
        Me.NG_GridColumn.FieldName = ""
        Me.NG_GridColumn.Name = "NG_GridColumn"
        Me.NG_GridColumn.OptionsColumn.AllowEdit = False
        Me.NG_GridColumn.OptionsColumn.AllowMove = False
        Me.NG_GridColumn.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        '
        'GridColumn1
        '
        resources.ApplyResources(Me.GridColumn1, "GridColumn1")
        Me.GridColumn1.FieldName = ""
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem()})
        '
        'GridColumn2
        '
        resources.ApplyResources(Me.GridColumn2, "GridColumn2")
        Me.GridColumn2.FieldName = ""
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem()})
        '
        'ASD_GridControl
        '
        resources.ApplyResources(Me.ASD_GridControl, "ASD_GridControl")
        Me.ASD_GridControl.EmbeddedNavigator.AccessibleDescription = resources.GetString("ASD_GridControl.EmbeddedNavigator.AccessibleDescription")
        Me.ASD_GridControl.EmbeddedNavigator.AccessibleName = resources.GetString("ASD_GridControl.EmbeddedNavigator.AccessibleName")
        Me.ASD_GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("ASD_GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.ASD_GridControl.EmbeddedNavigator.Anchor = CType(resources.GetObject("ASD_GridControl.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ASD_GridControl.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("ASD_GridControl.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.ASD_GridControl.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("ASD_GridControl.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.ASD_GridControl.EmbeddedNavigator.ImeMode = CType(resources.GetObject("ASD_GridControl.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ASD_GridControl.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("ASD_GridControl.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.ASD_GridControl.EmbeddedNavigator.TextLocation = CType(resources.GetObject("ASD_GridControl.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.ASD_GridControl.EmbeddedNavigator.ToolTip = resources.GetString("ASD_GridControl.EmbeddedNavigator.ToolTip")
        Me.ASD_GridControl.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("ASD_GridControl.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.ASD_GridControl.EmbeddedNavigator.ToolTipTitle = resources.GetString("ASD_GridControl.EmbeddedNavigator.ToolTipTitle")
        GridLevelNode2.LevelTemplate = Me.ASD_Detail_GridView
        GridLevelNode2.RelationName = "Detail"
        Me.ASD_GridControl.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode2})
        Me.ASD_GridControl.MainView = Me.ASD_Overview_GridView
        Me.ASD_GridControl.Name = "ASD_GridControl"
        Me.ASD_GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ASD_Overview_GridView, Me.ASD_Detail_GridView})
        '
        'ASD_Overview_GridView
        '
        resources.ApplyResources(Me.ASD_Overview_GridView, "ASD_Overview_GridView")
        Me.ASD_Overview_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Datetime_GridColumn, Me.Device_Name_GridColumn})
        Me.ASD_Overview_GridView.GridControl = Me.ASD_GridControl
        Me.ASD_Overview_GridView.Name = "ASD_Overview_GridView"
        Me.ASD_Overview_GridView.OptionsPrint.ExpandAllDetails = True
        Me.ASD_Overview_GridView.OptionsPrint.PrintDetails = True
        Me.ASD_Overview_GridView.OptionsPrint.UsePrintStyles = True
        Me.ASD_Overview_GridView.OptionsView.ShowGroupPanel = False
        Me.ASD_Overview_GridView.OptionsView.ShowIndicator = False
        Me.ASD_Overview_GridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.Datetime_GridColumn, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.Device_Name_GridColumn, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'Datetime_GridColumn
        '
        Me.Datetime_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Datetime_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Datetime_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Datetime_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Datetime_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Datetime_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Datetime_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Datetime_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Datetime_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Datetime_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Datetime_GridColumn, "Datetime_GridColumn")
        Me.Datetime_GridColumn.FieldName = ""
        Me.Datetime_GridColumn.Name = "Datetime_GridColumn"
        Me.Datetime_GridColumn.OptionsColumn.AllowEdit = False
        Me.Datetime_GridColumn.OptionsColumn.AllowMove = False
        Me.Datetime_GridColumn.OptionsColumn.AllowSize = False
        Me.Datetime_GridColumn.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.Datetime_GridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem()})
        '
        'Device_Name_GridColumn
        '
        Me.Device_Name_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Device_Name_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Device_Name_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Device_Name_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Device_Name_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Device_Name_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Device_Name_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Device_Name_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Device_Name_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Device_Name_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Device_Name_GridColumn, "Device_Name_GridColumn")
        Me.Device_Name_GridColumn.FieldName = ""
        Me.Device_Name_GridColumn.Name = "Device_Name_GridColumn"
        Me.Device_Name_GridColumn.OptionsColumn.AllowEdit = False
        Me.Device_Name_GridColumn.OptionsColumn.AllowMove = False
        Me.Device_Name_GridColumn.OptionsColumn.AllowSize = False
        Me.Device_Name_GridColumn.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.Device_Name_GridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem()})
        '
        'RibbonControl
        '
        resources.ApplyResources(Me.RibbonControl, "RibbonControl")
        Me.RibbonControl.AllowMinimizeRibbon = False
        Me.RibbonControl.AutoSizeItems = True
        Me.RibbonControl.BackColor = System.Drawing.Color.Black
        Me.RibbonControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.RibbonControl.DrawGroupsBorderMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.ExpandCollapseItem.ImageOptions.ImageIndex = CType(resources.GetObject("RibbonControl.ExpandCollapseItem.ImageOptions.ImageIndex"), Integer)
        Me.RibbonControl.ExpandCollapseItem.ImageOptions.LargeImageIndex = CType(resources.GetObject("RibbonControl.ExpandCollapseItem.ImageOptions.LargeImageIndex"), Integer)
        Me.RibbonControl.ExpandCollapseItem.ImageOptions.SvgImage = CType(resources.GetObject("RibbonControl.ExpandCollapseItem.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.RibbonControl.ExpandCollapseItem.SearchTags = resources.GetString("RibbonControl.ExpandCollapseItem.SearchTags")
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.RibbonControl.SearchEditItem, Me.Export_Data_BarButtonItem, Me.Print_Data_BarButtonItem, Me.Show_Keyboard_BarButtonItem, Me.Start_Search_BarButtonItem})
        Me.RibbonControl.MaxItemId = 35
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage})
        Me.RibbonControl.PopupMenuAlignment = DevExpress.XtraBars.PopupMenuAlignment.Right
        Me.RibbonControl.PopupShowMode = DevExpress.XtraBars.PopupShowMode.Classic
        Me.RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office365
        Me.RibbonControl.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.ShowPageHeadersInFormCaption = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl.ShowToolbarCustomizeItem = False
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        Me.RibbonControl.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Hidden
        '
        'Export_Data_BarButtonItem
        '
        resources.ApplyResources(Me.Export_Data_BarButtonItem, "Export_Data_BarButtonItem")
        Me.Export_Data_BarButtonItem.Enabled = False
        Me.Export_Data_BarButtonItem.Id = 1
        Me.Export_Data_BarButtonItem.ImageOptions.ImageIndex = CType(resources.GetObject("Export_Data_BarButtonItem.ImageOptions.ImageIndex"), Integer)
        Me.Export_Data_BarButtonItem.ImageOptions.LargeImageIndex = CType(resources.GetObject("Export_Data_BarButtonItem.ImageOptions.LargeImageIndex"), Integer)
        Me.Export_Data_BarButtonItem.ImageOptions.SvgImage = Global.TELVIRIX.My.Resources.Resources.export
        Me.Export_Data_BarButtonItem.ItemAppearance.Hovered.Font = CType(resources.GetObject("Export_Data_BarButtonItem.ItemAppearance.Hovered.Font"), System.Drawing.Font)
        Me.Export_Data_BarButtonItem.ItemAppearance.Hovered.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_BarButtonItem.ItemAppearance.Hovered.Options.UseFont = True
        Me.Export_Data_BarButtonItem.ItemAppearance.Hovered.Options.UseForeColor = True
        Me.Export_Data_BarButtonItem.ItemAppearance.Normal.Font = CType(resources.GetObject("Export_Data_BarButtonItem.ItemAppearance.Normal.Font"), System.Drawing.Font)
        Me.Export_Data_BarButtonItem.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_BarButtonItem.ItemAppearance.Normal.Options.UseFont = True
        Me.Export_Data_BarButtonItem.ItemAppearance.Normal.Options.UseForeColor = True
        Me.Export_Data_BarButtonItem.ItemAppearance.Pressed.Font = CType(resources.GetObject("Export_Data_BarButtonItem.ItemAppearance.Pressed.Font"), System.Drawing.Font)
        Me.Export_Data_BarButtonItem.ItemAppearance.Pressed.ForeColor = System.Drawing.Color.Black
        Me.Export_Data_BarButtonItem.ItemAppearance.Pressed.Options.UseFont = True
        Me.Export_Data_BarButtonItem.ItemAppearance.Pressed.Options.UseForeColor = True
        Me.Export_Data_BarButtonItem.Name = "Export_Data_BarButtonItem"
        Me.Export_Data_BarButtonItem.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'Print_Data_BarButtonItem
        '
        resources.ApplyResources(Me.Print_Data_BarButtonItem, "Print_Data_BarButtonItem")
        Me.Print_Data_BarButtonItem.Id = 3
        Me.Print_Data_BarButtonItem.ImageOptions.ImageIndex = CType(resources.GetObject("Print_Data_BarButtonItem.ImageOptions.ImageIndex"), Integer)
        Me.Print_Data_BarButtonItem.ImageOptions.LargeImageIndex = CType(resources.GetObject("Print_Data_BarButtonItem.ImageOptions.LargeImageIndex"), Integer)
        Me.Print_Data_BarButtonItem.ImageOptions.SvgImage = Global.TELVIRIX.My.Resources.Resources.print
        Me.Print_Data_BarButtonItem.ItemAppearance.Hovered.Font = CType(resources.GetObject("Print_Data_BarButtonItem.ItemAppearance.Hovered.Font"), System.Drawing.Font)
        Me.Print_Data_BarButtonItem.ItemAppearance.Hovered.ForeColor = System.Drawing.Color.Black
        Me.Print_Data_BarButtonItem.ItemAppearance.Hovered.Options.UseFont = True
        Me.Print_Data_BarButtonItem.ItemAppearance.Hovered.Options.UseForeColor = True
        Me.Print_Data_BarButtonItem.ItemAppearance.Normal.Font = CType(resources.GetObject("Print_Data_BarButtonItem.ItemAppearance.Normal.Font"), System.Drawing.Font)
        Me.Print_Data_BarButtonItem.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.Print_Data_BarButtonItem.ItemAppearance.Normal.Options.UseFont = True
        Me.Print_Data_BarButtonItem.ItemAppearance.Normal.Options.UseForeColor = True
        Me.Print_Data_BarButtonItem.ItemAppearance.Pressed.Font = CType(resources.GetObject("Print_Data_BarButtonItem.ItemAppearance.Pressed.Font"), System.Drawing.Font)
        Me.Print_Data_BarButtonItem.ItemAppearance.Pressed.ForeColor = System.Drawing.Color.Black
        Me.Print_Data_BarButtonItem.ItemAppearance.Pressed.Options.UseFont = True
        Me.Print_Data_BarButtonItem.ItemAppearance.Pressed.Options.UseForeColor = True
        Me.Print_Data_BarButtonItem.Name = "Print_Data_BarButtonItem"
        Me.Print_Data_BarButtonItem.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'Show_Keyboard_BarButtonItem
        '
        resources.ApplyResources(Me.Show_Keyboard_BarButtonItem, "Show_Keyboard_BarButtonItem")
        Me.Show_Keyboard_BarButtonItem.Id = 4
        Me.Show_Keyboard_BarButtonItem.ImageOptions.ImageIndex = CType(resources.GetObject("Show_Keyboard_BarButtonItem.ImageOptions.ImageIndex"), Integer)
        Me.Show_Keyboard_BarButtonItem.ImageOptions.LargeImageIndex = CType(resources.GetObject("Show_Keyboard_BarButtonItem.ImageOptions.LargeImageIndex"), Integer)
        Me.Show_Keyboard_BarButtonItem.ImageOptions.SvgImage = Global.TELVIRIX.My.Resources.Resources.keyboard
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Hovered.Font = CType(resources.GetObject("Show_Keyboard_BarButtonItem.ItemAppearance.Hovered.Font"), System.Drawing.Font)
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Hovered.ForeColor = System.Drawing.Color.Black
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Hovered.Options.UseFont = True
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Hovered.Options.UseForeColor = True
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Normal.Font = CType(resources.GetObject("Show_Keyboard_BarButtonItem.ItemAppearance.Normal.Font"), System.Drawing.Font)
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Normal.Options.UseFont = True
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Normal.Options.UseForeColor = True
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Pressed.Font = CType(resources.GetObject("Show_Keyboard_BarButtonItem.ItemAppearance.Pressed.Font"), System.Drawing.Font)
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Pressed.ForeColor = System.Drawing.Color.Black
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Pressed.Options.UseFont = True
        Me.Show_Keyboard_BarButtonItem.ItemAppearance.Pressed.Options.UseForeColor = True
        Me.Show_Keyboard_BarButtonItem.Name = "Show_Keyboard_BarButtonItem"
        Me.Show_Keyboard_BarButtonItem.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        Me.Show_Keyboard_BarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'Start_Search_BarButtonItem
        '
        resources.ApplyResources(Me.Start_Search_BarButtonItem, "Start_Search_BarButtonItem")
        Me.Start_Search_BarButtonItem.Id = 6
        Me.Start_Search_BarButtonItem.ImageOptions.ImageIndex = CType(resources.GetObject("Start_Search_BarButtonItem.ImageOptions.ImageIndex"), Integer)
        Me.Start_Search_BarButtonItem.ImageOptions.LargeImageIndex = CType(resources.GetObject("Start_Search_BarButtonItem.ImageOptions.LargeImageIndex"), Integer)
        Me.Start_Search_BarButtonItem.ImageOptions.SvgImage = Global.TELVIRIX.My.Resources.Resources.search
        Me.Start_Search_BarButtonItem.ItemAppearance.Hovered.Font = CType(resources.GetObject("Start_Search_BarButtonItem.ItemAppearance.Hovered.Font"), System.Drawing.Font)
        Me.Start_Search_BarButtonItem.ItemAppearance.Hovered.ForeColor = System.Drawing.Color.Black
        Me.Start_Search_BarButtonItem.ItemAppearance.Hovered.Options.UseFont = True
        Me.Start_Search_BarButtonItem.ItemAppearance.Hovered.Options.UseForeColor = True
        Me.Start_Search_BarButtonItem.ItemAppearance.Normal.Font = CType(resources.GetObject("Start_Search_BarButtonItem.ItemAppearance.Normal.Font"), System.Drawing.Font)
        Me.Start_Search_BarButtonItem.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.Start_Search_BarButtonItem.ItemAppearance.Normal.Options.UseFont = True
        Me.Start_Search_BarButtonItem.ItemAppearance.Normal.Options.UseForeColor = True
        Me.Start_Search_BarButtonItem.ItemAppearance.Pressed.Font = CType(resources.GetObject("Start_Search_BarButtonItem.ItemAppearance.Pressed.Font"), System.Drawing.Font)
        Me.Start_Search_BarButtonItem.ItemAppearance.Pressed.ForeColor = System.Drawing.Color.Black
        Me.Start_Search_BarButtonItem.ItemAppearance.Pressed.Options.UseFont = True
        Me.Start_Search_BarButtonItem.ItemAppearance.Pressed.Options.UseForeColor = True
        Me.Start_Search_BarButtonItem.Name = "Start_Search_BarButtonItem"
        Me.Start_Search_BarButtonItem.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'RibbonPage
        '
        Me.RibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.Normal_RibbonPageGroup})
        Me.RibbonPage.Name = "RibbonPage"
        resources.ApplyResources(Me.RibbonPage, "RibbonPage")
        '
        'Normal_RibbonPageGroup
        '
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Start_Search_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Export_Data_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Print_Data_BarButtonItem)
        Me.Normal_RibbonPageGroup.ItemLinks.Add(Me.Show_Keyboard_BarButtonItem)
        Me.Normal_RibbonPageGroup.Name = "Normal_RibbonPageGroup"
        Me.Normal_RibbonPageGroup.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        resources.ApplyResources(Me.Normal_RibbonPageGroup, "Normal_RibbonPageGroup")
        '
        'Export_Data_Format_FlyoutPanel
        '
        resources.ApplyResources(Me.Export_Data_Format_FlyoutPanel, "Export_Data_Format_FlyoutPanel")
        Me.Export_Data_Format_FlyoutPanel.Controls.Add(Me.Export_Data_Format_FlyoutPanel_LayoutControl)
        Me.Export_Data_Format_FlyoutPanel.LookAndFeel.SkinName = ""
        Me.Export_Data_Format_FlyoutPanel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Export_Data_Format_FlyoutPanel.Name = "Export_Data_Format_FlyoutPanel"
        Me.Export_Data_Format_FlyoutPanel.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.Export_Data_Format_FlyoutPanel.OptionsButtonPanel.AllowGlyphSkinning = True
        Me.Export_Data_Format_FlyoutPanel.OptionsButtonPanel.ButtonPanelHeight = 32
        Me.Export_Data_Format_FlyoutPanel.OwnerControl = Me
        '
        'Export_Data_Format_FlyoutPanel_LayoutControl
        '
        resources.ApplyResources(Me.Export_Data_Format_FlyoutPanel_LayoutControl, "Export_Data_Format_FlyoutPanel_LayoutControl")
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Controls.Add(Me.Export_Data_Format_Select_ComboBoxEdit)
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Controls.Add(Me.Export_Data_Format_Confirm_SimpleButton)
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.Controls.Add(Me.Export_Data_Format_Cancel_SimpleButton)
        Me.Export_Data_Format_FlyoutPanel_LayoutControl.LookAndFeel.SkinName = "Office 2019 White"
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
        Me.Export_Data_Format_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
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
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(114, 25)
        Me.Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 25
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
        'ASD_Statistics
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Export_Data_Format_FlyoutPanel)
        Me.Controls.Add(Me.ASD_GridControl)
        Me.Controls.Add(Me.RibbonControl)
        Me.IconOptions.Icon = Global.TELVIRIX.My.Resources.Resources.nut_and_bolt
        Me.LookAndFeel.SkinName = "Office 2019 White"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "ASD_Statistics"
        CType(Me.ASD_Detail_GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_Overview_GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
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

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents Export_Data_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Print_Data_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Start_Search_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Show_Keyboard_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents Normal_RibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ASD_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Channel_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Manual_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NG_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Device_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Auto_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Total_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ASD_Overview_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Datetime_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ASD_Detail_GridView As DevExpress.XtraGrid.Views.Grid.GridView
End Class
