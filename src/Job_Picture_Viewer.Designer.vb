<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Job_Picture_Viewer
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Job_Picture_Viewer))
        Me.Background_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Background_Picture_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Background_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Background_Picture_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.Background_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Background_Settings_LayoutControl.SuspendLayout()
        CType(Me.Background_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Background_Picture_SidePanel_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Background_Settings_LayoutControl
        '
        Me.Background_Settings_LayoutControl.AllowCustomization = False
        Me.Background_Settings_LayoutControl.Controls.Add(Me.Background_Picture_SidePanel)
        resources.ApplyResources(Me.Background_Settings_LayoutControl, "Background_Settings_LayoutControl")
        Me.Background_Settings_LayoutControl.LookAndFeel.SkinName = "Office 2019 Colorful"
        Me.Background_Settings_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Background_Settings_LayoutControl.Name = "Background_Settings_LayoutControl"
        Me.Background_Settings_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(687, 126, 707, 720)
        Me.Background_Settings_LayoutControl.Root = Me.Background_Settings_LayoutControlGroup
        '
        'Background_Picture_SidePanel
        '
        resources.ApplyResources(Me.Background_Picture_SidePanel, "Background_Picture_SidePanel")
        Me.Background_Picture_SidePanel.Name = "Background_Picture_SidePanel"
        '
        'Background_Settings_LayoutControlGroup
        '
        Me.Background_Settings_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.Background_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Background_Settings_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Background_Picture_SidePanel_LayoutControlItem})
        Me.Background_Settings_LayoutControlGroup.Name = "Background_Settings_LayoutControlGroup"
        Me.Background_Settings_LayoutControlGroup.Size = New System.Drawing.Size(668, 457)
        Me.Background_Settings_LayoutControlGroup.TextVisible = False
        '
        'Background_Picture_SidePanel_LayoutControlItem
        '
        Me.Background_Picture_SidePanel_LayoutControlItem.Control = Me.Background_Picture_SidePanel
        Me.Background_Picture_SidePanel_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Background_Picture_SidePanel_LayoutControlItem.Name = "Background_Picture_SidePanel_LayoutControlItem"
        Me.Background_Picture_SidePanel_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 3)
        Me.Background_Picture_SidePanel_LayoutControlItem.Size = New System.Drawing.Size(648, 437)
        Me.Background_Picture_SidePanel_LayoutControlItem.TextVisible = False
        '
        'Job_Picture_Viewer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Background_Settings_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("Job_Picture_Viewer.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Job_Picture_Viewer"
        Me.ShowInTaskbar = False
        CType(Me.Background_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Background_Settings_LayoutControl.ResumeLayout(False)
        CType(Me.Background_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Background_Picture_SidePanel_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Background_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Background_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Background_Picture_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Background_Picture_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
