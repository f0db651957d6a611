<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Order_List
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Order_List))
        Dim WindowsUIButtonImageOptions1 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim WindowsUIButtonImageOptions2 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Dim WindowsUIButtonImageOptions3 As DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions = New DevExpress.XtraBars.Docking2010.WindowsUIButtonImageOptions()
        Me.windowsUIButtonPanel = New DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel()
        Me.Order_List_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Order_List_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Order_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Last_Time_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.Order_List_GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Order_List_GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'windowsUIButtonPanel
        '
        resources.ApplyResources(Me.windowsUIButtonPanel, "windowsUIButtonPanel")
        Me.windowsUIButtonPanel.AppearanceButton.Hovered.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.windowsUIButtonPanel.AppearanceButton.Hovered.FontSizeDelta = CType(resources.GetObject("windowsUIButtonPanel.AppearanceButton.Hovered.FontSizeDelta"), Integer)
        Me.windowsUIButtonPanel.AppearanceButton.Hovered.ForeColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.windowsUIButtonPanel.AppearanceButton.Hovered.Options.UseBackColor = True
        Me.windowsUIButtonPanel.AppearanceButton.Hovered.Options.UseFont = True
        Me.windowsUIButtonPanel.AppearanceButton.Hovered.Options.UseForeColor = True
        Me.windowsUIButtonPanel.AppearanceButton.Normal.FontSizeDelta = CType(resources.GetObject("windowsUIButtonPanel.AppearanceButton.Normal.FontSizeDelta"), Integer)
        Me.windowsUIButtonPanel.AppearanceButton.Normal.Options.UseFont = True
        Me.windowsUIButtonPanel.AppearanceButton.Pressed.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.windowsUIButtonPanel.AppearanceButton.Pressed.FontSizeDelta = CType(resources.GetObject("windowsUIButtonPanel.AppearanceButton.Pressed.FontSizeDelta"), Integer)
        Me.windowsUIButtonPanel.AppearanceButton.Pressed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.windowsUIButtonPanel.AppearanceButton.Pressed.Options.UseBackColor = True
        Me.windowsUIButtonPanel.AppearanceButton.Pressed.Options.UseFont = True
        Me.windowsUIButtonPanel.AppearanceButton.Pressed.Options.UseForeColor = True
        Me.windowsUIButtonPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer))
        WindowsUIButtonImageOptions1.ImageUri.Uri = ""
        WindowsUIButtonImageOptions3.ImageUri.Uri = ""
        Me.windowsUIButtonPanel.Buttons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons"), CType(resources.GetObject("windowsUIButtonPanel.Buttons1"), Boolean), WindowsUIButtonImageOptions1, CType(resources.GetObject("windowsUIButtonPanel.Buttons2"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons3"), CType(resources.GetObject("windowsUIButtonPanel.Buttons4"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons5"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons6"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons7"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons8"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons9"), Boolean), resources.GetObject("windowsUIButtonPanel.Buttons10"), CType(resources.GetObject("windowsUIButtonPanel.Buttons11"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons12"), Boolean)), New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons13"), CType(resources.GetObject("windowsUIButtonPanel.Buttons14"), Boolean), WindowsUIButtonImageOptions2, CType(resources.GetObject("windowsUIButtonPanel.Buttons15"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons16"), CType(resources.GetObject("windowsUIButtonPanel.Buttons17"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons18"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons19"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons20"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons21"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons22"), Boolean), resources.GetObject("windowsUIButtonPanel.Buttons23"), CType(resources.GetObject("windowsUIButtonPanel.Buttons24"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons25"), Boolean)), New DevExpress.XtraBars.Docking2010.WindowsUIButton(resources.GetString("windowsUIButtonPanel.Buttons26"), CType(resources.GetObject("windowsUIButtonPanel.Buttons27"), Boolean), WindowsUIButtonImageOptions3, CType(resources.GetObject("windowsUIButtonPanel.Buttons28"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("windowsUIButtonPanel.Buttons29"), CType(resources.GetObject("windowsUIButtonPanel.Buttons30"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons31"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons32"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("windowsUIButtonPanel.Buttons33"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons34"), Boolean), CType(resources.GetObject("windowsUIButtonPanel.Buttons35"), Boolean), resources.GetObject("windowsUIButtonPanel.Buttons36"), CType(resources.GetObject("windowsUIButtonPanel.Buttons37"), Integer), CType(resources.GetObject("windowsUIButtonPanel.Buttons38"), Boolean))})
        Me.windowsUIButtonPanel.EnableImageTransparency = True
        Me.windowsUIButtonPanel.ForeColor = System.Drawing.Color.White
        Me.windowsUIButtonPanel.Name = "windowsUIButtonPanel"
        Me.windowsUIButtonPanel.UseButtonBackgroundImages = False
        '
        'Order_List_GridControl
        '
        resources.ApplyResources(Me.Order_List_GridControl, "Order_List_GridControl")
        Me.Order_List_GridControl.EmbeddedNavigator.AccessibleDescription = resources.GetString("Order_List_GridControl.EmbeddedNavigator.AccessibleDescription")
        Me.Order_List_GridControl.EmbeddedNavigator.AccessibleName = resources.GetString("Order_List_GridControl.EmbeddedNavigator.AccessibleName")
        Me.Order_List_GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("Order_List_GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.Order_List_GridControl.EmbeddedNavigator.Anchor = CType(resources.GetObject("Order_List_GridControl.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Order_List_GridControl.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("Order_List_GridControl.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.Order_List_GridControl.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("Order_List_GridControl.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.Order_List_GridControl.EmbeddedNavigator.ImeMode = CType(resources.GetObject("Order_List_GridControl.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Order_List_GridControl.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("Order_List_GridControl.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.Order_List_GridControl.EmbeddedNavigator.TextLocation = CType(resources.GetObject("Order_List_GridControl.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.Order_List_GridControl.EmbeddedNavigator.ToolTip = resources.GetString("Order_List_GridControl.EmbeddedNavigator.ToolTip")
        Me.Order_List_GridControl.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("Order_List_GridControl.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.Order_List_GridControl.EmbeddedNavigator.ToolTipTitle = resources.GetString("Order_List_GridControl.EmbeddedNavigator.ToolTipTitle")
        Me.Order_List_GridControl.MainView = Me.Order_List_GridView
        Me.Order_List_GridControl.Name = "Order_List_GridControl"
        Me.Order_List_GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1, Me.RepositoryItemTextEdit1})
        Me.Order_List_GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Order_List_GridView})
        '
        'Order_List_GridView
        '
        resources.ApplyResources(Me.Order_List_GridView, "Order_List_GridView")
        Me.Order_List_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ID_GridColumn, Me.Order_Name_GridColumn, Me.Last_Time_GridColumn})
        Me.Order_List_GridView.DetailHeight = 375
        Me.Order_List_GridView.GridControl = Me.Order_List_GridControl
        Me.Order_List_GridView.Name = "Order_List_GridView"
        Me.Order_List_GridView.OptionsCustomization.AllowColumnMoving = False
        Me.Order_List_GridView.OptionsCustomization.AllowColumnResizing = False
        Me.Order_List_GridView.OptionsCustomization.AllowFilter = False
        Me.Order_List_GridView.OptionsCustomization.AllowGroup = False
        Me.Order_List_GridView.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.[False]
        Me.Order_List_GridView.OptionsCustomization.AllowQuickHideColumns = False
        Me.Order_List_GridView.OptionsCustomization.AllowSort = False
        Me.Order_List_GridView.OptionsFilter.AllowFilterEditor = False
        Me.Order_List_GridView.OptionsMenu.EnableColumnMenu = False
        Me.Order_List_GridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.Order_List_GridView.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.Order_List_GridView.OptionsView.ShowGroupPanel = False
        Me.Order_List_GridView.OptionsView.ShowIndicator = False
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
        Me.ID_GridColumn.MaxWidth = 70
        Me.ID_GridColumn.Name = "ID_GridColumn"
        Me.ID_GridColumn.OptionsColumn.AllowEdit = False
        '
        'Order_Name_GridColumn
        '
        Me.Order_Name_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Order_Name_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Order_Name_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Order_Name_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Order_Name_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Order_Name_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Order_Name_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Order_Name_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Order_Name_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Order_Name_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Order_Name_GridColumn, "Order_Name_GridColumn")
        Me.Order_Name_GridColumn.FieldName = "Name"
        Me.Order_Name_GridColumn.Name = "Order_Name_GridColumn"
        Me.Order_Name_GridColumn.OptionsColumn.AllowEdit = False
        '
        'Last_Time_GridColumn
        '
        Me.Last_Time_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Last_Time_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Last_Time_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Last_Time_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Last_Time_GridColumn.AppearanceHeader.ForeColor = System.Drawing.Color.Black
        Me.Last_Time_GridColumn.AppearanceHeader.Options.UseForeColor = True
        Me.Last_Time_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Last_Time_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Last_Time_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Last_Time_GridColumn, "Last_Time_GridColumn")
        Me.Last_Time_GridColumn.FieldName = "New_time"
        Me.Last_Time_GridColumn.Name = "Last_Time_GridColumn"
        Me.Last_Time_GridColumn.OptionsColumn.AllowEdit = False
        '
        'RepositoryItemButtonEdit1
        '
        resources.ApplyResources(Me.RepositoryItemButtonEdit1, "RepositoryItemButtonEdit1")
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'RepositoryItemTextEdit1
        '
        resources.ApplyResources(Me.RepositoryItemTextEdit1, "RepositoryItemTextEdit1")
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'Order_List
        '
        resources.ApplyResources(Me, "$this")
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Order_List_GridControl)
        Me.Controls.Add(Me.windowsUIButtonPanel)
        Me.IconOptions.Icon = CType(resources.GetObject("Order_List.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "Order_List"
        CType(Me.Order_List_GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Order_List_GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents windowsUIButtonPanel As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel
    Private WithEvents Order_List_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Order_List_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Order_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Last_Time_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
