Partial Class Barcode_Detail_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents Barcode_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Barcode_XtraTabPage_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TablePanel1 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Barcode_XtraTabPage_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Barcode_Detail_Settings))
        Me.XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.Barcode_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Barcode_XtraTabPage_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.TablePanel1 = New DevExpress.Utils.Layout.TablePanel()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit2 = New DevExpress.XtraEditors.SpinEdit()
        Me.Barcode_XtraTabPage_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.XtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl.SuspendLayout()
        Me.Barcode_XtraTabPage.SuspendLayout()
        CType(Me.Barcode_XtraTabPage_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Barcode_XtraTabPage_LayoutControl.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel1.SuspendLayout()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_XtraTabPage_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControl
        '
        resources.ApplyResources(Me.XtraTabControl, "XtraTabControl")
        Me.XtraTabControl.LookAndFeel.SkinName = ""
        Me.XtraTabControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XtraTabControl.Name = "XtraTabControl"
        Me.XtraTabControl.SelectedTabPage = Me.Barcode_XtraTabPage
        Me.XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.Barcode_XtraTabPage})
        '
        'Barcode_XtraTabPage
        '
        Me.Barcode_XtraTabPage.Controls.Add(Me.Barcode_XtraTabPage_LayoutControl)
        Me.Barcode_XtraTabPage.Name = "Barcode_XtraTabPage"
        resources.ApplyResources(Me.Barcode_XtraTabPage, "Barcode_XtraTabPage")
        '
        'Barcode_XtraTabPage_LayoutControl
        '
        Me.Barcode_XtraTabPage_LayoutControl.Controls.Add(Me.GroupControl1)
        Me.Barcode_XtraTabPage_LayoutControl.Controls.Add(Me.CheckEdit3)
        Me.Barcode_XtraTabPage_LayoutControl.Controls.Add(Me.CheckEdit2)
        Me.Barcode_XtraTabPage_LayoutControl.Controls.Add(Me.CheckEdit1)
        Me.Barcode_XtraTabPage_LayoutControl.Controls.Add(Me.TextEdit1)
        Me.Barcode_XtraTabPage_LayoutControl.Controls.Add(Me.TextEdit2)
        resources.ApplyResources(Me.Barcode_XtraTabPage_LayoutControl, "Barcode_XtraTabPage_LayoutControl")
        Me.Barcode_XtraTabPage_LayoutControl.LookAndFeel.SkinName = ""
        Me.Barcode_XtraTabPage_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Barcode_XtraTabPage_LayoutControl.Name = "Barcode_XtraTabPage_LayoutControl"
        Me.Barcode_XtraTabPage_LayoutControl.Root = Me.Barcode_XtraTabPage_Root
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.TablePanel1)
        Me.GroupControl1.GroupStyle = DevExpress.Utils.GroupStyle.Light
        resources.ApplyResources(Me.GroupControl1, "GroupControl1")
        Me.GroupControl1.Name = "GroupControl1"
        '
        'TablePanel1
        '
        resources.ApplyResources(Me.TablePanel1, "TablePanel1")
        Me.TablePanel1.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!)})
        Me.TablePanel1.Controls.Add(Me.LabelControl36)
        Me.TablePanel1.Controls.Add(Me.LabelControl35)
        Me.TablePanel1.Controls.Add(Me.LabelControl34)
        Me.TablePanel1.Controls.Add(Me.LabelControl33)
        Me.TablePanel1.Controls.Add(Me.LabelControl32)
        Me.TablePanel1.Controls.Add(Me.LabelControl31)
        Me.TablePanel1.Controls.Add(Me.LabelControl30)
        Me.TablePanel1.Controls.Add(Me.LabelControl29)
        Me.TablePanel1.Controls.Add(Me.LabelControl28)
        Me.TablePanel1.Controls.Add(Me.LabelControl27)
        Me.TablePanel1.Controls.Add(Me.LabelControl26)
        Me.TablePanel1.Controls.Add(Me.LabelControl25)
        Me.TablePanel1.Controls.Add(Me.LabelControl24)
        Me.TablePanel1.Controls.Add(Me.LabelControl23)
        Me.TablePanel1.Controls.Add(Me.LabelControl22)
        Me.TablePanel1.Controls.Add(Me.LabelControl21)
        Me.TablePanel1.Controls.Add(Me.LabelControl20)
        Me.TablePanel1.Controls.Add(Me.LabelControl19)
        Me.TablePanel1.Controls.Add(Me.LabelControl18)
        Me.TablePanel1.Controls.Add(Me.LabelControl17)
        Me.TablePanel1.Controls.Add(Me.LabelControl16)
        Me.TablePanel1.Controls.Add(Me.LabelControl15)
        Me.TablePanel1.Controls.Add(Me.LabelControl14)
        Me.TablePanel1.Controls.Add(Me.LabelControl13)
        Me.TablePanel1.Controls.Add(Me.LabelControl12)
        Me.TablePanel1.Controls.Add(Me.LabelControl11)
        Me.TablePanel1.Controls.Add(Me.LabelControl10)
        Me.TablePanel1.Controls.Add(Me.LabelControl9)
        Me.TablePanel1.Controls.Add(Me.LabelControl8)
        Me.TablePanel1.Controls.Add(Me.LabelControl7)
        Me.TablePanel1.Controls.Add(Me.LabelControl6)
        Me.TablePanel1.Controls.Add(Me.LabelControl5)
        Me.TablePanel1.Controls.Add(Me.LabelControl4)
        Me.TablePanel1.Controls.Add(Me.LabelControl3)
        Me.TablePanel1.Controls.Add(Me.LabelControl2)
        Me.TablePanel1.Controls.Add(Me.LabelControl1)
        Me.TablePanel1.LabelVertAlignment = DevExpress.Utils.Layout.LabelVertAlignment.Center
        Me.TablePanel1.Name = "TablePanel1"
        Me.TablePanel1.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 30.0!)})
        Me.TablePanel1.UseSkinIndents = True
        '
        'LabelControl36
        '
        Me.LabelControl36.Appearance.Font = CType(resources.GetObject("LabelControl36.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl36.Appearance.Options.UseFont = True
        Me.LabelControl36.Appearance.Options.UseTextOptions = True
        Me.LabelControl36.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl36.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl36.AppearancePressed.Font = CType(resources.GetObject("LabelControl36.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl36.AppearancePressed.Options.UseFont = True
        Me.LabelControl36.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl36.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl36.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl36, 0)
        resources.ApplyResources(Me.LabelControl36, "LabelControl36")
        Me.LabelControl36.Name = "LabelControl36"
        Me.TablePanel1.SetRow(Me.LabelControl36, 6)
        '
        'LabelControl35
        '
        Me.LabelControl35.Appearance.Font = CType(resources.GetObject("LabelControl35.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl35.Appearance.Options.UseFont = True
        Me.LabelControl35.Appearance.Options.UseTextOptions = True
        Me.LabelControl35.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl35.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl35.AppearancePressed.Font = CType(resources.GetObject("LabelControl35.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl35.AppearancePressed.Options.UseFont = True
        Me.LabelControl35.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl35.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl35.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl35, 0)
        resources.ApplyResources(Me.LabelControl35, "LabelControl35")
        Me.LabelControl35.Name = "LabelControl35"
        Me.TablePanel1.SetRow(Me.LabelControl35, 5)
        '
        'LabelControl34
        '
        Me.LabelControl34.Appearance.Font = CType(resources.GetObject("LabelControl34.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl34.Appearance.Options.UseFont = True
        Me.LabelControl34.Appearance.Options.UseTextOptions = True
        Me.LabelControl34.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl34.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl34.AppearancePressed.Font = CType(resources.GetObject("LabelControl34.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl34.AppearancePressed.Options.UseFont = True
        Me.LabelControl34.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl34.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl34.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl34, 0)
        resources.ApplyResources(Me.LabelControl34, "LabelControl34")
        Me.LabelControl34.Name = "LabelControl34"
        Me.TablePanel1.SetRow(Me.LabelControl34, 4)
        '
        'LabelControl33
        '
        Me.LabelControl33.Appearance.Font = CType(resources.GetObject("LabelControl33.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl33.Appearance.Options.UseFont = True
        Me.LabelControl33.Appearance.Options.UseTextOptions = True
        Me.LabelControl33.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl33.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl33.AppearancePressed.Font = CType(resources.GetObject("LabelControl33.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl33.AppearancePressed.Options.UseFont = True
        Me.LabelControl33.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl33.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl33.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl33, 0)
        resources.ApplyResources(Me.LabelControl33, "LabelControl33")
        Me.LabelControl33.Name = "LabelControl33"
        Me.TablePanel1.SetRow(Me.LabelControl33, 3)
        '
        'LabelControl32
        '
        Me.LabelControl32.Appearance.Font = CType(resources.GetObject("LabelControl32.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl32.Appearance.Options.UseFont = True
        Me.LabelControl32.Appearance.Options.UseTextOptions = True
        Me.LabelControl32.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl32.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl32.AppearancePressed.Font = CType(resources.GetObject("LabelControl32.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl32.AppearancePressed.Options.UseFont = True
        Me.LabelControl32.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl32.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl32.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl32, 0)
        resources.ApplyResources(Me.LabelControl32, "LabelControl32")
        Me.LabelControl32.Name = "LabelControl32"
        Me.TablePanel1.SetRow(Me.LabelControl32, 2)
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = CType(resources.GetObject("LabelControl31.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl31.Appearance.Options.UseFont = True
        Me.LabelControl31.Appearance.Options.UseTextOptions = True
        Me.LabelControl31.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl31.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl31.AppearancePressed.Font = CType(resources.GetObject("LabelControl31.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl31.AppearancePressed.Options.UseFont = True
        Me.LabelControl31.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl31.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl31.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl31, 0)
        resources.ApplyResources(Me.LabelControl31, "LabelControl31")
        Me.LabelControl31.Name = "LabelControl31"
        Me.TablePanel1.SetRow(Me.LabelControl31, 1)
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.Font = CType(resources.GetObject("LabelControl30.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl30.Appearance.Options.UseFont = True
        Me.LabelControl30.Appearance.Options.UseTextOptions = True
        Me.LabelControl30.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl30.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl30.AppearancePressed.Font = CType(resources.GetObject("LabelControl30.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl30.AppearancePressed.Options.UseFont = True
        Me.LabelControl30.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl30.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl30.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl30, 30)
        resources.ApplyResources(Me.LabelControl30, "LabelControl30")
        Me.LabelControl30.AutoEllipsis = True
        Me.LabelControl30.Name = "LabelControl30"
        Me.TablePanel1.SetRow(Me.LabelControl30, 0)
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = CType(resources.GetObject("LabelControl29.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Appearance.Options.UseTextOptions = True
        Me.LabelControl29.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl29.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl29.AppearancePressed.Font = CType(resources.GetObject("LabelControl29.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl29.AppearancePressed.Options.UseFont = True
        Me.LabelControl29.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl29.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl29.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl29, 29)
        resources.ApplyResources(Me.LabelControl29, "LabelControl29")
        Me.LabelControl29.Name = "LabelControl29"
        Me.TablePanel1.SetRow(Me.LabelControl29, 0)
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = CType(resources.GetObject("LabelControl28.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl28.Appearance.Options.UseFont = True
        Me.LabelControl28.Appearance.Options.UseTextOptions = True
        Me.LabelControl28.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl28.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl28.AppearancePressed.Font = CType(resources.GetObject("LabelControl28.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl28.AppearancePressed.Options.UseFont = True
        Me.LabelControl28.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl28.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl28.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl28, 28)
        resources.ApplyResources(Me.LabelControl28, "LabelControl28")
        Me.LabelControl28.Name = "LabelControl28"
        Me.TablePanel1.SetRow(Me.LabelControl28, 0)
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = CType(resources.GetObject("LabelControl27.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.Appearance.Options.UseTextOptions = True
        Me.LabelControl27.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl27.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl27.AppearancePressed.Font = CType(resources.GetObject("LabelControl27.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl27.AppearancePressed.Options.UseFont = True
        Me.LabelControl27.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl27.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl27.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl27, 27)
        resources.ApplyResources(Me.LabelControl27, "LabelControl27")
        Me.LabelControl27.Name = "LabelControl27"
        Me.TablePanel1.SetRow(Me.LabelControl27, 0)
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = CType(resources.GetObject("LabelControl26.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.Options.UseTextOptions = True
        Me.LabelControl26.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl26.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl26.AppearancePressed.Font = CType(resources.GetObject("LabelControl26.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl26.AppearancePressed.Options.UseFont = True
        Me.LabelControl26.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl26.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl26.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl26, 26)
        resources.ApplyResources(Me.LabelControl26, "LabelControl26")
        Me.LabelControl26.Name = "LabelControl26"
        Me.TablePanel1.SetRow(Me.LabelControl26, 0)
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = CType(resources.GetObject("LabelControl25.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.Options.UseTextOptions = True
        Me.LabelControl25.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl25.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl25.AppearancePressed.Font = CType(resources.GetObject("LabelControl25.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl25.AppearancePressed.Options.UseFont = True
        Me.LabelControl25.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl25.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl25.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl25, 25)
        resources.ApplyResources(Me.LabelControl25, "LabelControl25")
        Me.LabelControl25.Name = "LabelControl25"
        Me.TablePanel1.SetRow(Me.LabelControl25, 0)
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = CType(resources.GetObject("LabelControl24.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseTextOptions = True
        Me.LabelControl24.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl24.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl24.AppearancePressed.Font = CType(resources.GetObject("LabelControl24.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl24.AppearancePressed.Options.UseFont = True
        Me.LabelControl24.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl24.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl24.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl24, 24)
        resources.ApplyResources(Me.LabelControl24, "LabelControl24")
        Me.LabelControl24.Name = "LabelControl24"
        Me.TablePanel1.SetRow(Me.LabelControl24, 0)
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = CType(resources.GetObject("LabelControl23.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseTextOptions = True
        Me.LabelControl23.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl23.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl23.AppearancePressed.Font = CType(resources.GetObject("LabelControl23.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl23.AppearancePressed.Options.UseFont = True
        Me.LabelControl23.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl23.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl23.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl23, 23)
        resources.ApplyResources(Me.LabelControl23, "LabelControl23")
        Me.LabelControl23.Name = "LabelControl23"
        Me.TablePanel1.SetRow(Me.LabelControl23, 0)
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = CType(resources.GetObject("LabelControl22.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseTextOptions = True
        Me.LabelControl22.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl22.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl22.AppearancePressed.Font = CType(resources.GetObject("LabelControl22.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl22.AppearancePressed.Options.UseFont = True
        Me.LabelControl22.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl22.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl22.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl22, 22)
        resources.ApplyResources(Me.LabelControl22, "LabelControl22")
        Me.LabelControl22.Name = "LabelControl22"
        Me.TablePanel1.SetRow(Me.LabelControl22, 0)
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = CType(resources.GetObject("LabelControl21.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseTextOptions = True
        Me.LabelControl21.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl21.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl21.AppearancePressed.Font = CType(resources.GetObject("LabelControl21.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl21.AppearancePressed.Options.UseFont = True
        Me.LabelControl21.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl21.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl21.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl21, 21)
        resources.ApplyResources(Me.LabelControl21, "LabelControl21")
        Me.LabelControl21.Name = "LabelControl21"
        Me.TablePanel1.SetRow(Me.LabelControl21, 0)
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = CType(resources.GetObject("LabelControl20.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseTextOptions = True
        Me.LabelControl20.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl20.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl20.AppearancePressed.Font = CType(resources.GetObject("LabelControl20.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl20.AppearancePressed.Options.UseFont = True
        Me.LabelControl20.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl20.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl20.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl20, 20)
        resources.ApplyResources(Me.LabelControl20, "LabelControl20")
        Me.LabelControl20.Name = "LabelControl20"
        Me.TablePanel1.SetRow(Me.LabelControl20, 0)
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = CType(resources.GetObject("LabelControl19.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseTextOptions = True
        Me.LabelControl19.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl19.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl19.AppearancePressed.Font = CType(resources.GetObject("LabelControl19.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl19.AppearancePressed.Options.UseFont = True
        Me.LabelControl19.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl19.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl19.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl19, 19)
        resources.ApplyResources(Me.LabelControl19, "LabelControl19")
        Me.LabelControl19.Name = "LabelControl19"
        Me.TablePanel1.SetRow(Me.LabelControl19, 0)
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = CType(resources.GetObject("LabelControl18.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseTextOptions = True
        Me.LabelControl18.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl18.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl18.AppearancePressed.Font = CType(resources.GetObject("LabelControl18.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl18.AppearancePressed.Options.UseFont = True
        Me.LabelControl18.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl18.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl18.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl18, 18)
        resources.ApplyResources(Me.LabelControl18, "LabelControl18")
        Me.LabelControl18.Name = "LabelControl18"
        Me.TablePanel1.SetRow(Me.LabelControl18, 0)
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = CType(resources.GetObject("LabelControl17.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseTextOptions = True
        Me.LabelControl17.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl17.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl17.AppearancePressed.Font = CType(resources.GetObject("LabelControl17.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl17.AppearancePressed.Options.UseFont = True
        Me.LabelControl17.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl17.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl17.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl17, 17)
        resources.ApplyResources(Me.LabelControl17, "LabelControl17")
        Me.LabelControl17.Name = "LabelControl17"
        Me.TablePanel1.SetRow(Me.LabelControl17, 0)
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = CType(resources.GetObject("LabelControl16.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseTextOptions = True
        Me.LabelControl16.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl16.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl16.AppearancePressed.Font = CType(resources.GetObject("LabelControl16.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl16.AppearancePressed.Options.UseFont = True
        Me.LabelControl16.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl16.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl16.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl16, 16)
        resources.ApplyResources(Me.LabelControl16, "LabelControl16")
        Me.LabelControl16.Name = "LabelControl16"
        Me.TablePanel1.SetRow(Me.LabelControl16, 0)
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = CType(resources.GetObject("LabelControl15.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseTextOptions = True
        Me.LabelControl15.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl15.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl15.AppearancePressed.Font = CType(resources.GetObject("LabelControl15.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl15.AppearancePressed.Options.UseFont = True
        Me.LabelControl15.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl15.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl15.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl15, 15)
        resources.ApplyResources(Me.LabelControl15, "LabelControl15")
        Me.LabelControl15.Name = "LabelControl15"
        Me.TablePanel1.SetRow(Me.LabelControl15, 0)
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = CType(resources.GetObject("LabelControl14.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseTextOptions = True
        Me.LabelControl14.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl14.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl14.AppearancePressed.Font = CType(resources.GetObject("LabelControl14.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl14.AppearancePressed.Options.UseFont = True
        Me.LabelControl14.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl14.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl14.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl14, 14)
        resources.ApplyResources(Me.LabelControl14, "LabelControl14")
        Me.LabelControl14.Name = "LabelControl14"
        Me.TablePanel1.SetRow(Me.LabelControl14, 0)
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = CType(resources.GetObject("LabelControl13.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseTextOptions = True
        Me.LabelControl13.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl13.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl13.AppearancePressed.Font = CType(resources.GetObject("LabelControl13.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl13.AppearancePressed.Options.UseFont = True
        Me.LabelControl13.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl13.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl13.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl13, 13)
        resources.ApplyResources(Me.LabelControl13, "LabelControl13")
        Me.LabelControl13.Name = "LabelControl13"
        Me.TablePanel1.SetRow(Me.LabelControl13, 0)
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = CType(resources.GetObject("LabelControl12.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseTextOptions = True
        Me.LabelControl12.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl12.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl12.AppearancePressed.Font = CType(resources.GetObject("LabelControl12.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl12.AppearancePressed.Options.UseFont = True
        Me.LabelControl12.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl12.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl12.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl12, 12)
        resources.ApplyResources(Me.LabelControl12, "LabelControl12")
        Me.LabelControl12.Name = "LabelControl12"
        Me.TablePanel1.SetRow(Me.LabelControl12, 0)
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = CType(resources.GetObject("LabelControl11.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseTextOptions = True
        Me.LabelControl11.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl11.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl11.AppearancePressed.Font = CType(resources.GetObject("LabelControl11.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl11.AppearancePressed.Options.UseFont = True
        Me.LabelControl11.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl11.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl11.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl11, 11)
        resources.ApplyResources(Me.LabelControl11, "LabelControl11")
        Me.LabelControl11.Name = "LabelControl11"
        Me.TablePanel1.SetRow(Me.LabelControl11, 0)
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = CType(resources.GetObject("LabelControl10.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseTextOptions = True
        Me.LabelControl10.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl10.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl10.AppearancePressed.Font = CType(resources.GetObject("LabelControl10.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl10.AppearancePressed.Options.UseFont = True
        Me.LabelControl10.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl10.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl10.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl10, 10)
        resources.ApplyResources(Me.LabelControl10, "LabelControl10")
        Me.LabelControl10.Name = "LabelControl10"
        Me.TablePanel1.SetRow(Me.LabelControl10, 0)
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = CType(resources.GetObject("LabelControl9.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseTextOptions = True
        Me.LabelControl9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl9.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl9.AppearancePressed.Font = CType(resources.GetObject("LabelControl9.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl9.AppearancePressed.Options.UseFont = True
        Me.LabelControl9.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl9.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl9.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl9, 9)
        resources.ApplyResources(Me.LabelControl9, "LabelControl9")
        Me.LabelControl9.Name = "LabelControl9"
        Me.TablePanel1.SetRow(Me.LabelControl9, 0)
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = CType(resources.GetObject("LabelControl8.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseTextOptions = True
        Me.LabelControl8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl8.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl8.AppearancePressed.Font = CType(resources.GetObject("LabelControl8.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl8.AppearancePressed.Options.UseFont = True
        Me.LabelControl8.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl8.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl8.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl8, 8)
        resources.ApplyResources(Me.LabelControl8, "LabelControl8")
        Me.LabelControl8.Name = "LabelControl8"
        Me.TablePanel1.SetRow(Me.LabelControl8, 0)
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = CType(resources.GetObject("LabelControl7.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseTextOptions = True
        Me.LabelControl7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl7.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl7.AppearancePressed.Font = CType(resources.GetObject("LabelControl7.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl7.AppearancePressed.Options.UseFont = True
        Me.LabelControl7.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl7.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl7.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl7, 7)
        resources.ApplyResources(Me.LabelControl7, "LabelControl7")
        Me.LabelControl7.Name = "LabelControl7"
        Me.TablePanel1.SetRow(Me.LabelControl7, 0)
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = CType(resources.GetObject("LabelControl6.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseTextOptions = True
        Me.LabelControl6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl6.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl6.AppearancePressed.Font = CType(resources.GetObject("LabelControl6.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl6.AppearancePressed.Options.UseFont = True
        Me.LabelControl6.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl6.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl6.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl6, 6)
        resources.ApplyResources(Me.LabelControl6, "LabelControl6")
        Me.LabelControl6.Name = "LabelControl6"
        Me.TablePanel1.SetRow(Me.LabelControl6, 0)
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = CType(resources.GetObject("LabelControl5.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseTextOptions = True
        Me.LabelControl5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl5.AppearancePressed.Font = CType(resources.GetObject("LabelControl5.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl5.AppearancePressed.Options.UseFont = True
        Me.LabelControl5.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl5.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl5.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl5, 5)
        resources.ApplyResources(Me.LabelControl5, "LabelControl5")
        Me.LabelControl5.Name = "LabelControl5"
        Me.TablePanel1.SetRow(Me.LabelControl5, 0)
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = CType(resources.GetObject("LabelControl4.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseTextOptions = True
        Me.LabelControl4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl4.AppearancePressed.Font = CType(resources.GetObject("LabelControl4.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl4.AppearancePressed.Options.UseFont = True
        Me.LabelControl4.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl4.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl4.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl4, 4)
        resources.ApplyResources(Me.LabelControl4, "LabelControl4")
        Me.LabelControl4.Name = "LabelControl4"
        Me.TablePanel1.SetRow(Me.LabelControl4, 0)
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = CType(resources.GetObject("LabelControl3.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseTextOptions = True
        Me.LabelControl3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl3.AppearancePressed.Font = CType(resources.GetObject("LabelControl3.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl3.AppearancePressed.Options.UseFont = True
        Me.LabelControl3.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl3.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl3.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl3, 3)
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Name = "LabelControl3"
        Me.TablePanel1.SetRow(Me.LabelControl3, 0)
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = CType(resources.GetObject("LabelControl2.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseTextOptions = True
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl2.AppearancePressed.Font = CType(resources.GetObject("LabelControl2.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl2.AppearancePressed.Options.UseFont = True
        Me.LabelControl2.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl2.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl2.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl2, 2)
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Name = "LabelControl2"
        Me.TablePanel1.SetRow(Me.LabelControl2, 0)
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = CType(resources.GetObject("LabelControl1.Appearance.Font"), System.Drawing.Font)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl1.AppearancePressed.Font = CType(resources.GetObject("LabelControl1.AppearancePressed.Font"), System.Drawing.Font)
        Me.LabelControl1.AppearancePressed.Options.UseFont = True
        Me.LabelControl1.AppearancePressed.Options.UseTextOptions = True
        Me.LabelControl1.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl1.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TablePanel1.SetColumn(Me.LabelControl1, 1)
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Name = "LabelControl1"
        Me.TablePanel1.SetRow(Me.LabelControl1, 0)
        '
        'CheckEdit3
        '
        resources.ApplyResources(Me.CheckEdit3, "CheckEdit3")
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.Appearance.Font = CType(resources.GetObject("CheckEdit3.Properties.Appearance.Font"), System.Drawing.Font)
        Me.CheckEdit3.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit3.Properties.Caption = resources.GetString("CheckEdit3.Properties.Caption")
        Me.CheckEdit3.StyleController = Me.Barcode_XtraTabPage_LayoutControl
        '
        'CheckEdit2
        '
        resources.ApplyResources(Me.CheckEdit2, "CheckEdit2")
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Appearance.Font = CType(resources.GetObject("CheckEdit2.Properties.Appearance.Font"), System.Drawing.Font)
        Me.CheckEdit2.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit2.Properties.Caption = resources.GetString("CheckEdit2.Properties.Caption")
        Me.CheckEdit2.StyleController = Me.Barcode_XtraTabPage_LayoutControl
        '
        'CheckEdit1
        '
        resources.ApplyResources(Me.CheckEdit1, "CheckEdit1")
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.Font = CType(resources.GetObject("CheckEdit1.Properties.Appearance.Font"), System.Drawing.Font)
        Me.CheckEdit1.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit1.Properties.Caption = resources.GetString("CheckEdit1.Properties.Caption")
        Me.CheckEdit1.StyleController = Me.Barcode_XtraTabPage_LayoutControl
        '
        'TextEdit1
        '
        resources.ApplyResources(Me.TextEdit1, "TextEdit1")
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.Appearance.Font = CType(resources.GetObject("TextEdit1.Properties.Appearance.Font"), System.Drawing.Font)
        Me.TextEdit1.Properties.Appearance.Options.UseFont = True
        Me.TextEdit1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.TextEdit1.Properties.AppearanceFocused.Font = CType(resources.GetObject("TextEdit1.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.TextEdit1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TextEdit1.Properties.AppearanceFocused.Options.UseFont = True
        Me.TextEdit1.StyleController = Me.Barcode_XtraTabPage_LayoutControl
        '
        'TextEdit2
        '
        resources.ApplyResources(Me.TextEdit2, "TextEdit2")
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Properties.Appearance.Font = CType(resources.GetObject("TextEdit2.Properties.Appearance.Font"), System.Drawing.Font)
        Me.TextEdit2.Properties.Appearance.Options.UseFont = True
        Me.TextEdit2.Properties.Appearance.Options.UseTextOptions = True
        Me.TextEdit2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TextEdit2.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TextEdit2.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.TextEdit2.Properties.AppearanceFocused.Font = CType(resources.GetObject("TextEdit2.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.TextEdit2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TextEdit2.Properties.AppearanceFocused.Options.UseFont = True
        Me.TextEdit2.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.TextEdit2.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TextEdit2.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.TextEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("TextEdit2.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.TextEdit2.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.TextEdit2.Properties.IsFloatValue = False
        Me.TextEdit2.Properties.MaskSettings.Set("mask", "N00")
        Me.TextEdit2.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.TextEdit2.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TextEdit2.StyleController = Me.Barcode_XtraTabPage_LayoutControl
        '
        'Barcode_XtraTabPage_Root
        '
        Me.Barcode_XtraTabPage_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Barcode_XtraTabPage_Root.GroupBordersVisible = False
        Me.Barcode_XtraTabPage_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem2, Me.EmptySpaceItem2, Me.LayoutControlItem3, Me.EmptySpaceItem1})
        Me.Barcode_XtraTabPage_Root.Name = "Barcode_XtraTabPage_Root"
        Me.Barcode_XtraTabPage_Root.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.Barcode_XtraTabPage_Root.Size = New System.Drawing.Size(984, 652)
        Me.Barcode_XtraTabPage_Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.TextEdit1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(968, 65)
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(52, 15)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.CheckEdit1
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 65)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 10, 10, 10)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(968, 43)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.CheckEdit2
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 108)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 10, 10, 10)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(242, 44)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.CheckEdit3
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 152)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 10, 10, 10)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(968, 43)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.TextEdit2
        Me.LayoutControlItem2.Location = New System.Drawing.Point(242, 108)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(175, 44)
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(417, 108)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(551, 44)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.GroupControl1
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 195)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(968, 268)
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 463)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(968, 173)
        '
        'Barcode_Detail_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.XtraTabControl)
        Me.IconOptions.SvgImage = CType(resources.GetObject("$this.IconOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.Name = "Barcode_Detail_Settings"
        CType(Me.XtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl.ResumeLayout(False)
        Me.Barcode_XtraTabPage.ResumeLayout(False)
        CType(Me.Barcode_XtraTabPage_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Barcode_XtraTabPage_LayoutControl.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel1.ResumeLayout(False)
        Me.TablePanel1.PerformLayout()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_XtraTabPage_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
