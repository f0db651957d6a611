<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Background_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Background_Settings))
        Me.Background_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Background_Picture_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Background_Settings_Load_Picture_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Background_Settings_Close_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Background_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Background_Picture_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Background_Settings_Load_Picture_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Background_Settings_Close_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Background_Image_OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.Background_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Background_Settings_LayoutControl.SuspendLayout()
        CType(Me.Background_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Background_Picture_SidePanel_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Background_Settings_Load_Picture_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Background_Settings_Close_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Background_Settings_LayoutControl
        '
        Me.Background_Settings_LayoutControl.AllowCustomization = False
        Me.Background_Settings_LayoutControl.Controls.Add(Me.Background_Picture_SidePanel)
        Me.Background_Settings_LayoutControl.Controls.Add(Me.Background_Settings_Load_Picture_SimpleButton)
        Me.Background_Settings_LayoutControl.Controls.Add(Me.Background_Settings_Close_SimpleButton)
        resources.ApplyResources(Me.Background_Settings_LayoutControl, "Background_Settings_LayoutControl")
        Me.Background_Settings_LayoutControl.LookAndFeel.SkinName = "Visual Studio 2013 Dark"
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
        'Background_Settings_Load_Picture_SimpleButton
        '
        Me.Background_Settings_Load_Picture_SimpleButton.Appearance.Font = CType(resources.GetObject("Background_Settings_Load_Picture_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Background_Settings_Load_Picture_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Background_Settings_Load_Picture_SimpleButton.Appearance.Options.UseFont = True
        Me.Background_Settings_Load_Picture_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Background_Settings_Load_Picture_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Background_Settings_Load_Picture_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Background_Settings_Load_Picture_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Background_Settings_Load_Picture_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Background_Settings_Load_Picture_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Background_Settings_Load_Picture_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.DimGray
        Me.Background_Settings_Load_Picture_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Background_Settings_Load_Picture_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Background_Settings_Load_Picture_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Background_Settings_Load_Picture_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Background_Settings_Load_Picture_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Background_Settings_Load_Picture_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Background_Settings_Load_Picture_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Background_Settings_Load_Picture_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Background_Settings_Load_Picture_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Background_Settings_Load_Picture_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Background_Settings_Load_Picture_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Background_Settings_Load_Picture_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Background_Settings_Load_Picture_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Background_Settings_Load_Picture_SimpleButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.Background_Settings_Load_Picture_SimpleButton.ImageOptions.ImageToTextIndent = 30
        Me.Background_Settings_Load_Picture_SimpleButton.ImageOptions.SvgImage = CType(resources.GetObject("Background_Settings_Load_Picture_SimpleButton.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        resources.ApplyResources(Me.Background_Settings_Load_Picture_SimpleButton, "Background_Settings_Load_Picture_SimpleButton")
        Me.Background_Settings_Load_Picture_SimpleButton.Name = "Background_Settings_Load_Picture_SimpleButton"
        Me.Background_Settings_Load_Picture_SimpleButton.StyleController = Me.Background_Settings_LayoutControl
        '
        'Background_Settings_Close_SimpleButton
        '
        Me.Background_Settings_Close_SimpleButton.Appearance.Font = CType(resources.GetObject("Background_Settings_Close_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Background_Settings_Close_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Background_Settings_Close_SimpleButton.Appearance.Options.UseFont = True
        Me.Background_Settings_Close_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Background_Settings_Close_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Background_Settings_Close_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Background_Settings_Close_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Background_Settings_Close_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Background_Settings_Close_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Background_Settings_Close_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.DimGray
        Me.Background_Settings_Close_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Background_Settings_Close_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Background_Settings_Close_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Background_Settings_Close_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Background_Settings_Close_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Background_Settings_Close_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Background_Settings_Close_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Background_Settings_Close_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Background_Settings_Close_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Background_Settings_Close_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Background_Settings_Close_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Background_Settings_Close_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Background_Settings_Close_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Background_Settings_Close_SimpleButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.Background_Settings_Close_SimpleButton.ImageOptions.ImageToTextIndent = 30
        Me.Background_Settings_Close_SimpleButton.ImageOptions.SvgImage = CType(resources.GetObject("Background_Settings_Close_SimpleButton.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        resources.ApplyResources(Me.Background_Settings_Close_SimpleButton, "Background_Settings_Close_SimpleButton")
        Me.Background_Settings_Close_SimpleButton.Name = "Background_Settings_Close_SimpleButton"
        Me.Background_Settings_Close_SimpleButton.StyleController = Me.Background_Settings_LayoutControl
        '
        'Background_Settings_LayoutControlGroup
        '
        Me.Background_Settings_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Background_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Background_Settings_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Background_Picture_SidePanel_LayoutControlItem, Me.Background_Settings_Load_Picture_SimpleButton_LayoutControlItem, Me.Background_Settings_Close_SimpleButton_LayoutControlItem})
        Me.Background_Settings_LayoutControlGroup.Name = "Root"
        Me.Background_Settings_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.Background_Settings_LayoutControlGroup.Size = New System.Drawing.Size(565, 394)
        Me.Background_Settings_LayoutControlGroup.TextVisible = False
        '
        'Background_Picture_SidePanel_LayoutControlItem
        '
        Me.Background_Picture_SidePanel_LayoutControlItem.Control = Me.Background_Picture_SidePanel
        Me.Background_Picture_SidePanel_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Background_Picture_SidePanel_LayoutControlItem.Name = "Background_Settings_Background_Picture_PictureBox_LayoutControlItem"
        Me.Background_Picture_SidePanel_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 3)
        Me.Background_Picture_SidePanel_LayoutControlItem.Size = New System.Drawing.Size(549, 321)
        Me.Background_Picture_SidePanel_LayoutControlItem.TextVisible = False
        '
        'Background_Settings_Load_Picture_SimpleButton_LayoutControlItem
        '
        Me.Background_Settings_Load_Picture_SimpleButton_LayoutControlItem.Control = Me.Background_Settings_Load_Picture_SimpleButton
        Me.Background_Settings_Load_Picture_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 321)
        Me.Background_Settings_Load_Picture_SimpleButton_LayoutControlItem.Name = "Background_Settings_Load_Picture_SimpleButton_LayoutControlItem"
        Me.Background_Settings_Load_Picture_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Background_Settings_Load_Picture_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(274, 57)
        Me.Background_Settings_Load_Picture_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Background_Settings_Close_SimpleButton_LayoutControlItem
        '
        Me.Background_Settings_Close_SimpleButton_LayoutControlItem.Control = Me.Background_Settings_Close_SimpleButton
        Me.Background_Settings_Close_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(274, 321)
        Me.Background_Settings_Close_SimpleButton_LayoutControlItem.Name = "Background_Settings_Close_SimpleButton_LayoutControlItem"
        Me.Background_Settings_Close_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Background_Settings_Close_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(275, 57)
        Me.Background_Settings_Close_SimpleButton_LayoutControlItem.TextVisible = False
        Me.Background_Settings_Close_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Background_Image_OpenFileDialog
        '
        resources.ApplyResources(Me.Background_Image_OpenFileDialog, "Background_Image_OpenFileDialog")
        '
        'Background_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Background_Settings_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("Background_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.Image = My.Resources.Resources.icons8_picture_32
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Background_Settings"
        Me.ShowInTaskbar = False
        CType(Me.Background_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Background_Settings_LayoutControl.ResumeLayout(False)
        CType(Me.Background_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Background_Picture_SidePanel_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Background_Settings_Load_Picture_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Background_Settings_Close_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Background_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Background_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Background_Picture_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Background_Picture_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Background_Settings_Load_Picture_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Background_Settings_Close_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Background_Settings_Load_Picture_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Background_Settings_Close_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Background_Image_OpenFileDialog As System.Windows.Forms.OpenFileDialog
End Class
