<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Multi_Job_Selection
    Inherits DevExpress.XtraEditors.XtraForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오. 
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Multi_Job_Selection))
        Me.Multi_Job_Selection_List_GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Multi_Job_Selection_List_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Job_ID_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Job_Name_GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.Multi_Job_Selection_List_GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Multi_Job_Selection_List_GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Multi_Job_Selection_List_GridControl
        '
        resources.ApplyResources(Me.Multi_Job_Selection_List_GridControl, "Multi_Job_Selection_List_GridControl")
        Me.Multi_Job_Selection_List_GridControl.MainView = Me.Multi_Job_Selection_List_GridView
        Me.Multi_Job_Selection_List_GridControl.Name = "Multi_Job_Selection_List_GridControl"
        Me.Multi_Job_Selection_List_GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Multi_Job_Selection_List_GridView})
        '
        'Multi_Job_Selection_List_GridView
        '
        Me.Multi_Job_Selection_List_GridView.Appearance.FocusedCell.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Multi_Job_Selection_List_GridView.Appearance.FocusedCell.Options.UseBackColor = True
        Me.Multi_Job_Selection_List_GridView.Appearance.FocusedRow.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Multi_Job_Selection_List_GridView.Appearance.FocusedRow.Options.UseBackColor = True
        Me.Multi_Job_Selection_List_GridView.Appearance.Row.Font = CType(resources.GetObject("Multi_Job_Selection_List_GridView.Appearance.Row.Font"), System.Drawing.Font)
        Me.Multi_Job_Selection_List_GridView.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.Multi_Job_Selection_List_GridView.Appearance.Row.Options.UseFont = True
        Me.Multi_Job_Selection_List_GridView.Appearance.Row.Options.UseForeColor = True
        Me.Multi_Job_Selection_List_GridView.Appearance.Row.Options.UseTextOptions = True
        Me.Multi_Job_Selection_List_GridView.Appearance.Row.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.Multi_Job_Selection_List_GridView.Appearance.ViewCaption.Font = CType(resources.GetObject("Multi_Job_Selection_List_GridView.Appearance.ViewCaption.Font"), System.Drawing.Font)
        Me.Multi_Job_Selection_List_GridView.Appearance.ViewCaption.ForeColor = System.Drawing.Color.Black
        Me.Multi_Job_Selection_List_GridView.Appearance.ViewCaption.Options.UseFont = True
        Me.Multi_Job_Selection_List_GridView.Appearance.ViewCaption.Options.UseForeColor = True
        Me.Multi_Job_Selection_List_GridView.ColumnPanelRowHeight = 0
        Me.Multi_Job_Selection_List_GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Job_ID_GridColumn, Me.Job_Name_GridColumn})
        Me.Multi_Job_Selection_List_GridView.DetailHeight = 375
        Me.Multi_Job_Selection_List_GridView.FooterPanelHeight = 0
        Me.Multi_Job_Selection_List_GridView.GridControl = Me.Multi_Job_Selection_List_GridControl
        Me.Multi_Job_Selection_List_GridView.GroupRowHeight = 0
        Me.Multi_Job_Selection_List_GridView.LevelIndent = 0
        Me.Multi_Job_Selection_List_GridView.Name = "Multi_Job_Selection_List_GridView"
        Me.Multi_Job_Selection_List_GridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.Multi_Job_Selection_List_GridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.Multi_Job_Selection_List_GridView.OptionsBehavior.Editable = False
        Me.Multi_Job_Selection_List_GridView.OptionsBehavior.ReadOnly = True
        Me.Multi_Job_Selection_List_GridView.OptionsCustomization.AllowColumnMoving = False
        Me.Multi_Job_Selection_List_GridView.OptionsCustomization.AllowColumnResizing = False
        Me.Multi_Job_Selection_List_GridView.OptionsCustomization.AllowFilter = False
        Me.Multi_Job_Selection_List_GridView.OptionsCustomization.AllowRowSizing = True
        Me.Multi_Job_Selection_List_GridView.OptionsCustomization.AllowSort = False
        Me.Multi_Job_Selection_List_GridView.OptionsFilter.AllowFilterEditor = False
        Me.Multi_Job_Selection_List_GridView.OptionsMenu.ShowGroupSortSummaryItems = False
        Me.Multi_Job_Selection_List_GridView.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.Multi_Job_Selection_List_GridView.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.Multi_Job_Selection_List_GridView.OptionsView.ShowColumnHeaders = False
        Me.Multi_Job_Selection_List_GridView.OptionsView.ShowDetailButtons = False
        Me.Multi_Job_Selection_List_GridView.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.Multi_Job_Selection_List_GridView.OptionsView.ShowGroupPanel = False
        Me.Multi_Job_Selection_List_GridView.OptionsView.ShowIndicator = False
        Me.Multi_Job_Selection_List_GridView.PreviewIndent = 0
        Me.Multi_Job_Selection_List_GridView.RowHeight = 50
        resources.ApplyResources(Me.Multi_Job_Selection_List_GridView, "Multi_Job_Selection_List_GridView")
        Me.Multi_Job_Selection_List_GridView.ViewCaptionHeight = 54
        '
        'Job_ID_GridColumn
        '
        Me.Job_ID_GridColumn.AppearanceCell.Font = CType(resources.GetObject("Job_ID_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.Job_ID_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Job_ID_GridColumn.AppearanceCell.Options.UseFont = True
        Me.Job_ID_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Job_ID_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Job_ID_GridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_ID_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_ID_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("Job_ID_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.Job_ID_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.Job_ID_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Job_ID_GridColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_ID_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Job_ID_GridColumn, "Job_ID_GridColumn")
        Me.Job_ID_GridColumn.FieldName = "Job_ID"
        Me.Job_ID_GridColumn.Name = "Job_ID_GridColumn"
        Me.Job_ID_GridColumn.OptionsColumn.AllowEdit = False
        Me.Job_ID_GridColumn.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.Job_ID_GridColumn.OptionsColumn.AllowMove = False
        Me.Job_ID_GridColumn.OptionsColumn.ReadOnly = True
        Me.Job_ID_GridColumn.OptionsEditForm.Caption = resources.GetString("Job_ID_GridColumn.OptionsEditForm.Caption")
        Me.Job_ID_GridColumn.OptionsEditForm.CaptionLocation = DevExpress.XtraGrid.EditForm.EditFormColumnCaptionLocation.None
        '
        'Job_Name_GridColumn
        '
        Me.Job_Name_GridColumn.AppearanceCell.Font = CType(resources.GetObject("Job_Name_GridColumn.AppearanceCell.Font"), System.Drawing.Font)
        Me.Job_Name_GridColumn.AppearanceCell.ForeColor = System.Drawing.Color.Black
        Me.Job_Name_GridColumn.AppearanceCell.Options.UseFont = True
        Me.Job_Name_GridColumn.AppearanceCell.Options.UseForeColor = True
        Me.Job_Name_GridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.Job_Name_GridColumn.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Name_GridColumn.AppearanceHeader.Font = CType(resources.GetObject("Job_Name_GridColumn.AppearanceHeader.Font"), System.Drawing.Font)
        Me.Job_Name_GridColumn.AppearanceHeader.Options.UseFont = True
        Me.Job_Name_GridColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.Job_Name_GridColumn.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Job_Name_GridColumn, "Job_Name_GridColumn")
        Me.Job_Name_GridColumn.FieldName = "Job_Name"
        Me.Job_Name_GridColumn.Name = "Job_Name_GridColumn"
        Me.Job_Name_GridColumn.OptionsColumn.AllowEdit = False
        Me.Job_Name_GridColumn.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.Job_Name_GridColumn.OptionsColumn.AllowMove = False
        Me.Job_Name_GridColumn.OptionsColumn.ReadOnly = True
        Me.Job_Name_GridColumn.OptionsEditForm.Caption = resources.GetString("Job_Name_GridColumn.OptionsEditForm.Caption")
        Me.Job_Name_GridColumn.OptionsEditForm.CaptionLocation = DevExpress.XtraGrid.EditForm.EditFormColumnCaptionLocation.None
        '
        'Confirm_SimpleButton
        '
        Me.Confirm_SimpleButton.Appearance.Font = CType(resources.GetObject("Confirm_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Confirm_SimpleButton.Appearance.Options.UseFont = True
        Me.Confirm_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Confirm_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Confirm_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Confirm_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Confirm_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Confirm_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Confirm_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Confirm_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Confirm_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Green
        Me.Confirm_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Confirm_SimpleButton.AppearancePressed.Options.UseForeColor = True
        resources.ApplyResources(Me.Confirm_SimpleButton, "Confirm_SimpleButton")
        Me.Confirm_SimpleButton.Name = "Confirm_SimpleButton"
        '
        'Multi_Job_Selection
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Confirm_SimpleButton)
        Me.Controls.Add(Me.Multi_Job_Selection_List_GridControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("Multi_Job_Selection.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Multi_Job_Selection"
        Me.ShowInTaskbar = False
        CType(Me.Multi_Job_Selection_List_GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Multi_Job_Selection_List_GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Multi_Job_Selection_List_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Multi_Job_Selection_List_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Job_ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Job_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
