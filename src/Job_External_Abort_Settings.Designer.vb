<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Job_External_Abort_Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Job_External_Abort_Settings))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.External_Serial_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.External_Serial_Root_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.External_Serial_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.External_Serial_PortName_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.External_Serial_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.External_Serial_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.External_Txt_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.External_Txt_Path_GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.External_Txt_Path_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.External_Time_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Time_Abort_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Time_Abort_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Time_Reset_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Time_Abort_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Time_Abort_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.NavigationFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationFrame.SuspendLayout()
        Me.External_Serial_NavigationPage.SuspendLayout()
        CType(Me.External_Serial_Root_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.External_Serial_Root_LayoutControl.SuspendLayout()
        CType(Me.External_Serial_Message_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.External_Serial_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.External_Serial_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.External_Serial_Message_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.External_Txt_NavigationPage.SuspendLayout()
        CType(Me.External_Txt_Path_GroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.External_Txt_Path_GroupControl.SuspendLayout()
        CType(Me.External_Txt_Path_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.External_Time_NavigationPage.SuspendLayout()
        CType(Me.Time_Abort_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Time_Abort_LayoutControl.SuspendLayout()
        CType(Me.Time_Abort_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Time_Reset_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Time_Abort_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Time_Abort_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Time_Reset_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NavigationFrame
        '
        Me.NavigationFrame.Controls.Add(Me.External_Serial_NavigationPage)
        Me.NavigationFrame.Controls.Add(Me.External_Txt_NavigationPage)
        Me.NavigationFrame.Controls.Add(Me.External_Time_NavigationPage)
        resources.ApplyResources(Me.NavigationFrame, "NavigationFrame")
        Me.NavigationFrame.LookAndFeel.SkinName = "Office 2019 Colorful"
        Me.NavigationFrame.LookAndFeel.UseDefaultLookAndFeel = False
        Me.NavigationFrame.Name = "NavigationFrame"
        Me.NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.External_Serial_NavigationPage, Me.External_Txt_NavigationPage, Me.External_Time_NavigationPage})
        Me.NavigationFrame.SelectedPage = Me.External_Serial_NavigationPage
        '
        'External_Serial_NavigationPage
        '
        Me.External_Serial_NavigationPage.Controls.Add(Me.External_Serial_Root_LayoutControl)
        Me.External_Serial_NavigationPage.Name = "External_Serial_NavigationPage"
        resources.ApplyResources(Me.External_Serial_NavigationPage, "External_Serial_NavigationPage")
        '
        'External_Serial_Root_LayoutControl
        '
        Me.External_Serial_Root_LayoutControl.AllowCustomization = False
        Me.External_Serial_Root_LayoutControl.Controls.Add(Me.External_Serial_Message_MemoEdit)
        Me.External_Serial_Root_LayoutControl.Controls.Add(Me.External_Serial_PortName_ComboBoxEdit)
        resources.ApplyResources(Me.External_Serial_Root_LayoutControl, "External_Serial_Root_LayoutControl")
        Me.External_Serial_Root_LayoutControl.Name = "External_Serial_Root_LayoutControl"
        Me.External_Serial_Root_LayoutControl.Root = Me.External_Serial_Root
        '
        'External_Serial_Message_MemoEdit
        '
        resources.ApplyResources(Me.External_Serial_Message_MemoEdit, "External_Serial_Message_MemoEdit")
        Me.External_Serial_Message_MemoEdit.Name = "External_Serial_Message_MemoEdit"
        Me.External_Serial_Message_MemoEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.External_Serial_Message_MemoEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("External_Serial_Message_MemoEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.External_Serial_Message_MemoEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.External_Serial_Message_MemoEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.External_Serial_Message_MemoEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.External_Serial_Message_MemoEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.External_Serial_Message_MemoEdit.StyleController = Me.External_Serial_Root_LayoutControl
        '
        'External_Serial_PortName_ComboBoxEdit
        '
        resources.ApplyResources(Me.External_Serial_PortName_ComboBoxEdit, "External_Serial_PortName_ComboBoxEdit")
        Me.External_Serial_PortName_ComboBoxEdit.Name = "External_Serial_PortName_ComboBoxEdit"
        Me.External_Serial_PortName_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("External_Serial_PortName_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.External_Serial_PortName_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.External_Serial_PortName_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.External_Serial_PortName_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.External_Serial_PortName_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.External_Serial_PortName_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.External_Serial_PortName_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("External_Serial_PortName_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("External_Serial_PortName_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.External_Serial_PortName_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.External_Serial_PortName_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("External_Serial_PortName_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.External_Serial_PortName_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("External_Serial_PortName_ComboBoxEdit.Properties.Items")})
        Me.External_Serial_PortName_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.External_Serial_PortName_ComboBoxEdit.StyleController = Me.External_Serial_Root_LayoutControl
        '
        'External_Serial_Root
        '
        Me.External_Serial_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.External_Serial_Root.GroupBordersVisible = False
        Me.External_Serial_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem, Me.External_Serial_Message_MemoEdit_LayoutControlItem})
        Me.External_Serial_Root.Name = "Root"
        Me.External_Serial_Root.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.External_Serial_Root.Size = New System.Drawing.Size(250, 180)
        Me.External_Serial_Root.TextVisible = False
        '
        'External_Serial_PortName_ComboBoxEdit_LayoutControlItem
        '
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("External_Serial_PortName_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.Control = Me.External_Serial_PortName_ComboBoxEdit
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.Name = "External_Serial_PortName_ComboBoxEdit_LayoutControlItem"
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(242, 72)
        resources.ApplyResources(Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem, "External_Serial_PortName_ComboBoxEdit_LayoutControlItem")
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(28, 20)
        '
        'External_Serial_Message_MemoEdit_LayoutControlItem
        '
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("External_Serial_Message_MemoEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.Control = Me.External_Serial_Message_MemoEdit
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.Name = "External_Serial_Message_MemoEdit_LayoutControlItem"
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.Size = New System.Drawing.Size(242, 100)
        resources.ApplyResources(Me.External_Serial_Message_MemoEdit_LayoutControlItem, "External_Serial_Message_MemoEdit_LayoutControlItem")
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.External_Serial_Message_MemoEdit_LayoutControlItem.TextSize = New System.Drawing.Size(28, 20)
        '
        'External_Txt_NavigationPage
        '
        resources.ApplyResources(Me.External_Txt_NavigationPage, "External_Txt_NavigationPage")
        Me.External_Txt_NavigationPage.Controls.Add(Me.External_Txt_Path_GroupControl)
        Me.External_Txt_NavigationPage.Name = "External_Txt_NavigationPage"
        '
        'External_Txt_Path_GroupControl
        '
        Me.External_Txt_Path_GroupControl.AppearanceCaption.Font = CType(resources.GetObject("External_Txt_Path_GroupControl.AppearanceCaption.Font"), System.Drawing.Font)
        Me.External_Txt_Path_GroupControl.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.External_Txt_Path_GroupControl.AppearanceCaption.Options.UseFont = True
        Me.External_Txt_Path_GroupControl.AppearanceCaption.Options.UseForeColor = True
        Me.External_Txt_Path_GroupControl.Controls.Add(Me.External_Txt_Path_MemoEdit)
        ButtonImageOptions1.SvgImage = My.Resources.actions_zoom
        ButtonImageOptions1.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.External_Txt_Path_GroupControl.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(resources.GetString("External_Txt_Path_GroupControl.CustomHeaderButtons"), CType(resources.GetObject("External_Txt_Path_GroupControl.CustomHeaderButtons1"), Boolean), ButtonImageOptions1, CType(resources.GetObject("External_Txt_Path_GroupControl.CustomHeaderButtons2"), DevExpress.XtraBars.Docking2010.ButtonStyle), resources.GetString("External_Txt_Path_GroupControl.CustomHeaderButtons3"), CType(resources.GetObject("External_Txt_Path_GroupControl.CustomHeaderButtons4"), Integer), CType(resources.GetObject("External_Txt_Path_GroupControl.CustomHeaderButtons5"), Boolean), CType(resources.GetObject("External_Txt_Path_GroupControl.CustomHeaderButtons6"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("External_Txt_Path_GroupControl.CustomHeaderButtons7"), Boolean), CType(resources.GetObject("External_Txt_Path_GroupControl.CustomHeaderButtons8"), Boolean), CType(resources.GetObject("External_Txt_Path_GroupControl.CustomHeaderButtons9"), Boolean), resources.GetObject("External_Txt_Path_GroupControl.CustomHeaderButtons10"), CType(resources.GetObject("External_Txt_Path_GroupControl.CustomHeaderButtons11"), Integer))})
        Me.External_Txt_Path_GroupControl.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        resources.ApplyResources(Me.External_Txt_Path_GroupControl, "External_Txt_Path_GroupControl")
        Me.External_Txt_Path_GroupControl.Name = "External_Txt_Path_GroupControl"
        '
        'External_Txt_Path_MemoEdit
        '
        resources.ApplyResources(Me.External_Txt_Path_MemoEdit, "External_Txt_Path_MemoEdit")
        Me.External_Txt_Path_MemoEdit.Name = "External_Txt_Path_MemoEdit"
        Me.External_Txt_Path_MemoEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("External_Txt_Path_MemoEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.External_Txt_Path_MemoEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.External_Txt_Path_MemoEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.External_Txt_Path_MemoEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.External_Txt_Path_MemoEdit.Properties.ReadOnly = True
        '
        'External_Time_NavigationPage
        '
        Me.External_Time_NavigationPage.Controls.Add(Me.Time_Abort_LayoutControl)
        Me.External_Time_NavigationPage.Name = "External_Time_NavigationPage"
        resources.ApplyResources(Me.External_Time_NavigationPage, "External_Time_NavigationPage")
        '
        'Time_Abort_LayoutControl
        '
        Me.Time_Abort_LayoutControl.AllowCustomization = False
        Me.Time_Abort_LayoutControl.Controls.Add(Me.Time_Abort_SpinEdit)
        Me.Time_Abort_LayoutControl.Controls.Add(Me.Time_Reset_ComboBoxEdit)
        resources.ApplyResources(Me.Time_Abort_LayoutControl, "Time_Abort_LayoutControl")
        Me.Time_Abort_LayoutControl.Name = "Time_Abort_LayoutControl"
        Me.Time_Abort_LayoutControl.Root = Me.Time_Abort_Root
        '
        'Time_Abort_SpinEdit
        '
        resources.ApplyResources(Me.Time_Abort_SpinEdit, "Time_Abort_SpinEdit")
        Me.Time_Abort_SpinEdit.Name = "Time_Abort_SpinEdit"
        Me.Time_Abort_SpinEdit.Properties.Appearance.Font = CType(resources.GetObject("Time_Abort_SpinEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Time_Abort_SpinEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Time_Abort_SpinEdit.Properties.Appearance.Options.UseFont = True
        Me.Time_Abort_SpinEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Time_Abort_SpinEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Time_Abort_SpinEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Time_Abort_SpinEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Time_Abort_SpinEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Time_Abort_SpinEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Time_Abort_SpinEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Time_Abort_SpinEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Time_Abort_SpinEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Time_Abort_SpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Time_Abort_SpinEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Time_Abort_SpinEdit.Properties.IsFloatValue = False
        Me.Time_Abort_SpinEdit.Properties.MaskSettings.Set("mask", "N00")
        Me.Time_Abort_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Time_Abort_SpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Time_Abort_SpinEdit.StyleController = Me.Time_Abort_LayoutControl
        '
        'Time_Reset_ComboBoxEdit
        '
        resources.ApplyResources(Me.Time_Reset_ComboBoxEdit, "Time_Reset_ComboBoxEdit")
        Me.Time_Reset_ComboBoxEdit.Name = "Time_Reset_ComboBoxEdit"
        Me.Time_Reset_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Time_Reset_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Time_Reset_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Time_Reset_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Time_Reset_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Time_Reset_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Time_Reset_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Time_Reset_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Time_Reset_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Time_Reset_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Time_Reset_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Time_Reset_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Time_Reset_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Time_Reset_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Time_Reset_ComboBoxEdit.StyleController = Me.Time_Abort_LayoutControl
        '
        'Time_Abort_Root
        '
        Me.Time_Abort_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Time_Abort_Root.GroupBordersVisible = False
        Me.Time_Abort_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Time_Abort_SpinEdit_LayoutControlItem, Me.EmptySpaceItem1, Me.Time_Reset_ComboBoxEdit_LayoutControlItem})
        Me.Time_Abort_Root.Name = "Root"
        Me.Time_Abort_Root.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.Time_Abort_Root.Size = New System.Drawing.Size(250, 180)
        Me.Time_Abort_Root.TextVisible = False
        '
        'Time_Abort_SpinEdit_LayoutControlItem
        '
        Me.Time_Abort_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Time_Abort_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Time_Abort_SpinEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Time_Abort_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Time_Abort_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Time_Abort_SpinEdit_LayoutControlItem.Control = Me.Time_Abort_SpinEdit
        Me.Time_Abort_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Time_Abort_SpinEdit_LayoutControlItem.Name = "Time_Abort_SpinEdit_LayoutControlItem"
        Me.Time_Abort_SpinEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Time_Abort_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(242, 72)
        resources.ApplyResources(Me.Time_Abort_SpinEdit_LayoutControlItem, "Time_Abort_SpinEdit_LayoutControlItem")
        Me.Time_Abort_SpinEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Time_Abort_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 144)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(242, 28)
        '
        'Time_Reset_ComboBoxEdit_LayoutControlItem
        '
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Time_Reset_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.Control = Me.Time_Reset_ComboBoxEdit
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.Name = "Time_Reset_ComboBoxEdit_LayoutControlItem"
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(242, 72)
        resources.ApplyResources(Me.Time_Reset_ComboBoxEdit_LayoutControlItem, "Time_Reset_ComboBoxEdit_LayoutControlItem")
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Time_Reset_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Job_External_Abort_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.NavigationFrame)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("Job_External_Abort_Settings.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.IconOptions.SvgImage = CType(resources.GetObject("Job_External_Abort_Settings.IconOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Job_External_Abort_Settings"
        Me.ShowInTaskbar = False
        CType(Me.NavigationFrame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationFrame.ResumeLayout(False)
        Me.External_Serial_NavigationPage.ResumeLayout(False)
        CType(Me.External_Serial_Root_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.External_Serial_Root_LayoutControl.ResumeLayout(False)
        CType(Me.External_Serial_Message_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.External_Serial_PortName_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.External_Serial_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.External_Serial_PortName_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.External_Serial_Message_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.External_Txt_NavigationPage.ResumeLayout(False)
        CType(Me.External_Txt_Path_GroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.External_Txt_Path_GroupControl.ResumeLayout(False)
        CType(Me.External_Txt_Path_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.External_Time_NavigationPage.ResumeLayout(False)
        CType(Me.Time_Abort_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Time_Abort_LayoutControl.ResumeLayout(False)
        CType(Me.Time_Abort_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Time_Reset_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Time_Abort_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Time_Abort_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Time_Reset_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents External_Serial_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents External_Serial_Root_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents External_Serial_Message_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents External_Serial_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents External_Serial_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents External_Serial_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents External_Serial_Message_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents External_Txt_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents External_Txt_Path_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents External_Txt_Path_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents External_Time_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Time_Abort_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Time_Abort_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Time_Abort_Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Time_Abort_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Time_Reset_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Time_Reset_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
End Class
