Partial Class Barcode_Overview_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Barcode_Overview_Settings))
        Dim WindowsUIButtonImageOptions1 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim WindowsUIButtonImageOptions2 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim WindowsUIButtonImageOptions3 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim WindowsUIButtonImageOptions4 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim WindowsUIButtonImageOptions5 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim WindowsUIButtonImageOptions6 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim WindowsUIButtonImageOptions7 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim WindowsUIButtonImageOptions8 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        layoutControl = New DevExpress.XtraLayout.LayoutControl()
        Barcode_GridControl = New DevExpress.XtraGrid.GridControl()
        Barcode_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Barcode_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Barcode_Split_Length_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemSpinEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Barcode_Rule_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Barcode_Mode_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Barcode_Save_Mode_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Barcode_Start_Index_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Barcode_Length_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemSpinEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Barcode_Flag_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Barcode_Valid_Index_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemSpinEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        layoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        itemGrid = New DevExpress.XtraLayout.LayoutControlItem()
        windowsUIButtonPanel = New DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel()
        CType(layoutControl, ComponentModel.ISupportInitialize).BeginInit()
        layoutControl.SuspendLayout()
        CType(Barcode_GridControl, ComponentModel.ISupportInitialize).BeginInit()
        CType(Barcode_GridView, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemSpinEdit4, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemTextEdit1, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemComboBox1, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemComboBox2, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemSpinEdit1, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemSpinEdit2, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemTextEdit2, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemSpinEdit3, ComponentModel.ISupportInitialize).BeginInit()
        CType(layoutControlGroup, ComponentModel.ISupportInitialize).BeginInit()
        CType(itemGrid, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' layoutControl
        ' 
        layoutControl.AllowCustomization = False
        layoutControl.Controls.Add(Barcode_GridControl)
        resources.ApplyResources(layoutControl, "layoutControl")
        layoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        layoutControl.Name = "layoutControl"
        layoutControl.Root = layoutControlGroup
        ' 
        ' Barcode_GridControl
        ' 
        resources.ApplyResources(Barcode_GridControl, "Barcode_GridControl")
        Barcode_GridControl.MainView = Barcode_GridView
        Barcode_GridControl.Name = "Barcode_GridControl"
        Barcode_GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemTextEdit1, RepositoryItemComboBox1, RepositoryItemComboBox2, RepositoryItemSpinEdit1, RepositoryItemSpinEdit2, RepositoryItemTextEdit2, RepositoryItemSpinEdit3, RepositoryItemSpinEdit4})
        Barcode_GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Barcode_GridView})
        ' 
        ' Barcode_GridView
        ' 
        Barcode_GridView.Appearance.FocusedRow.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Barcode_GridView.Appearance.FocusedRow.Options.UseBackColor = True
        Barcode_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {ID_GridColumn, Barcode_Name_GridColumn, Barcode_Length_GridColumn, Barcode_Rule_GridColumn, Barcode_Mode_GridColumn, Barcode_Save_Mode_GridColumn, Barcode_Start_Index_GridColumn, Barcode_Split_Length_GridColumn, Barcode_Flag_GridColumn, Barcode_Valid_Index_GridColumn})
        Barcode_GridView.DetailHeight = 375
        Barcode_GridView.GridControl = Barcode_GridControl
        Barcode_GridView.Name = "Barcode_GridView"
        Barcode_GridView.OptionsCustomization.AllowColumnMoving = False
        Barcode_GridView.OptionsCustomization.AllowColumnResizing = False
        Barcode_GridView.OptionsCustomization.AllowFilter = False
        Barcode_GridView.OptionsCustomization.AllowGroup = False
        Barcode_GridView.OptionsCustomization.AllowQuickHideColumns = DevExpress.Utils.DefaultBoolean.False
        Barcode_GridView.OptionsCustomization.AllowRowSizing = False
        Barcode_GridView.OptionsCustomization.AllowSort = False
        Barcode_GridView.OptionsFilter.AllowFilterEditor = False
        Barcode_GridView.OptionsView.ColumnAutoWidth = False
        Barcode_GridView.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Barcode_GridView.OptionsView.ShowGroupPanel = False
        Barcode_GridView.OptionsView.ShowIndicator = False
        ' 
        ' ID_GridColumn
        ' 
        ID_GridColumn.AppearanceCell.ForeColor = Color.Black
        ID_GridColumn.AppearanceCell.Options.UseForeColor = True
        ID_GridColumn.AppearanceCell.Options.UseTextOptions = True
        ID_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        ID_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        ID_GridColumn.AppearanceHeader.ForeColor = Color.Black
        ID_GridColumn.AppearanceHeader.Options.UseForeColor = True
        ID_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        ID_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        ID_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(ID_GridColumn, "ID_GridColumn")
        ID_GridColumn.FieldName = "id"
        ID_GridColumn.Name = "ID_GridColumn"
        ID_GridColumn.OptionsColumn.AllowEdit = False
        ID_GridColumn.OptionsColumn.AllowFocus = False
        ' 
        ' Barcode_Name_GridColumn
        ' 
        Barcode_Name_GridColumn.AppearanceCell.ForeColor = Color.Black
        Barcode_Name_GridColumn.AppearanceCell.Options.UseForeColor = True
        Barcode_Name_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Barcode_Name_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Name_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Barcode_Name_GridColumn.AppearanceHeader.ForeColor = Color.Black
        Barcode_Name_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Barcode_Name_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Barcode_Name_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Name_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Barcode_Name_GridColumn, "Barcode_Name_GridColumn")
        Barcode_Name_GridColumn.FieldName = "name"
        Barcode_Name_GridColumn.Name = "Barcode_Name_GridColumn"
        ' 
        ' Barcode_Length_GridColumn
        ' 
        Barcode_Length_GridColumn.AppearanceCell.ForeColor = Color.Black
        Barcode_Length_GridColumn.AppearanceCell.Options.UseForeColor = True
        Barcode_Length_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Barcode_Length_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Length_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Barcode_Length_GridColumn.AppearanceHeader.ForeColor = Color.Black
        Barcode_Length_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Barcode_Length_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Barcode_Length_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Length_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Barcode_Length_GridColumn, "Barcode_Length_GridColumn")
        Barcode_Length_GridColumn.ColumnEdit = RepositoryItemSpinEdit4
        Barcode_Length_GridColumn.FieldName = "length"
        Barcode_Length_GridColumn.Name = "Barcode_Length_GridColumn"
        ' 
        ' RepositoryItemSpinEdit4
        ' 
        RepositoryItemSpinEdit4.Appearance.Options.UseTextOptions = True
        RepositoryItemSpinEdit4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemSpinEdit4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemSpinEdit4.AppearanceFocused.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        RepositoryItemSpinEdit4.AppearanceFocused.Options.UseBackColor = True
        RepositoryItemSpinEdit4.AppearanceFocused.Options.UseTextOptions = True
        RepositoryItemSpinEdit4.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemSpinEdit4.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(RepositoryItemSpinEdit4, "RepositoryItemSpinEdit4")
        RepositoryItemSpinEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemSpinEdit4.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        RepositoryItemSpinEdit4.IsFloatValue = False
        RepositoryItemSpinEdit4.Mask.EditMask = resources.GetString("RepositoryItemSpinEdit4.Mask.EditMask")
        RepositoryItemSpinEdit4.MaxLength = 3
        RepositoryItemSpinEdit4.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        RepositoryItemSpinEdit4.Name = "RepositoryItemSpinEdit4"
        ' 
        ' Barcode_Rule_GridColumn
        ' 
        Barcode_Rule_GridColumn.AppearanceCell.ForeColor = Color.Black
        Barcode_Rule_GridColumn.AppearanceCell.Options.UseForeColor = True
        Barcode_Rule_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Barcode_Rule_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Rule_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Barcode_Rule_GridColumn.AppearanceHeader.ForeColor = Color.Black
        Barcode_Rule_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Barcode_Rule_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Barcode_Rule_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Rule_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Barcode_Rule_GridColumn, "Barcode_Rule_GridColumn")
        Barcode_Rule_GridColumn.ColumnEdit = RepositoryItemTextEdit1
        ' The rule text is the template the runtime's barcode search compares (Barcode_Rule.Character).
        Barcode_Rule_GridColumn.FieldName = "Character"
        Barcode_Rule_GridColumn.Name = "Barcode_Rule_GridColumn"
        ' 
        ' RepositoryItemTextEdit1
        ' 
        RepositoryItemTextEdit1.AppearanceFocused.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        RepositoryItemTextEdit1.AppearanceFocused.Options.UseBackColor = True
        resources.ApplyResources(RepositoryItemTextEdit1, "RepositoryItemTextEdit1")
        RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        ' 
        ' Barcode_Mode_GridColumn
        ' 
        Barcode_Mode_GridColumn.AppearanceCell.ForeColor = Color.Black
        Barcode_Mode_GridColumn.AppearanceCell.Options.UseForeColor = True
        Barcode_Mode_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Barcode_Mode_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Mode_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Barcode_Mode_GridColumn.AppearanceHeader.ForeColor = Color.Black
        Barcode_Mode_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Barcode_Mode_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Barcode_Mode_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Mode_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Barcode_Mode_GridColumn, "Barcode_Mode_GridColumn")
        Barcode_Mode_GridColumn.ColumnEdit = RepositoryItemComboBox1
        Barcode_Mode_GridColumn.FieldName = "mode"
        Barcode_Mode_GridColumn.Name = "Barcode_Mode_GridColumn"
        Barcode_Mode_GridColumn.UnboundType = DevExpress.Data.UnboundColumnType.Integer
        ' 
        ' RepositoryItemComboBox1
        ' 
        RepositoryItemComboBox1.Appearance.Options.UseTextOptions = True
        RepositoryItemComboBox1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemComboBox1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemComboBox1.AppearanceDropDown.Options.UseTextOptions = True
        RepositoryItemComboBox1.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemComboBox1.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemComboBox1.AppearanceFocused.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        RepositoryItemComboBox1.AppearanceFocused.Options.UseBackColor = True
        RepositoryItemComboBox1.AppearanceFocused.Options.UseTextOptions = True
        RepositoryItemComboBox1.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemComboBox1.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemComboBox1.AppearanceItemSelected.Options.UseTextOptions = True
        RepositoryItemComboBox1.AppearanceItemSelected.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemComboBox1.AppearanceItemSelected.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(RepositoryItemComboBox1, "RepositoryItemComboBox1")
        RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemComboBox1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        RepositoryItemComboBox1.Items.AddRange(New Object() {resources.GetString("RepositoryItemComboBox1.Items"), resources.GetString("RepositoryItemComboBox1.Items1"), resources.GetString("RepositoryItemComboBox1.Items2")})
        RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        ' 
        ' Barcode_Save_Mode_GridColumn
        ' 
        Barcode_Save_Mode_GridColumn.AppearanceCell.ForeColor = Color.Black
        Barcode_Save_Mode_GridColumn.AppearanceCell.Options.UseForeColor = True
        Barcode_Save_Mode_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Barcode_Save_Mode_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Save_Mode_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Barcode_Save_Mode_GridColumn.AppearanceHeader.ForeColor = Color.Black
        Barcode_Save_Mode_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Barcode_Save_Mode_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Barcode_Save_Mode_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Save_Mode_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Barcode_Save_Mode_GridColumn, "Barcode_Save_Mode_GridColumn")
        Barcode_Save_Mode_GridColumn.ColumnEdit = RepositoryItemComboBox2
        Barcode_Save_Mode_GridColumn.FieldName = "save_mode"
        Barcode_Save_Mode_GridColumn.Name = "Barcode_Save_Mode_GridColumn"
        Barcode_Save_Mode_GridColumn.OptionsColumn.AllowFocus = False
        ' 
        ' RepositoryItemComboBox2
        ' 
        RepositoryItemComboBox2.Appearance.Options.UseTextOptions = True
        RepositoryItemComboBox2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemComboBox2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemComboBox2.AppearanceDropDown.Options.UseTextOptions = True
        RepositoryItemComboBox2.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemComboBox2.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemComboBox2.AppearanceFocused.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        RepositoryItemComboBox2.AppearanceFocused.Options.UseBackColor = True
        RepositoryItemComboBox2.AppearanceFocused.Options.UseTextOptions = True
        RepositoryItemComboBox2.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemComboBox2.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemComboBox2.AppearanceItemSelected.Options.UseTextOptions = True
        RepositoryItemComboBox2.AppearanceItemSelected.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemComboBox2.AppearanceItemSelected.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(RepositoryItemComboBox2, "RepositoryItemComboBox2")
        RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemComboBox2.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        RepositoryItemComboBox2.Items.AddRange(New Object() {resources.GetString("RepositoryItemComboBox2.Items"), resources.GetString("RepositoryItemComboBox2.Items1")})
        RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
        RepositoryItemComboBox2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        ' 
        ' Barcode_Start_Index_GridColumn
        ' 
        Barcode_Start_Index_GridColumn.AppearanceCell.ForeColor = Color.Black
        Barcode_Start_Index_GridColumn.AppearanceCell.Options.UseForeColor = True
        Barcode_Start_Index_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Barcode_Start_Index_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Start_Index_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Barcode_Start_Index_GridColumn.AppearanceHeader.ForeColor = Color.Black
        Barcode_Start_Index_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Barcode_Start_Index_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Barcode_Start_Index_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Start_Index_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Barcode_Start_Index_GridColumn, "Barcode_Start_Index_GridColumn")
        Barcode_Start_Index_GridColumn.ColumnEdit = RepositoryItemSpinEdit1
        Barcode_Start_Index_GridColumn.FieldName = "start_index"
        Barcode_Start_Index_GridColumn.Name = "Barcode_Start_Index_GridColumn"
        Barcode_Start_Index_GridColumn.OptionsColumn.AllowFocus = False
        ' 
        ' RepositoryItemSpinEdit1
        ' 
        RepositoryItemSpinEdit1.Appearance.Options.UseTextOptions = True
        RepositoryItemSpinEdit1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemSpinEdit1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemSpinEdit1.AppearanceFocused.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        RepositoryItemSpinEdit1.AppearanceFocused.Options.UseBackColor = True
        RepositoryItemSpinEdit1.AppearanceFocused.Options.UseTextOptions = True
        RepositoryItemSpinEdit1.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemSpinEdit1.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(RepositoryItemSpinEdit1, "RepositoryItemSpinEdit1")
        RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemSpinEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        RepositoryItemSpinEdit1.IsFloatValue = False
        RepositoryItemSpinEdit1.Mask.EditMask = resources.GetString("RepositoryItemSpinEdit1.Mask.EditMask")
        RepositoryItemSpinEdit1.MaxLength = 3
        RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        ' 
        ' Barcode_Split_Length_GridColumn
        ' 
        Barcode_Split_Length_GridColumn.AppearanceCell.ForeColor = Color.Black
        Barcode_Split_Length_GridColumn.AppearanceCell.Options.UseForeColor = True
        Barcode_Split_Length_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Barcode_Split_Length_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Split_Length_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Barcode_Split_Length_GridColumn.AppearanceHeader.ForeColor = Color.Black
        Barcode_Split_Length_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Barcode_Split_Length_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Barcode_Split_Length_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Split_Length_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Barcode_Split_Length_GridColumn, "Barcode_Split_Length_GridColumn")
        Barcode_Split_Length_GridColumn.ColumnEdit = RepositoryItemSpinEdit2
        Barcode_Split_Length_GridColumn.FieldName = "split_length"
        Barcode_Split_Length_GridColumn.Name = "Barcode_Split_Length_GridColumn"
        Barcode_Split_Length_GridColumn.OptionsColumn.AllowFocus = False
        ' 
        ' RepositoryItemSpinEdit2
        ' 
        RepositoryItemSpinEdit2.Appearance.Options.UseTextOptions = True
        RepositoryItemSpinEdit2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemSpinEdit2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemSpinEdit2.AppearanceFocused.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        RepositoryItemSpinEdit2.AppearanceFocused.Options.UseBackColor = True
        RepositoryItemSpinEdit2.AppearanceFocused.Options.UseTextOptions = True
        RepositoryItemSpinEdit2.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemSpinEdit2.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(RepositoryItemSpinEdit2, "RepositoryItemSpinEdit2")
        RepositoryItemSpinEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemSpinEdit2.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        RepositoryItemSpinEdit2.IsFloatValue = False
        RepositoryItemSpinEdit2.Mask.EditMask = resources.GetString("RepositoryItemSpinEdit2.Mask.EditMask")
        RepositoryItemSpinEdit2.MaxLength = 3
        RepositoryItemSpinEdit2.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        RepositoryItemSpinEdit2.Name = "RepositoryItemSpinEdit2"
        ' 
        ' Barcode_Flag_GridColumn
        ' 
        Barcode_Flag_GridColumn.AppearanceCell.ForeColor = Color.Black
        Barcode_Flag_GridColumn.AppearanceCell.Options.UseForeColor = True
        Barcode_Flag_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Barcode_Flag_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Flag_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Barcode_Flag_GridColumn.AppearanceHeader.ForeColor = Color.Black
        Barcode_Flag_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Barcode_Flag_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Barcode_Flag_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Flag_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Barcode_Flag_GridColumn, "Barcode_Flag_GridColumn")
        Barcode_Flag_GridColumn.ColumnEdit = RepositoryItemTextEdit2
        Barcode_Flag_GridColumn.FieldName = "flag"
        Barcode_Flag_GridColumn.Name = "Barcode_Flag_GridColumn"
        Barcode_Flag_GridColumn.OptionsColumn.AllowFocus = False
        ' 
        ' RepositoryItemTextEdit2
        ' 
        RepositoryItemTextEdit2.Appearance.Options.UseTextOptions = True
        RepositoryItemTextEdit2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemTextEdit2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemTextEdit2.AppearanceFocused.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        RepositoryItemTextEdit2.AppearanceFocused.Options.UseBackColor = True
        RepositoryItemTextEdit2.AppearanceFocused.Options.UseTextOptions = True
        RepositoryItemTextEdit2.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemTextEdit2.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(RepositoryItemTextEdit2, "RepositoryItemTextEdit2")
        RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        ' 
        ' Barcode_Valid_Index_GridColumn
        ' 
        Barcode_Valid_Index_GridColumn.AppearanceCell.ForeColor = Color.Black
        Barcode_Valid_Index_GridColumn.AppearanceCell.Options.UseForeColor = True
        Barcode_Valid_Index_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Barcode_Valid_Index_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Valid_Index_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Barcode_Valid_Index_GridColumn.AppearanceHeader.ForeColor = Color.Black
        Barcode_Valid_Index_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Barcode_Valid_Index_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Barcode_Valid_Index_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Barcode_Valid_Index_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Barcode_Valid_Index_GridColumn, "Barcode_Valid_Index_GridColumn")
        Barcode_Valid_Index_GridColumn.ColumnEdit = RepositoryItemSpinEdit3
        Barcode_Valid_Index_GridColumn.FieldName = "valid_index"
        Barcode_Valid_Index_GridColumn.Name = "Barcode_Valid_Index_GridColumn"
        Barcode_Valid_Index_GridColumn.OptionsColumn.AllowFocus = False
        ' 
        ' RepositoryItemSpinEdit3
        ' 
        RepositoryItemSpinEdit3.Appearance.Options.UseTextOptions = True
        RepositoryItemSpinEdit3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemSpinEdit3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        RepositoryItemSpinEdit3.AppearanceFocused.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        RepositoryItemSpinEdit3.AppearanceFocused.Options.UseBackColor = True
        RepositoryItemSpinEdit3.AppearanceFocused.Options.UseTextOptions = True
        RepositoryItemSpinEdit3.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        RepositoryItemSpinEdit3.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(RepositoryItemSpinEdit3, "RepositoryItemSpinEdit3")
        RepositoryItemSpinEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemSpinEdit3.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        RepositoryItemSpinEdit3.IsFloatValue = False
        RepositoryItemSpinEdit3.Mask.EditMask = resources.GetString("RepositoryItemSpinEdit3.Mask.EditMask")
        RepositoryItemSpinEdit3.MaxLength = 3
        RepositoryItemSpinEdit3.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        RepositoryItemSpinEdit3.Name = "RepositoryItemSpinEdit3"
        ' 
        ' layoutControlGroup
        ' 
        layoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        layoutControlGroup.GroupBordersVisible = False
        layoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {itemGrid})
        layoutControlGroup.Name = "layoutControlGroup"
        layoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        layoutControlGroup.Size = New System.Drawing.Size(1121, 785)
        layoutControlGroup.TextVisible = False
        ' 
        ' itemGrid
        ' 
        itemGrid.Control = Barcode_GridControl
        itemGrid.Location = New System.Drawing.Point(0, 0)
        itemGrid.Name = "itemGrid"
        itemGrid.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        itemGrid.Size = New System.Drawing.Size(1121, 785)
        itemGrid.TextVisible = False
        ' 
        ' windowsUIButtonPanel
        ' 
        windowsUIButtonPanel.AppearanceButton.Hovered.BackColor = Color.FromArgb(CByte(130), CByte(130), CByte(130))
        windowsUIButtonPanel.AppearanceButton.Hovered.FontSizeDelta = CType(resources.GetObject("windowsUIButtonPanel.AppearanceButton.Hovered.FontSizeDelta"), Integer)
        windowsUIButtonPanel.AppearanceButton.Hovered.ForeColor = Color.FromArgb(CByte(130), CByte(130), CByte(130))
        windowsUIButtonPanel.AppearanceButton.Hovered.Options.UseBackColor = True
        windowsUIButtonPanel.AppearanceButton.Hovered.Options.UseFont = True
        windowsUIButtonPanel.AppearanceButton.Hovered.Options.UseForeColor = True
        windowsUIButtonPanel.AppearanceButton.Normal.FontSizeDelta = CType(resources.GetObject("windowsUIButtonPanel.AppearanceButton.Normal.FontSizeDelta"), Integer)
        windowsUIButtonPanel.AppearanceButton.Normal.Options.UseFont = True
        windowsUIButtonPanel.AppearanceButton.Pressed.BackColor = Color.FromArgb(CByte(159), CByte(159), CByte(159))
        windowsUIButtonPanel.AppearanceButton.Pressed.FontSizeDelta = CType(resources.GetObject("windowsUIButtonPanel.AppearanceButton.Pressed.FontSizeDelta"), Integer)
        windowsUIButtonPanel.AppearanceButton.Pressed.ForeColor = Color.FromArgb(CByte(159), CByte(159), CByte(159))
        windowsUIButtonPanel.AppearanceButton.Pressed.Options.UseBackColor = True
        windowsUIButtonPanel.AppearanceButton.Pressed.Options.UseFont = True
        windowsUIButtonPanel.AppearanceButton.Pressed.Options.UseForeColor = True
        windowsUIButtonPanel.BackColor = Color.FromArgb(CByte(63), CByte(63), CByte(63))
        WindowsUIButtonImageOptions1.ImageUri.Uri = ""
        WindowsUIButtonImageOptions2.ImageUri.Uri = ""
        WindowsUIButtonImageOptions3.ImageUri.Uri = ""
        WindowsUIButtonImageOptions4.ImageUri.Uri = ""
        WindowsUIButtonImageOptions5.Image = My.Resources.barcode
        WindowsUIButtonImageOptions6.ImageUri.Uri = ""
        WindowsUIButtonImageOptions7.ImageUri.Uri = ""
        WindowsUIButtonImageOptions8.Image = My.Resources.electronics_keyboard6
        windowsUIButtonPanel.Buttons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {
            New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons"), CType(resources.GetObject("windowsUIButtonPanel.Buttons1"), Boolean), WindowsUIButtonImageOptions1, CType(resources.GetObject("windowsUIButtonPanel.Buttons2"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons3"), CType(resources.GetObject("windowsUIButtonPanel.Buttons4"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons5"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons6"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons7"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons8"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons9"), Boolean), resources.GetObject("windowsUIButtonPanel.Buttons10"), CType(resources.GetObject("windowsUIButtonPanel.Buttons11"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons12"), Boolean)),
            New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons13"), CType(resources.GetObject("windowsUIButtonPanel.Buttons14"), Boolean), WindowsUIButtonImageOptions2, CType(resources.GetObject("windowsUIButtonPanel.Buttons15"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons16"), CType(resources.GetObject("windowsUIButtonPanel.Buttons17"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons18"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons19"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons20"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons21"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons22"), Boolean), resources.GetObject("windowsUIButtonPanel.Buttons23"), CType(resources.GetObject("windowsUIButtonPanel.Buttons24"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons25"), Boolean)),
            New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons26"), CType(resources.GetObject("windowsUIButtonPanel.Buttons27"), Boolean), WindowsUIButtonImageOptions3, CType(resources.GetObject("windowsUIButtonPanel.Buttons28"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons29"), CType(resources.GetObject("windowsUIButtonPanel.Buttons30"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons31"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons32"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons33"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons34"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons35"), Boolean), resources.GetObject("windowsUIButtonPanel.Buttons36"), CType(resources.GetObject("windowsUIButtonPanel.Buttons37"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons38"), Boolean)),
            New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons39"), CType(resources.GetObject("windowsUIButtonPanel.Buttons40"), Boolean), WindowsUIButtonImageOptions4, CType(resources.GetObject("windowsUIButtonPanel.Buttons41"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons42"), CType(resources.GetObject("windowsUIButtonPanel.Buttons43"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons44"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons45"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons46"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons47"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons48"), Boolean), resources.GetObject("windowsUIButtonPanel.Buttons49"), CType(resources.GetObject("windowsUIButtonPanel.Buttons50"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons51"), Boolean)),
            New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons52"), CType(resources.GetObject("windowsUIButtonPanel.Buttons53"), Boolean), WindowsUIButtonImageOptions5, CType(resources.GetObject("windowsUIButtonPanel.Buttons54"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons55"), CType(resources.GetObject("windowsUIButtonPanel.Buttons56"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons57"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons58"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons59"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons60"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons61"), Boolean), resources.GetObject("windowsUIButtonPanel.Buttons62"), CType(resources.GetObject("windowsUIButtonPanel.Buttons63"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons64"), Boolean)),
            New DevExpress.XtraBars.Docking2010.WindowsUISeparator(),
            New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons65"), CType(resources.GetObject("windowsUIButtonPanel.Buttons66"), Boolean), WindowsUIButtonImageOptions6, CType(resources.GetObject("windowsUIButtonPanel.Buttons67"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons68"), CType(resources.GetObject("windowsUIButtonPanel.Buttons69"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons70"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons71"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons72"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons73"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons74"), Boolean), resources.GetObject("windowsUIButtonPanel.Buttons75"), CType(resources.GetObject("windowsUIButtonPanel.Buttons76"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons77"), Boolean)),
            New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons78"), CType(resources.GetObject("windowsUIButtonPanel.Buttons79"), Boolean), WindowsUIButtonImageOptions7, CType(resources.GetObject("windowsUIButtonPanel.Buttons80"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons81"), CType(resources.GetObject("windowsUIButtonPanel.Buttons82"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons83"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons84"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons85"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons86"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons87"), Boolean), resources.GetObject("windowsUIButtonPanel.Buttons88"), CType(resources.GetObject("windowsUIButtonPanel.Buttons89"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons90"), Boolean)),
            New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons91"), CType(resources.GetObject("windowsUIButtonPanel.Buttons92"), Boolean), WindowsUIButtonImageOptions8, CType(resources.GetObject("windowsUIButtonPanel.Buttons93"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons94"), CType(resources.GetObject("windowsUIButtonPanel.Buttons95"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons96"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons97"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons98"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons99"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons100"), Boolean), resources.GetString("windowsUIButtonPanel.Buttons101"), CType(resources.GetObject("windowsUIButtonPanel.Buttons102"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons103"), Boolean))})
        resources.ApplyResources(windowsUIButtonPanel, "windowsUIButtonPanel")
        windowsUIButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom : windowsUIButtonPanel.Height = 80
        windowsUIButtonPanel.EnableImageTransparency = True
        windowsUIButtonPanel.ForeColor = Color.White
        windowsUIButtonPanel.Name = "windowsUIButtonPanel"
        windowsUIButtonPanel.UseButtonBackgroundImages = False
        ' 
        ' Barcode_Overview_Settings
        ' 
        Appearance.BackColor = Color.White
        Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me, "$this")
        ClientSize = New System.Drawing.Size(1121, 865)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ControlBox = False
        Controls.Add(layoutControl)
        Controls.Add(windowsUIButtonPanel)
        IconOptions.Icon = CType(resources.GetObject("Barcode_Overview_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Name = "Barcode_Overview_Settings"
        CType(layoutControl, ComponentModel.ISupportInitialize).EndInit()
        layoutControl.ResumeLayout(False)
        CType(Barcode_GridControl, ComponentModel.ISupportInitialize).EndInit()
        CType(Barcode_GridView, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemSpinEdit4, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemTextEdit1, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemComboBox1, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemComboBox2, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemSpinEdit1, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemSpinEdit2, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemTextEdit2, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemSpinEdit3, ComponentModel.ISupportInitialize).EndInit()
        CType(layoutControlGroup, ComponentModel.ISupportInitialize).EndInit()
        CType(itemGrid, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)

    End Sub
End Class
