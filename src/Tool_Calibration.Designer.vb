<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tool_Calibration
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tool_Calibration))
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.OK_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Value_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Value_LabelControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OK_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GridControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Status_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Value_LabelControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OK_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status_EmptySpaceItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl
        '
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.AllowCustomization = False
        Me.LayoutControl.Controls.Add(Me.GridControl)
        Me.LayoutControl.Controls.Add(Me.OK_SimpleButton)
        Me.LayoutControl.Controls.Add(Me.Value_LabelControl)
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(570, 123, 650, 400)
        Me.LayoutControl.Root = Me.Root
        '
        'GridControl
        '
        resources.ApplyResources(Me.GridControl, "GridControl")
        Me.GridControl.EmbeddedNavigator.AccessibleDescription = resources.GetString("GridControl.EmbeddedNavigator.AccessibleDescription")
        Me.GridControl.EmbeddedNavigator.AccessibleName = resources.GetString("GridControl.EmbeddedNavigator.AccessibleName")
        Me.GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("GridControl.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.GridControl.EmbeddedNavigator.Anchor = CType(resources.GetObject("GridControl.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GridControl.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("GridControl.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.GridControl.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("GridControl.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.GridControl.EmbeddedNavigator.ImeMode = CType(resources.GetObject("GridControl.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GridControl.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("GridControl.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.GridControl.EmbeddedNavigator.TextLocation = CType(resources.GetObject("GridControl.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.GridControl.EmbeddedNavigator.ToolTip = resources.GetString("GridControl.EmbeddedNavigator.ToolTip")
        Me.GridControl.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("GridControl.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.GridControl.EmbeddedNavigator.ToolTipTitle = resources.GetString("GridControl.EmbeddedNavigator.ToolTipTitle")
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
        Me.GridColumn1.FieldName = "Torque_DataTable_Columns_Index"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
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
        Me.GridColumn2.FieldName = "Torque_DataTable_Columns_Value"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        Me.GridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn2.OptionsColumn.AllowMove = False
        Me.GridColumn2.OptionsColumn.AllowSize = False
        '
        'OK_SimpleButton
        '
        resources.ApplyResources(Me.OK_SimpleButton, "OK_SimpleButton")
        Me.OK_SimpleButton.Appearance.Font = CType(resources.GetObject("OK_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.OK_SimpleButton.Appearance.Options.UseFont = True
        Me.OK_SimpleButton.Name = "OK_SimpleButton"
        Me.OK_SimpleButton.StyleController = Me.LayoutControl
        '
        'Value_LabelControl
        '
        resources.ApplyResources(Me.Value_LabelControl, "Value_LabelControl")
        Me.Value_LabelControl.Appearance.Font = CType(resources.GetObject("Value_LabelControl.Appearance.Font"), System.Drawing.Font)
        Me.Value_LabelControl.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Value_LabelControl.Appearance.Options.UseFont = True
        Me.Value_LabelControl.Appearance.Options.UseForeColor = True
        Me.Value_LabelControl.Appearance.Options.UseTextOptions = True
        Me.Value_LabelControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Value_LabelControl.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Value_LabelControl.AppearanceHovered.Font = CType(resources.GetObject("Value_LabelControl.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Value_LabelControl.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Value_LabelControl.AppearanceHovered.Options.UseFont = True
        Me.Value_LabelControl.AppearanceHovered.Options.UseForeColor = True
        Me.Value_LabelControl.AppearanceHovered.Options.UseTextOptions = True
        Me.Value_LabelControl.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Value_LabelControl.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Value_LabelControl.AppearancePressed.Font = CType(resources.GetObject("Value_LabelControl.AppearancePressed.Font"), System.Drawing.Font)
        Me.Value_LabelControl.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Value_LabelControl.AppearancePressed.Options.UseFont = True
        Me.Value_LabelControl.AppearancePressed.Options.UseForeColor = True
        Me.Value_LabelControl.AppearancePressed.Options.UseTextOptions = True
        Me.Value_LabelControl.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Value_LabelControl.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Value_LabelControl.Name = "Value_LabelControl"
        Me.Value_LabelControl.StyleController = Me.LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Value_LabelControl_LayoutControlItem, Me.OK_SimpleButton_LayoutControlItem, Me.GridControl_LayoutControlItem, Me.Status_EmptySpaceItem})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.Root.Size = New System.Drawing.Size(528, 373)
        Me.Root.TextVisible = False
        '
        'Value_LabelControl_LayoutControlItem
        '
        Me.Value_LabelControl_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Value_LabelControl_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Value_LabelControl_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        resources.ApplyResources(Me.Value_LabelControl_LayoutControlItem, "Value_LabelControl_LayoutControlItem")
        Me.Value_LabelControl_LayoutControlItem.Control = Me.Value_LabelControl
        Me.Value_LabelControl_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Value_LabelControl_LayoutControlItem.Name = "Value_LabelControl_LayoutControlItem"
        Me.Value_LabelControl_LayoutControlItem.Size = New System.Drawing.Size(518, 163)
        Me.Value_LabelControl_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Value_LabelControl_LayoutControlItem.TextSize = New System.Drawing.Size(63, 28)
        '
        'OK_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.OK_SimpleButton_LayoutControlItem, "OK_SimpleButton_LayoutControlItem")
        Me.OK_SimpleButton_LayoutControlItem.Control = Me.OK_SimpleButton
        Me.OK_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(259, 337)
        Me.OK_SimpleButton_LayoutControlItem.Name = "OK_SimpleButton_LayoutControlItem"
        Me.OK_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(259, 26)
        Me.OK_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.OK_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'GridControl_LayoutControlItem
        '
        resources.ApplyResources(Me.GridControl_LayoutControlItem, "GridControl_LayoutControlItem")
        Me.GridControl_LayoutControlItem.Control = Me.GridControl
        Me.GridControl_LayoutControlItem.Location = New System.Drawing.Point(0, 163)
        Me.GridControl_LayoutControlItem.Name = "GridControl_LayoutControlItem"
        Me.GridControl_LayoutControlItem.Size = New System.Drawing.Size(518, 174)
        Me.GridControl_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.GridControl_LayoutControlItem.TextVisible = False
        '
        'Status_EmptySpaceItem
        '
        Me.Status_EmptySpaceItem.AllowHotTrack = False
        Me.Status_EmptySpaceItem.AppearanceItemCaption.BackColor = System.Drawing.Color.Red
        Me.Status_EmptySpaceItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.White
        Me.Status_EmptySpaceItem.AppearanceItemCaption.Options.UseBackColor = True
        Me.Status_EmptySpaceItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Status_EmptySpaceItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.Status_EmptySpaceItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Status_EmptySpaceItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Status_EmptySpaceItem.Location = New System.Drawing.Point(0, 337)
        Me.Status_EmptySpaceItem.Name = "Status_EmptySpaceItem"
        Me.Status_EmptySpaceItem.Size = New System.Drawing.Size(259, 26)
        resources.ApplyResources(Me.Status_EmptySpaceItem, "Status_EmptySpaceItem")
        Me.Status_EmptySpaceItem.TextSize = New System.Drawing.Size(63, 0)
        Me.Status_EmptySpaceItem.TextVisible = True
        '
        'Tool_Calibration
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImage = My.Resources.Resources.maintenance
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tool_Calibration"
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Value_LabelControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OK_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status_EmptySpaceItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents OK_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Value_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Value_LabelControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OK_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Status_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
