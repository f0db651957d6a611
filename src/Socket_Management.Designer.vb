<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Socket_Management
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

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Socket_Management))
        Me.Socket_Management_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Delete_Socket_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Add_Socket_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Socket_Management_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Socket_Management_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Socket_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Socket_Description_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Socket_Max_Use_Count_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.Socket_Current_Use_Count_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemSpinEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.Clear_Socket_Count_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Socket_Management_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Socket_Management_GridControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Add_Socket_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Delete_Socket_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Clear_Socket_Count_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.Socket_Management_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Socket_Management_LayoutControl.SuspendLayout()
        CType(Me.Socket_Management_GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Management_GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Management_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Management_GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Add_Socket_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Delete_Socket_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Clear_Socket_Count_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Socket_Management_LayoutControl
        '
        Me.Socket_Management_LayoutControl.AllowCustomization = False
        Me.Socket_Management_LayoutControl.Controls.Add(Me.Delete_Socket_SimpleButton)
        Me.Socket_Management_LayoutControl.Controls.Add(Me.Add_Socket_SimpleButton)
        Me.Socket_Management_LayoutControl.Controls.Add(Me.Socket_Management_GridControl)
        Me.Socket_Management_LayoutControl.Controls.Add(Me.Clear_Socket_Count_SimpleButton)
        resources.ApplyResources(Me.Socket_Management_LayoutControl, "Socket_Management_LayoutControl")
        Me.Socket_Management_LayoutControl.Name = "Socket_Management_LayoutControl"
        Me.Socket_Management_LayoutControl.Root = Me.Socket_Management_LayoutControlGroup
        '
        'Delete_Socket_SimpleButton
        '
        Me.Delete_Socket_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Delete_Socket_SimpleButton.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.Delete_Socket_SimpleButton, "Delete_Socket_SimpleButton")
        Me.Delete_Socket_SimpleButton.Name = "Delete_Socket_SimpleButton"
        Me.Delete_Socket_SimpleButton.StyleController = Me.Socket_Management_LayoutControl
        '
        'Add_Socket_SimpleButton
        '
        Me.Add_Socket_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Add_Socket_SimpleButton.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.Add_Socket_SimpleButton, "Add_Socket_SimpleButton")
        Me.Add_Socket_SimpleButton.Name = "Add_Socket_SimpleButton"
        Me.Add_Socket_SimpleButton.StyleController = Me.Socket_Management_LayoutControl
        '
        'Socket_Management_GridControl
        '
        resources.ApplyResources(Me.Socket_Management_GridControl, "Socket_Management_GridControl")
        Me.Socket_Management_GridControl.MainView = Me.Socket_Management_GridView
        Me.Socket_Management_GridControl.Name = "Socket_Management_GridControl"
        Me.Socket_Management_GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSpinEdit1, Me.RepositoryItemSpinEdit2})
        Me.Socket_Management_GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Socket_Management_GridView})
        '
        'Socket_Management_GridView
        '
        Me.Socket_Management_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Socket_Name_GridColumn, Me.Socket_Description_GridColumn, Me.Socket_Max_Use_Count_GridColumn, Me.Socket_Current_Use_Count_GridColumn})
        Me.Socket_Management_GridView.GridControl = Me.Socket_Management_GridControl
        Me.Socket_Management_GridView.Name = "Socket_Management_GridView"
        Me.Socket_Management_GridView.OptionsView.BestFitMode = DevExpress.XtraGrid.Views.Grid.GridBestFitMode.Full
        Me.Socket_Management_GridView.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.Socket_Management_GridView.OptionsView.ShowGroupPanel = False
        Me.Socket_Management_GridView.OptionsView.ShowIndicator = False
        '
        'Socket_Name_GridColumn
        '
        Me.Socket_Name_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Socket_Name_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Socket_Name_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Socket_Name_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Name_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Socket_Name_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Socket_Name_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Socket_Name_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Socket_Name_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Name_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Socket_Name_GridColumn, "Socket_Name_GridColumn")
        Me.Socket_Name_GridColumn.FieldName = "Name"
        Me.Socket_Name_GridColumn.Name = "Socket_Name_GridColumn"
        Me.Socket_Name_GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Socket_Name_GridColumn.Tag = "1"
        '
        'Socket_Description_GridColumn
        '
        Me.Socket_Description_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Socket_Description_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Socket_Description_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Socket_Description_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Description_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Socket_Description_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Socket_Description_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Socket_Description_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Socket_Description_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Description_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Socket_Description_GridColumn, "Socket_Description_GridColumn")
        Me.Socket_Description_GridColumn.FieldName = "Description"
        Me.Socket_Description_GridColumn.Name = "Socket_Description_GridColumn"
        Me.Socket_Description_GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Socket_Description_GridColumn.Tag = "2"
        '
        'Socket_Max_Use_Count_GridColumn
        '
        Me.Socket_Max_Use_Count_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Socket_Max_Use_Count_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Socket_Max_Use_Count_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Socket_Max_Use_Count_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Max_Use_Count_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Socket_Max_Use_Count_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Socket_Max_Use_Count_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Socket_Max_Use_Count_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Socket_Max_Use_Count_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Max_Use_Count_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Socket_Max_Use_Count_GridColumn, "Socket_Max_Use_Count_GridColumn")
        Me.Socket_Max_Use_Count_GridColumn.ColumnEdit = Me.RepositoryItemSpinEdit1
        Me.Socket_Max_Use_Count_GridColumn.FieldName = "Max_Use_Count"
        Me.Socket_Max_Use_Count_GridColumn.Name = "Socket_Max_Use_Count_GridColumn"
        Me.Socket_Max_Use_Count_GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Socket_Max_Use_Count_GridColumn.Tag = "3"
        '
        'RepositoryItemSpinEdit1
        '
        resources.ApplyResources(Me.RepositoryItemSpinEdit1, "RepositoryItemSpinEdit1")
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemSpinEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemSpinEdit1.IsFloatValue = False
        Me.RepositoryItemSpinEdit1.Mask.EditMask = resources.GetString("RepositoryItemSpinEdit1.Mask.EditMask")
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'Socket_Current_Use_Count_GridColumn
        '
        Me.Socket_Current_Use_Count_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Socket_Current_Use_Count_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Socket_Current_Use_Count_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Socket_Current_Use_Count_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Current_Use_Count_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Socket_Current_Use_Count_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Socket_Current_Use_Count_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Socket_Current_Use_Count_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Socket_Current_Use_Count_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Socket_Current_Use_Count_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Socket_Current_Use_Count_GridColumn, "Socket_Current_Use_Count_GridColumn")
        Me.Socket_Current_Use_Count_GridColumn.ColumnEdit = Me.RepositoryItemSpinEdit2
        Me.Socket_Current_Use_Count_GridColumn.FieldName = "Current_Use_Count"
        Me.Socket_Current_Use_Count_GridColumn.Name = "Socket_Current_Use_Count_GridColumn"
        Me.Socket_Current_Use_Count_GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Socket_Current_Use_Count_GridColumn.Tag = "4"
        '
        'RepositoryItemSpinEdit2
        '
        resources.ApplyResources(Me.RepositoryItemSpinEdit2, "RepositoryItemSpinEdit2")
        Me.RepositoryItemSpinEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemSpinEdit2.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemSpinEdit2.IsFloatValue = False
        Me.RepositoryItemSpinEdit2.Mask.EditMask = resources.GetString("RepositoryItemSpinEdit2.Mask.EditMask")
        Me.RepositoryItemSpinEdit2.Name = "RepositoryItemSpinEdit2"
        '
        'Clear_Socket_Count_SimpleButton
        '
        Me.Clear_Socket_Count_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Clear_Socket_Count_SimpleButton.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.Clear_Socket_Count_SimpleButton, "Clear_Socket_Count_SimpleButton")
        Me.Clear_Socket_Count_SimpleButton.Name = "Clear_Socket_Count_SimpleButton"
        Me.Clear_Socket_Count_SimpleButton.StyleController = Me.Socket_Management_LayoutControl
        '
        'Socket_Management_LayoutControlGroup
        '
        Me.Socket_Management_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Socket_Management_LayoutControlGroup.GroupBordersVisible = False
        Me.Socket_Management_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Socket_Management_GridControl_LayoutControlItem, Me.Add_Socket_SimpleButton_LayoutControlItem, Me.Delete_Socket_SimpleButton_LayoutControlItem, Me.EmptySpaceItem1, Me.Clear_Socket_Count_SimpleButton_LayoutControlItem})
        Me.Socket_Management_LayoutControlGroup.Name = "Root"
        Me.Socket_Management_LayoutControlGroup.Size = New System.Drawing.Size(591, 394)
        Me.Socket_Management_LayoutControlGroup.TextVisible = False
        '
        'Socket_Management_GridControl_LayoutControlItem
        '
        Me.Socket_Management_GridControl_LayoutControlItem.Control = Me.Socket_Management_GridControl
        Me.Socket_Management_GridControl_LayoutControlItem.Location = New System.Drawing.Point(0, 34)
        Me.Socket_Management_GridControl_LayoutControlItem.Name = "Socket_Management_GridControl_LayoutControlItem"
        Me.Socket_Management_GridControl_LayoutControlItem.Size = New System.Drawing.Size(571, 340)
        Me.Socket_Management_GridControl_LayoutControlItem.TextVisible = False
        '
        'Add_Socket_SimpleButton_LayoutControlItem
        '
        Me.Add_Socket_SimpleButton_LayoutControlItem.Control = Me.Add_Socket_SimpleButton
        Me.Add_Socket_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(143, 0)
        Me.Add_Socket_SimpleButton_LayoutControlItem.Name = "Add_Socket_SimpleButton_LayoutControlItem"
        Me.Add_Socket_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Add_Socket_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(143, 34)
        Me.Add_Socket_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Delete_Socket_SimpleButton_LayoutControlItem
        '
        Me.Delete_Socket_SimpleButton_LayoutControlItem.Control = Me.Delete_Socket_SimpleButton
        Me.Delete_Socket_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(286, 0)
        Me.Delete_Socket_SimpleButton_LayoutControlItem.Name = "Delete_Socket_SimpleButton_LayoutControlItem"
        Me.Delete_Socket_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Delete_Socket_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(142, 34)
        Me.Delete_Socket_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(143, 34)
        '
        'Clear_Socket_Count_SimpleButton_LayoutControlItem
        '
        Me.Clear_Socket_Count_SimpleButton_LayoutControlItem.Control = Me.Clear_Socket_Count_SimpleButton
        resources.ApplyResources(Me.Clear_Socket_Count_SimpleButton_LayoutControlItem, "Clear_Socket_Count_SimpleButton_LayoutControlItem")
        Me.Clear_Socket_Count_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(428, 0)
        Me.Clear_Socket_Count_SimpleButton_LayoutControlItem.Name = "Clear_Socket_Count_SimpleButton_LayoutControlItem"
        Me.Clear_Socket_Count_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Clear_Socket_Count_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(143, 34)
        Me.Clear_Socket_Count_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Socket_Management
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Socket_Management_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.SvgImage = My.Resources.Resources.hex_wrench
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Socket_Management"
        CType(Me.Socket_Management_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Socket_Management_LayoutControl.ResumeLayout(False)
        CType(Me.Socket_Management_GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Management_GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Management_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Management_GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Add_Socket_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Delete_Socket_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Clear_Socket_Count_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Socket_Management_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Socket_Management_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Delete_Socket_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Add_Socket_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Socket_Management_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents Socket_Management_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Socket_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Socket_Description_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Socket_Max_Use_Count_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents Socket_Current_Use_Count_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Socket_Management_GridControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Add_Socket_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Delete_Socket_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents RepositoryItemSpinEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents Clear_Socket_Count_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Clear_Socket_Count_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
