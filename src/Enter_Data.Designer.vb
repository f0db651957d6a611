<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Enter_Data
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private WithEvents Enter_Data_GridControl_LayoutControl As DevExpress.XtraLayout.LayoutControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Enter_Data))
        Me.Enter_Data_GridControl_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.labelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Enter_Data_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Enter_Data_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Enter_Data_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Enter_Data_Upper_Value_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Enter_Data_Lower_Value_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Enter_Data_Value_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.Enter_Data_Unit_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Enter_Data_Result_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Enter_Data_Format_Value_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Enter_Data_GridControl_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.itemLabel = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Enter_Data_GridControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.Enter_Data_GridControl_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Enter_Data_GridControl_LayoutControl.SuspendLayout()
        CType(Me.Enter_Data_GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Enter_Data_GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Enter_Data_GridControl_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Enter_Data_GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Enter_Data_GridControl_LayoutControl
        '
        resources.ApplyResources(Me.Enter_Data_GridControl_LayoutControl, "Enter_Data_GridControl_LayoutControl")
        Me.Enter_Data_GridControl_LayoutControl.AllowCustomization = False
        Me.Enter_Data_GridControl_LayoutControl.Controls.Add(Me.labelControl)
        Me.Enter_Data_GridControl_LayoutControl.Controls.Add(Me.Enter_Data_GridControl)
        Me.Enter_Data_GridControl_LayoutControl.Name = "Enter_Data_GridControl_LayoutControl"
        Me.Enter_Data_GridControl_LayoutControl.Root = Me.Enter_Data_GridControl_LayoutControlGroup
        '
        'labelControl
        '
        resources.ApplyResources(Me.labelControl, "labelControl")
        Me.labelControl.AllowHtmlString = True
        Me.labelControl.Appearance.Font = CType(resources.GetObject("labelControl.Appearance.Font"), System.Drawing.Font)
        Me.labelControl.Appearance.ForeColor = System.Drawing.Color.FromArgb(140, 140, 140)
        Me.labelControl.Appearance.Options.UseFont = True
        Me.labelControl.Appearance.Options.UseForeColor = True
        Me.labelControl.Appearance.Options.UseTextOptions = True
        Me.labelControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.labelControl.Name = "labelControl"
        Me.labelControl.StyleController = Me.Enter_Data_GridControl_LayoutControl
        '
        'Enter_Data_GridControl
        '
        resources.ApplyResources(Me.Enter_Data_GridControl, "Enter_Data_GridControl")
        Me.Enter_Data_GridControl.EmbeddedNavigator.AccessibleDescription = resources.GetString("Enter_Data_GridControl.EmbeddedNavigator.AccessibleDescription")
        Me.Enter_Data_GridControl.EmbeddedNavigator.AccessibleName = resources.GetString("Enter_Data_GridControl.EmbeddedNavigator.AccessibleName")
        Me.Enter_Data_GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("Enter_Data_GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.Enter_Data_GridControl.EmbeddedNavigator.Anchor = CType(resources.GetObject("Enter_Data_GridControl.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Enter_Data_GridControl.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("Enter_Data_GridControl.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.Enter_Data_GridControl.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("Enter_Data_GridControl.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.Enter_Data_GridControl.EmbeddedNavigator.ImeMode = CType(resources.GetObject("Enter_Data_GridControl.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Enter_Data_GridControl.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("Enter_Data_GridControl.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.Enter_Data_GridControl.EmbeddedNavigator.TextLocation = CType(resources.GetObject("Enter_Data_GridControl.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.Enter_Data_GridControl.EmbeddedNavigator.ToolTip = resources.GetString("Enter_Data_GridControl.EmbeddedNavigator.ToolTip")
        Me.Enter_Data_GridControl.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("Enter_Data_GridControl.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.Enter_Data_GridControl.EmbeddedNavigator.ToolTipTitle = resources.GetString("Enter_Data_GridControl.EmbeddedNavigator.ToolTipTitle")
        Me.Enter_Data_GridControl.MainView = Me.Enter_Data_GridView
        Me.Enter_Data_GridControl.Name = "Enter_Data_GridControl"
        Me.Enter_Data_GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSpinEdit1})
        Me.Enter_Data_GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Enter_Data_GridView})
        '
        'Enter_Data_GridView
        '
        resources.ApplyResources(Me.Enter_Data_GridView, "Enter_Data_GridView")
        Me.Enter_Data_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ID_GridColumn, Me.Enter_Data_Name_GridColumn, Me.Enter_Data_Upper_Value_GridColumn, Me.Enter_Data_Lower_Value_GridColumn, Me.Enter_Data_Value_GridColumn, Me.Enter_Data_Unit_GridColumn, Me.Enter_Data_Result_GridColumn, Me.Enter_Data_Format_Value_GridColumn})
        Me.Enter_Data_GridView.DetailHeight = 375
        Me.Enter_Data_GridView.GridControl = Me.Enter_Data_GridControl
        Me.Enter_Data_GridView.Name = "Enter_Data_GridView"
        Me.Enter_Data_GridView.OptionsCustomization.AllowColumnMoving = False
        Me.Enter_Data_GridView.OptionsCustomization.AllowColumnResizing = False
        Me.Enter_Data_GridView.OptionsCustomization.AllowFilter = False
        Me.Enter_Data_GridView.OptionsCustomization.AllowGroup = False
        Me.Enter_Data_GridView.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.[False]
        Me.Enter_Data_GridView.OptionsCustomization.AllowQuickHideColumns = False
        Me.Enter_Data_GridView.OptionsCustomization.AllowSort = False
        Me.Enter_Data_GridView.OptionsFilter.AllowFilterEditor = False
        Me.Enter_Data_GridView.OptionsMenu.EnableColumnMenu = False
        Me.Enter_Data_GridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.Enter_Data_GridView.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.Enter_Data_GridView.OptionsView.RowAutoHeight = True
        Me.Enter_Data_GridView.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.Enter_Data_GridView.OptionsView.ShowGroupPanel = False
        Me.Enter_Data_GridView.OptionsView.ShowIndicator = False
        Me.Enter_Data_GridView.RowHeight = 27
        '
        'ID_GridColumn
        '
        Me.ID_GridColumn.AppearanceCell.Font = CType(resources.GetObject("ID_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.ID_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.ID_GridColumn.AppearanceCell.Options.UseFont = True
        Me.ID_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.ID_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.ID_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ID_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ID_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("ID_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.ID_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.ID_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.ID_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.ID_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.ID_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ID_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.ID_GridColumn, "ID_GridColumn")
        Me.ID_GridColumn.FieldName = "Enter_Data_ID"
        Me.ID_GridColumn.Name = "ID_GridColumn"
        Me.ID_GridColumn.OptionsColumn.AllowEdit = False
        Me.ID_GridColumn.OptionsColumn.ReadOnly = True
        '
        'Enter_Data_Name_GridColumn
        '
        Me.Enter_Data_Name_GridColumn.AppearanceCell.Font = CType(resources.GetObject("Enter_Data_Name_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.Enter_Data_Name_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Name_GridColumn.AppearanceCell.Options.UseFont = True
        Me.Enter_Data_Name_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Enter_Data_Name_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Enter_Data_Name_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Name_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Enter_Data_Name_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("Enter_Data_Name_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.Enter_Data_Name_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Name_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.Enter_Data_Name_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Enter_Data_Name_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Enter_Data_Name_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Name_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Enter_Data_Name_GridColumn, "Enter_Data_Name_GridColumn")
        Me.Enter_Data_Name_GridColumn.FieldName = "Enter_Data_Name_Transfer"
        Me.Enter_Data_Name_GridColumn.Name = "Enter_Data_Name_GridColumn"
        Me.Enter_Data_Name_GridColumn.OptionsColumn.AllowEdit = False
        Me.Enter_Data_Name_GridColumn.OptionsColumn.ReadOnly = True
        '
        'Enter_Data_Upper_Value_GridColumn
        '
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceCell.Font = CType(resources.GetObject("Enter_Data_Upper_Value_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceCell.Options.UseFont = True
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("Enter_Data_Upper_Value_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Upper_Value_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Enter_Data_Upper_Value_GridColumn, "Enter_Data_Upper_Value_GridColumn")
        Me.Enter_Data_Upper_Value_GridColumn.FieldName = "Enter_Data_Upper_Value_Transfer"
        Me.Enter_Data_Upper_Value_GridColumn.Name = "Enter_Data_Upper_Value_GridColumn"
        Me.Enter_Data_Upper_Value_GridColumn.OptionsColumn.AllowEdit = False
        Me.Enter_Data_Upper_Value_GridColumn.OptionsColumn.ReadOnly = True
        '
        'Enter_Data_Lower_Value_GridColumn
        '
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceCell.Font = CType(resources.GetObject("Enter_Data_Lower_Value_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceCell.Options.UseFont = True
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("Enter_Data_Lower_Value_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Lower_Value_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Enter_Data_Lower_Value_GridColumn, "Enter_Data_Lower_Value_GridColumn")
        Me.Enter_Data_Lower_Value_GridColumn.FieldName = "Enter_Data_Lower_Value_Transfer"
        Me.Enter_Data_Lower_Value_GridColumn.Name = "Enter_Data_Lower_Value_GridColumn"
        Me.Enter_Data_Lower_Value_GridColumn.OptionsColumn.AllowEdit = False
        Me.Enter_Data_Lower_Value_GridColumn.OptionsColumn.ReadOnly = True
        '
        'Enter_Data_Value_GridColumn
        '
        Me.Enter_Data_Value_GridColumn.AppearanceCell.Font = CType(resources.GetObject("Enter_Data_Value_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.Enter_Data_Value_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Value_GridColumn.AppearanceCell.Options.UseFont = True
        Me.Enter_Data_Value_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Enter_Data_Value_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Enter_Data_Value_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Value_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Enter_Data_Value_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("Enter_Data_Value_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.Enter_Data_Value_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Value_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.Enter_Data_Value_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Enter_Data_Value_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Enter_Data_Value_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Value_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Enter_Data_Value_GridColumn, "Enter_Data_Value_GridColumn")
        Me.Enter_Data_Value_GridColumn.ColumnEdit = Me.RepositoryItemSpinEdit1
        Me.Enter_Data_Value_GridColumn.FieldName = "Enter_Data_Value_Transfer"
        Me.Enter_Data_Value_GridColumn.Name = "Enter_Data_Value_GridColumn"
        '
        'RepositoryItemSpinEdit1
        '
        resources.ApplyResources(Me.RepositoryItemSpinEdit1, "RepositoryItemSpinEdit1")
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemSpinEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'Enter_Data_Unit_GridColumn
        '
        Me.Enter_Data_Unit_GridColumn.AppearanceCell.Font = CType(resources.GetObject("Enter_Data_Unit_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.Enter_Data_Unit_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Unit_GridColumn.AppearanceCell.Options.UseFont = True
        Me.Enter_Data_Unit_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Enter_Data_Unit_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Enter_Data_Unit_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Unit_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Enter_Data_Unit_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("Enter_Data_Unit_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.Enter_Data_Unit_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Unit_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.Enter_Data_Unit_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Enter_Data_Unit_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Enter_Data_Unit_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Unit_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Enter_Data_Unit_GridColumn, "Enter_Data_Unit_GridColumn")
        Me.Enter_Data_Unit_GridColumn.FieldName = "Enter_Data_Unit_Transfer"
        Me.Enter_Data_Unit_GridColumn.Name = "Enter_Data_Unit_GridColumn"
        Me.Enter_Data_Unit_GridColumn.OptionsColumn.AllowEdit = False
        Me.Enter_Data_Unit_GridColumn.OptionsColumn.ReadOnly = True
        '
        'Enter_Data_Result_GridColumn
        '
        Me.Enter_Data_Result_GridColumn.AppearanceCell.Font = CType(resources.GetObject("Enter_Data_Result_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.Enter_Data_Result_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Result_GridColumn.AppearanceCell.Options.UseFont = True
        Me.Enter_Data_Result_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Enter_Data_Result_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Enter_Data_Result_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Result_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Enter_Data_Result_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("Enter_Data_Result_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.Enter_Data_Result_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Enter_Data_Result_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.Enter_Data_Result_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Enter_Data_Result_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Enter_Data_Result_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Enter_Data_Result_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Enter_Data_Result_GridColumn, "Enter_Data_Result_GridColumn")
        Me.Enter_Data_Result_GridColumn.FieldName = "Enter_Data_Result_Transfer"
        Me.Enter_Data_Result_GridColumn.Name = "Enter_Data_Result_GridColumn"
        Me.Enter_Data_Result_GridColumn.OptionsColumn.AllowEdit = False
        Me.Enter_Data_Result_GridColumn.OptionsColumn.ReadOnly = True
        '
        'Enter_Data_Format_Value_GridColumn
        '
        resources.ApplyResources(Me.Enter_Data_Format_Value_GridColumn, "Enter_Data_Format_Value_GridColumn")
        Me.Enter_Data_Format_Value_GridColumn.FieldName = "Enter_Data_Format_Value_Transfer"
        Me.Enter_Data_Format_Value_GridColumn.Name = "Enter_Data_Format_Value_GridColumn"
        '
        'Enter_Data_GridControl_LayoutControlGroup
        '
        Me.Enter_Data_GridControl_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Enter_Data_GridControl_LayoutControlGroup.GroupBordersVisible = False
        Me.Enter_Data_GridControl_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.itemLabel, Me.Enter_Data_GridControl_LayoutControlItem})
        Me.Enter_Data_GridControl_LayoutControlGroup.Name = "Enter_Data_GridControl_LayoutControlGroup"
        Me.Enter_Data_GridControl_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(40, 40, 0, 0)
        Me.Enter_Data_GridControl_LayoutControlGroup.Size = New System.Drawing.Size(915, 643)
        Me.Enter_Data_GridControl_LayoutControlGroup.TextVisible = False
        '
        'itemLabel
        '
        resources.ApplyResources(Me.itemLabel, "itemLabel")
        Me.itemLabel.Control = Me.labelControl
        Me.itemLabel.Location = New System.Drawing.Point(0, 0)
        Me.itemLabel.Name = "itemLabel"
        Me.itemLabel.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.itemLabel.Size = New System.Drawing.Size(835, 34)
        Me.itemLabel.TextSize = New System.Drawing.Size(0, 0)
        Me.itemLabel.TextVisible = False
        '
        'Enter_Data_GridControl_LayoutControlItem
        '
        resources.ApplyResources(Me.Enter_Data_GridControl_LayoutControlItem, "Enter_Data_GridControl_LayoutControlItem")
        Me.Enter_Data_GridControl_LayoutControlItem.Control = Me.Enter_Data_GridControl
        Me.Enter_Data_GridControl_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Enter_Data_GridControl_LayoutControlItem.Name = "Enter_Data_GridControl_LayoutControlItem"
        Me.Enter_Data_GridControl_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Enter_Data_GridControl_LayoutControlItem.Size = New System.Drawing.Size(835, 609)
        Me.Enter_Data_GridControl_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Enter_Data_GridControl_LayoutControlItem.TextVisible = False
        '
        'Enter_Data
        '
        resources.ApplyResources(Me, "$this")
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Enter_Data_GridControl_LayoutControl)
        Me.IconOptions.Icon = CType(resources.GetObject("Enter_Data.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.IconOptions.SvgImage = My.Resources.Resources.renamedatasource
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Enter_Data"
        CType(Me.Enter_Data_GridControl_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Enter_Data_GridControl_LayoutControl.ResumeLayout(False)
        CType(Me.Enter_Data_GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Enter_Data_GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Enter_Data_GridControl_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Enter_Data_GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents labelControl As DevExpress.XtraEditors.LabelControl
    Private WithEvents Enter_Data_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Enter_Data_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents Enter_Data_GridControl_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents itemLabel As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Enter_Data_GridControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Enter_Data_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Enter_Data_Upper_Value_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Enter_Data_Value_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Enter_Data_Result_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Enter_Data_Lower_Value_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents Enter_Data_Unit_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Enter_Data_Format_Value_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
