<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Logo_Settings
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Logo_Settings))
        Me.Logo_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Logo_PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.Logo_Load_Picture_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Logo_Clear_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Logo_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Logo_PictureEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Logo_Settings_Image_OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.Logo_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Logo_Settings_LayoutControl.SuspendLayout()
        CType(Me.Logo_PictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo_PictureEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Logo_Settings_LayoutControl
        '
        Me.Logo_Settings_LayoutControl.AllowCustomization = False
        Me.Logo_Settings_LayoutControl.Controls.Add(Me.Logo_PictureEdit)
        Me.Logo_Settings_LayoutControl.Controls.Add(Me.Logo_Load_Picture_SimpleButton)
        Me.Logo_Settings_LayoutControl.Controls.Add(Me.Logo_Clear_SimpleButton)
        resources.ApplyResources(Me.Logo_Settings_LayoutControl, "Logo_Settings_LayoutControl")
        Me.Logo_Settings_LayoutControl.LookAndFeel.SkinName = "WXI"
        Me.Logo_Settings_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Logo_Settings_LayoutControl.Name = "Logo_Settings_LayoutControl"
        Me.Logo_Settings_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(687, 126, 707, 720)
        Me.Logo_Settings_LayoutControl.Root = Me.Logo_Settings_LayoutControlGroup
        '
        'Logo_PictureEdit
        '
        Me.Logo_PictureEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.Logo_PictureEdit.EditValue = My.Resources.Resources.TORSATRA_Logo
        resources.ApplyResources(Me.Logo_PictureEdit, "Logo_PictureEdit")
        Me.Logo_PictureEdit.Name = "Logo_PictureEdit"
        Me.Logo_PictureEdit.Properties.AllowFocused = False
        Me.Logo_PictureEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Logo_PictureEdit.Properties.Appearance.Options.UseBackColor = True
        Me.Logo_PictureEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Logo_PictureEdit.Properties.ReadOnly = True
        Me.Logo_PictureEdit.Properties.ShowMenu = False
        Me.Logo_PictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.Logo_PictureEdit.StyleController = Me.Logo_Settings_LayoutControl
        '
        'Logo_Load_Picture_SimpleButton
        '
        Me.Logo_Load_Picture_SimpleButton.Appearance.Font = CType(resources.GetObject("Logo_Load_Picture_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Logo_Load_Picture_SimpleButton.Appearance.Options.UseFont = True
        Me.Logo_Load_Picture_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Logo_Load_Picture_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Logo_Load_Picture_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Logo_Load_Picture_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Logo_Load_Picture_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Logo_Load_Picture_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Logo_Load_Picture_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Logo_Load_Picture_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Logo_Load_Picture_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Logo_Load_Picture_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Logo_Load_Picture_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Logo_Load_Picture_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Logo_Load_Picture_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Logo_Load_Picture_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Logo_Load_Picture_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Logo_Load_Picture_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Logo_Load_Picture_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Logo_Load_Picture_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Logo_Load_Picture_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Logo_Load_Picture_SimpleButton.ImageOptions.SvgImage = CType(resources.GetObject("Logo_Load_Picture_SimpleButton.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        resources.ApplyResources(Me.Logo_Load_Picture_SimpleButton, "Logo_Load_Picture_SimpleButton")
        Me.Logo_Load_Picture_SimpleButton.Name = "Logo_Load_Picture_SimpleButton"
        Me.Logo_Load_Picture_SimpleButton.StyleController = Me.Logo_Settings_LayoutControl
        '
        'Logo_Clear_SimpleButton
        '
        Me.Logo_Clear_SimpleButton.Appearance.Font = CType(resources.GetObject("Logo_Clear_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Logo_Clear_SimpleButton.Appearance.Options.UseFont = True
        Me.Logo_Clear_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Logo_Clear_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Logo_Clear_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Logo_Clear_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Logo_Clear_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Logo_Clear_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Logo_Clear_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Logo_Clear_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Logo_Clear_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Logo_Clear_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Logo_Clear_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Logo_Clear_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Logo_Clear_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Logo_Clear_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Logo_Clear_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Logo_Clear_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Logo_Clear_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Logo_Clear_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Logo_Clear_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Logo_Clear_SimpleButton.ImageOptions.SvgImage = CType(resources.GetObject("Logo_Clear_SimpleButton.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        resources.ApplyResources(Me.Logo_Clear_SimpleButton, "Logo_Clear_SimpleButton")
        Me.Logo_Clear_SimpleButton.Name = "Logo_Clear_SimpleButton"
        Me.Logo_Clear_SimpleButton.StyleController = Me.Logo_Settings_LayoutControl
        '
        'Logo_Settings_LayoutControlGroup
        '
        Me.Logo_Settings_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Logo_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Logo_Settings_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem, Me.Logo_PictureEdit_LayoutControlItem, Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem})
        Me.Logo_Settings_LayoutControlGroup.Name = "Logo_Settings_LayoutControlGroup"
        Me.Logo_Settings_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.Logo_Settings_LayoutControlGroup.Size = New System.Drawing.Size(406, 246)
        Me.Logo_Settings_LayoutControlGroup.TextVisible = False
        '
        'Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem
        '
        Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem.Control = Me.Logo_Load_Picture_SimpleButton
        Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem.ImageOptions.ImageToTextDistance = 0
        Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 178)
        Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem.Name = "Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem"
        Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 10, 10, 10)
        Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(198, 58)
        Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem
        '
        Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem.Control = Me.Logo_Clear_SimpleButton
        Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem.ImageOptions.ImageToTextDistance = 0
        Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(198, 178)
        Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem.Name = "Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem"
        Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 10, 10, 10)
        Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(198, 58)
        Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Logo_PictureEdit_LayoutControlItem
        '
        Me.Logo_PictureEdit_LayoutControlItem.Control = Me.Logo_PictureEdit
        Me.Logo_PictureEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Logo_PictureEdit_LayoutControlItem.Name = "Logo_PictureEdit_LayoutControlItem"
        Me.Logo_PictureEdit_LayoutControlItem.Size = New System.Drawing.Size(396, 178)
        Me.Logo_PictureEdit_LayoutControlItem.TextVisible = False
        '
        'Logo_Settings_Image_OpenFileDialog
        '
        resources.ApplyResources(Me.Logo_Settings_Image_OpenFileDialog, "Logo_Settings_Image_OpenFileDialog")
        '
        'Logo_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Logo_Settings_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("Logo_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Logo_Settings"
        Me.ShowInTaskbar = False
        CType(Me.Logo_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Logo_Settings_LayoutControl.ResumeLayout(False)
        CType(Me.Logo_PictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo_PictureEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Logo_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Logo_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Logo_Load_Picture_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Logo_Settings_Load_Picture_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Logo_Settings_Image_OpenFileDialog As OpenFileDialog
    Friend WithEvents Logo_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Logo_PictureEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Logo_Clear_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Clear_Logo_Settings_Close_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
