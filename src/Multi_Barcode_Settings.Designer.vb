<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")>
Partial Class Multi_Barcode_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Multi_Barcode_Settings))
        Me.Multi_Barcode_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Delete_Barcode_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Add_Barcode_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Multi_Barcode_Data_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Multi_Barcode_Data_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Barcode_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Initial_Value_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Multi_Barcode_Settings_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Multi_Barcode_Data_GridControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Confirm_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Barcode_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Delete_Barcode_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.Multi_Barcode_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Multi_Barcode_Settings_LayoutControl.SuspendLayout()
        CType(Me.Multi_Barcode_Data_GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Multi_Barcode_Data_GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Multi_Barcode_Settings_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Multi_Barcode_Data_GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Confirm_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Add_Barcode_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Delete_Barcode_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Multi_Barcode_Settings_LayoutControl
        '
        Me.Multi_Barcode_Settings_LayoutControl.AllowCustomization = False
        Me.Multi_Barcode_Settings_LayoutControl.Controls.Add(Me.Cancel_SimpleButton)
        Me.Multi_Barcode_Settings_LayoutControl.Controls.Add(Me.Delete_Barcode_SimpleButton)
        Me.Multi_Barcode_Settings_LayoutControl.Controls.Add(Me.Add_Barcode_SimpleButton)
        Me.Multi_Barcode_Settings_LayoutControl.Controls.Add(Me.Multi_Barcode_Data_GridControl)
        Me.Multi_Barcode_Settings_LayoutControl.Controls.Add(Me.Confirm_SimpleButton)
        resources.ApplyResources(Me.Multi_Barcode_Settings_LayoutControl, "Multi_Barcode_Settings_LayoutControl")
        Me.Multi_Barcode_Settings_LayoutControl.Name = "Multi_Barcode_Settings_LayoutControl"
        Me.Multi_Barcode_Settings_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(-1801, 169, 996, 673)
        Me.Multi_Barcode_Settings_LayoutControl.Root = Me.Multi_Barcode_Settings_Root
        '
        'Cancel_SimpleButton
        '
        Me.Cancel_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Cancel_SimpleButton.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.Cancel_SimpleButton, "Cancel_SimpleButton")
        Me.Cancel_SimpleButton.Name = "Cancel_SimpleButton"
        Me.Cancel_SimpleButton.StyleController = Me.Multi_Barcode_Settings_LayoutControl
        '
        'Delete_Barcode_SimpleButton
        '
        Me.Delete_Barcode_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Delete_Barcode_SimpleButton.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.Delete_Barcode_SimpleButton, "Delete_Barcode_SimpleButton")
        Me.Delete_Barcode_SimpleButton.Name = "Delete_Barcode_SimpleButton"
        Me.Delete_Barcode_SimpleButton.StyleController = Me.Multi_Barcode_Settings_LayoutControl
        '
        'Add_Barcode_SimpleButton
        '
        Me.Add_Barcode_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Add_Barcode_SimpleButton.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.Add_Barcode_SimpleButton, "Add_Barcode_SimpleButton")
        Me.Add_Barcode_SimpleButton.Name = "Add_Barcode_SimpleButton"
        Me.Add_Barcode_SimpleButton.StyleController = Me.Multi_Barcode_Settings_LayoutControl
        '
        'Multi_Barcode_Data_GridControl
        '
        resources.ApplyResources(Me.Multi_Barcode_Data_GridControl, "Multi_Barcode_Data_GridControl")
        Me.Multi_Barcode_Data_GridControl.MainView = Me.Multi_Barcode_Data_GridView
        Me.Multi_Barcode_Data_GridControl.Name = "Multi_Barcode_Data_GridControl"
        Me.Multi_Barcode_Data_GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Multi_Barcode_Data_GridView})
        '
        'Multi_Barcode_Data_GridView
        '
        Me.Multi_Barcode_Data_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ID_GridColumn, Me.Barcode_Name_GridColumn, Me.Initial_Value_GridColumn})
        Me.Multi_Barcode_Data_GridView.GridControl = Me.Multi_Barcode_Data_GridControl
        Me.Multi_Barcode_Data_GridView.Name = "Multi_Barcode_Data_GridView"
        Me.Multi_Barcode_Data_GridView.OptionsView.ShowGroupPanel = False
        Me.Multi_Barcode_Data_GridView.OptionsView.ShowIndicator = False
        '
        'ID_GridColumn
        '
        Me.ID_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.ID_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.ID_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.ID_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ID_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ID_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.ID_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.ID_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.ID_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ID_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.ID_GridColumn, "ID_GridColumn")
        Me.ID_GridColumn.FieldName = "ID"
        Me.ID_GridColumn.Name = "ID_GridColumn"
        Me.ID_GridColumn.OptionsColumn.AllowEdit = False
        Me.ID_GridColumn.OptionsColumn.AllowMove = False
        Me.ID_GridColumn.OptionsColumn.AllowSize = False
        Me.ID_GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.ID_GridColumn.OptionsFilter.AllowAutoFilter = False
        Me.ID_GridColumn.OptionsFilter.AllowFilter = False
        '
        'Barcode_Name_GridColumn
        '
        Me.Barcode_Name_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Barcode_Name_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Barcode_Name_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Barcode_Name_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Barcode_Name_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Barcode_Name_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Barcode_Name_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Barcode_Name_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Barcode_Name_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Barcode_Name_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Barcode_Name_GridColumn, "Barcode_Name_GridColumn")
        Me.Barcode_Name_GridColumn.FieldName = "Name"
        Me.Barcode_Name_GridColumn.Name = "Barcode_Name_GridColumn"
        Me.Barcode_Name_GridColumn.OptionsColumn.AllowMove = False
        Me.Barcode_Name_GridColumn.OptionsColumn.AllowSize = False
        Me.Barcode_Name_GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Barcode_Name_GridColumn.OptionsFilter.AllowAutoFilter = False
        Me.Barcode_Name_GridColumn.OptionsFilter.AllowFilter = False
        '
        'Initial_Value_GridColumn
        '
        Me.Initial_Value_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Initial_Value_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Initial_Value_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Initial_Value_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Initial_Value_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Initial_Value_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Initial_Value_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Initial_Value_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Initial_Value_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Initial_Value_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Initial_Value_GridColumn, "Initial_Value_GridColumn")
        Me.Initial_Value_GridColumn.FieldName = "Initial_Value"
        Me.Initial_Value_GridColumn.Name = "Initial_Value_GridColumn"
        Me.Initial_Value_GridColumn.OptionsColumn.AllowMove = False
        Me.Initial_Value_GridColumn.OptionsColumn.AllowSize = False
        Me.Initial_Value_GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Initial_Value_GridColumn.OptionsFilter.AllowAutoFilter = False
        Me.Initial_Value_GridColumn.OptionsFilter.AllowFilter = False
        '
        'Confirm_SimpleButton
        '
        Me.Confirm_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Confirm_SimpleButton.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.Confirm_SimpleButton, "Confirm_SimpleButton")
        Me.Confirm_SimpleButton.Name = "Confirm_SimpleButton"
        Me.Confirm_SimpleButton.StyleController = Me.Multi_Barcode_Settings_LayoutControl
        '
        'Multi_Barcode_Settings_Root
        '
        Me.Multi_Barcode_Settings_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Multi_Barcode_Settings_Root.GroupBordersVisible = False
        Me.Multi_Barcode_Settings_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Multi_Barcode_Data_GridControl_LayoutControlItem, Me.Confirm_SimpleButton_LayoutControlItem, Me.Add_Barcode_SimpleButton_LayoutControlItem, Me.Delete_Barcode_SimpleButton_LayoutControlItem, Me.EmptySpaceItem1, Me.Cancel_SimpleButton_LayoutControlItem, Me.EmptySpaceItem2})
        Me.Multi_Barcode_Settings_Root.Name = "Multi_Barcode_Settings_Root"
        Me.Multi_Barcode_Settings_Root.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.Multi_Barcode_Settings_Root.Size = New System.Drawing.Size(436, 351)
        Me.Multi_Barcode_Settings_Root.TextVisible = False
        '
        'Multi_Barcode_Data_GridControl_LayoutControlItem
        '
        Me.Multi_Barcode_Data_GridControl_LayoutControlItem.Control = Me.Multi_Barcode_Data_GridControl
        Me.Multi_Barcode_Data_GridControl_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Multi_Barcode_Data_GridControl_LayoutControlItem.Name = "Multi_Barcode_Data_GridControl_LayoutControlItem"
        Me.Multi_Barcode_Data_GridControl_LayoutControlItem.Size = New System.Drawing.Size(426, 273)
        Me.Multi_Barcode_Data_GridControl_LayoutControlItem.TextVisible = False
        '
        'Confirm_SimpleButton_LayoutControlItem
        '
        Me.Confirm_SimpleButton_LayoutControlItem.Control = Me.Confirm_SimpleButton
        resources.ApplyResources(Me.Confirm_SimpleButton_LayoutControlItem, "Confirm_SimpleButton_LayoutControlItem")
        Me.Confirm_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(213, 307)
        Me.Confirm_SimpleButton_LayoutControlItem.Name = "Confirm_SimpleButton_LayoutControlItem"
        Me.Confirm_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Confirm_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(104, 34)
        Me.Confirm_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Add_Barcode_SimpleButton_LayoutControlItem
        '
        Me.Add_Barcode_SimpleButton_LayoutControlItem.Control = Me.Add_Barcode_SimpleButton
        Me.Add_Barcode_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Add_Barcode_SimpleButton_LayoutControlItem.Name = "Add_Barcode_SimpleButton_LayoutControlItem"
        Me.Add_Barcode_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Add_Barcode_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(213, 34)
        Me.Add_Barcode_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Delete_Barcode_SimpleButton_LayoutControlItem
        '
        Me.Delete_Barcode_SimpleButton_LayoutControlItem.Control = Me.Delete_Barcode_SimpleButton
        Me.Delete_Barcode_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(213, 0)
        Me.Delete_Barcode_SimpleButton_LayoutControlItem.Name = "Delete_Barcode_SimpleButton_LayoutControlItem"
        Me.Delete_Barcode_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Delete_Barcode_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(213, 34)
        Me.Delete_Barcode_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(104, 307)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(109, 34)
        '
        'Cancel_SimpleButton_LayoutControlItem
        '
        Me.Cancel_SimpleButton_LayoutControlItem.Control = Me.Cancel_SimpleButton
        Me.Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(317, 307)
        Me.Cancel_SimpleButton_LayoutControlItem.Name = "Cancel_SimpleButton_LayoutControlItem"
        Me.Cancel_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(109, 34)
        Me.Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 307)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(104, 34)
        '
        'Multi_Barcode_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Multi_Barcode_Settings_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.SvgImage = My.Resources.Resources.shopping_barcode
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Multi_Barcode_Settings"
        CType(Me.Multi_Barcode_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Multi_Barcode_Settings_LayoutControl.ResumeLayout(False)
        CType(Me.Multi_Barcode_Data_GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Multi_Barcode_Data_GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Multi_Barcode_Settings_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Multi_Barcode_Data_GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Confirm_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Add_Barcode_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Delete_Barcode_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Multi_Barcode_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Multi_Barcode_Settings_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Multi_Barcode_Data_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents Multi_Barcode_Data_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Barcode_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Multi_Barcode_Data_GridControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Initial_Value_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Delete_Barcode_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Add_Barcode_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Add_Barcode_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Delete_Barcode_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton 'EventHandler 已加入 Handles 子句。
    Friend WithEvents Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
End Class
