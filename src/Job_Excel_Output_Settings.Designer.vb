<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Job_Excel_Output_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Job_Excel_Output_Settings))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Excel_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Excel_Path_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.Excel_Path_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.NavigationFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationFrame.SuspendLayout()
        Me.Excel_NavigationPage.SuspendLayout()
        CType(Me.Excel_Path_GroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Excel_Path_GroupControl.SuspendLayout()
        CType(Me.Excel_Path_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NavigationFrame
        '
        Me.NavigationFrame.Controls.Add(Me.Excel_NavigationPage)
        resources.ApplyResources(Me.NavigationFrame, "NavigationFrame")
        Me.NavigationFrame.Name = "NavigationFrame"
        Me.NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.Excel_NavigationPage})
        Me.NavigationFrame.SelectedPage = Me.Excel_NavigationPage
        '
        'Excel_NavigationPage
        '
        resources.ApplyResources(Me.Excel_NavigationPage, "Excel_NavigationPage")
        Me.Excel_NavigationPage.Controls.Add(Me.Excel_Path_GroupControl)
        Me.Excel_NavigationPage.Name = "Excel_NavigationPage"
        '
        'Excel_Path_GroupControl
        '
        Me.Excel_Path_GroupControl.AppearanceCaption.Font = CType(resources.GetObject("Excel_Path_GroupControl.AppearanceCaption.Font"), System.Drawing.Font)
        Me.Excel_Path_GroupControl.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.Excel_Path_GroupControl.AppearanceCaption.Options.UseFont = True
        Me.Excel_Path_GroupControl.AppearanceCaption.Options.UseForeColor = True
        Me.Excel_Path_GroupControl.Controls.Add(Me.Excel_Path_MemoEdit)
        ButtonImageOptions1.SvgImage = Global.TELVIRIX.My.Resources.Resources.actions_zoom
        ButtonImageOptions1.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.Excel_Path_GroupControl.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(resources.GetString("Excel_Path_GroupControl.CustomHeaderButtons"), CType(resources.GetObject("Excel_Path_GroupControl.CustomHeaderButtons1"), Boolean), ButtonImageOptions1, CType(resources.GetObject("Excel_Path_GroupControl.CustomHeaderButtons2"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("Excel_Path_GroupControl.CustomHeaderButtons3"), CType(resources.GetObject("Excel_Path_GroupControl.CustomHeaderButtons4"), Integer), CType(resources.GetObject("Excel_Path_GroupControl.CustomHeaderButtons5"), Boolean), CType(resources.GetObject("Excel_Path_GroupControl.CustomHeaderButtons6"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Excel_Path_GroupControl.CustomHeaderButtons7"), Boolean), CType(resources.GetObject("Excel_Path_GroupControl.CustomHeaderButtons8"), Boolean), CType(resources.GetObject("Excel_Path_GroupControl.CustomHeaderButtons9"), Boolean), resources.GetObject("Excel_Path_GroupControl.CustomHeaderButtons10"), CType(resources.GetObject("Excel_Path_GroupControl.CustomHeaderButtons11"), Integer))})
        Me.Excel_Path_GroupControl.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        resources.ApplyResources(Me.Excel_Path_GroupControl, "Excel_Path_GroupControl")
        Me.Excel_Path_GroupControl.Name = "Excel_Path_GroupControl"
        '
        'Excel_Path_MemoEdit
        '
        resources.ApplyResources(Me.Excel_Path_MemoEdit, "Excel_Path_MemoEdit")
        Me.Excel_Path_MemoEdit.Name = "Excel_Path_MemoEdit"
        Me.Excel_Path_MemoEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("Excel_Path_MemoEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.Excel_Path_MemoEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.Excel_Path_MemoEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.Excel_Path_MemoEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.Excel_Path_MemoEdit.Properties.ReadOnly = True
        '
        'Job_Excel_Output_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.NavigationFrame)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("Job_Excel_Output_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.IconOptions.SvgImage = Global.TELVIRIX.My.Resources.Resources.exporttoxls
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Job_Excel_Output_Settings"
        Me.ShowInTaskbar = False
        CType(Me.NavigationFrame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationFrame.ResumeLayout(False)
        Me.Excel_NavigationPage.ResumeLayout(False)
        CType(Me.Excel_Path_GroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Excel_Path_GroupControl.ResumeLayout(False)
        CType(Me.Excel_Path_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Excel_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Excel_Path_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Excel_Path_MemoEdit As DevExpress.XtraEditors.MemoEdit
End Class
