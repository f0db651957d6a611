Partial Class Pset_Output_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pset_Output_Settings))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject46 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject47 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject48 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject49 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject50 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject51 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject52 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions14 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject53 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject54 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject55 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject56 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions15 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject57 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject58 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject59 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject60 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.Pset_Output_Settings_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.IO_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.IO_XtraTabPage_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.IO_Module_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.IO_Pset_Running_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.IO_Pset_OK_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.IO_Tightening_OK_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.IO_Tightening_NOK_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.IO_Pset_NOK_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.IO_XtraTabPage_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.IO_Module_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Protocol_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Protocol_XtraTabPage_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Protocol_Module_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Protocol_Pset_Running_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Protocol_Pset_OK_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Protocol_Tightening_OK_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Protocol_Tightening_NOK_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Protocol_Pset_NOK_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Protocol_XtraTabPage_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.Pset_Output_Settings_XtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pset_Output_Settings_XtraTabControl.SuspendLayout()
        Me.IO_XtraTabPage.SuspendLayout()
        CType(Me.IO_XtraTabPage_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IO_XtraTabPage_LayoutControl.SuspendLayout()
        CType(Me.IO_Module_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Pset_OK_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Pset_Running_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_XtraTabPage_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Module_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Protocol_XtraTabPage.SuspendLayout()
        CType(Me.Protocol_XtraTabPage_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Protocol_XtraTabPage_LayoutControl.SuspendLayout()
        CType(Me.Protocol_Module_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Tightening_OK_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Tightening_NOK_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Pset_OK_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Pset_NOK_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Pset_Running_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_XtraTabPage_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Module_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pset_Output_Settings_XtraTabControl
        '
        resources.ApplyResources(Me.Pset_Output_Settings_XtraTabControl, "Pset_Output_Settings_XtraTabControl")
        Me.Pset_Output_Settings_XtraTabControl.Name = "Pset_Output_Settings_XtraTabControl"
        Me.Pset_Output_Settings_XtraTabControl.SelectedTabPage = Me.IO_XtraTabPage
        Me.Pset_Output_Settings_XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.IO_XtraTabPage, Me.Protocol_XtraTabPage})
        '
        'IO_XtraTabPage
        '
        Me.IO_XtraTabPage.Appearance.Header.ForeColor = System.Drawing.Color.Gray
        Me.IO_XtraTabPage.Appearance.Header.Options.UseForeColor = True
        Me.IO_XtraTabPage.Appearance.HeaderActive.ForeColor = System.Drawing.Color.Black
        Me.IO_XtraTabPage.Appearance.HeaderActive.Options.UseForeColor = True
        Me.IO_XtraTabPage.Appearance.HeaderDisabled.ForeColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.IO_XtraTabPage.Appearance.HeaderDisabled.Options.UseForeColor = True
        Me.IO_XtraTabPage.Controls.Add(Me.IO_XtraTabPage_LayoutControl)
        Me.IO_XtraTabPage.Name = "IO_XtraTabPage"
        resources.ApplyResources(Me.IO_XtraTabPage, "IO_XtraTabPage")
        '
        'IO_XtraTabPage_LayoutControl
        '
        Me.IO_XtraTabPage_LayoutControl.AllowCustomization = False
        Me.IO_XtraTabPage_LayoutControl.Controls.Add(Me.IO_Module_ComboBoxEdit)
        Me.IO_XtraTabPage_LayoutControl.Controls.Add(Me.IO_Tightening_OK_CheckedComboBoxEdit)
        Me.IO_XtraTabPage_LayoutControl.Controls.Add(Me.IO_Tightening_NOK_CheckedComboBoxEdit)
        Me.IO_XtraTabPage_LayoutControl.Controls.Add(Me.IO_Pset_OK_CheckedComboBoxEdit)
        Me.IO_XtraTabPage_LayoutControl.Controls.Add(Me.IO_Pset_Running_CheckedComboBoxEdit)
        Me.IO_XtraTabPage_LayoutControl.Controls.Add(Me.IO_Pset_NOK_CheckedComboBoxEdit)
        resources.ApplyResources(Me.IO_XtraTabPage_LayoutControl, "IO_XtraTabPage_LayoutControl")
        Me.IO_XtraTabPage_LayoutControl.Name = "IO_XtraTabPage_LayoutControl"
        Me.IO_XtraTabPage_LayoutControl.Root = Me.IO_XtraTabPage_Root
        '
        'IO_Module_ComboBoxEdit
        '
        resources.ApplyResources(Me.IO_Module_ComboBoxEdit, "IO_Module_ComboBoxEdit")
        Me.IO_Module_ComboBoxEdit.Name = "IO_Module_ComboBoxEdit"
        Me.IO_Module_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("IO_Module_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.IO_Module_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.IO_Module_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.IO_Module_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.IO_Module_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.IO_Module_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.IO_Module_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.IO_Module_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Module_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.IO_Module_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("IO_Module_ComboBoxEdit.Properties.Items")})
        Me.IO_Module_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.IO_Module_ComboBoxEdit.StyleController = Me.IO_XtraTabPage_LayoutControl
        '
        'IO_Tightening_OK_CheckedComboBoxEdit
        '
        resources.ApplyResources(Me.IO_Tightening_OK_CheckedComboBoxEdit, "IO_Tightening_OK_CheckedComboBoxEdit")
        Me.IO_Tightening_OK_CheckedComboBoxEdit.Name = "IO_Tightening_OK_CheckedComboBoxEdit"
        Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(EditorButtonImageOptions2, "EditorButtonImageOptions2")
        EditorButtonImageOptions2.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons1"), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, resources.GetString("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons6"), resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons7"), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons11"), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, resources.GetString("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons16"), resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons17"), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor))})
        Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items1")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items2")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items3")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items4")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items5")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items6")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items7")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items8")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items9")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items10")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items11")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items12")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items13")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items14")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit.Properties.Items15"))})
        Me.IO_Tightening_OK_CheckedComboBoxEdit.StyleController = Me.IO_XtraTabPage_LayoutControl
        '
        'IO_Tightening_NOK_CheckedComboBoxEdit
        '
        resources.ApplyResources(Me.IO_Tightening_NOK_CheckedComboBoxEdit, "IO_Tightening_NOK_CheckedComboBoxEdit")
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.Name = "IO_Tightening_NOK_CheckedComboBoxEdit"
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(EditorButtonImageOptions4, "EditorButtonImageOptions4")
        EditorButtonImageOptions4.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons1"), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, resources.GetString("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons6"), resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons7"), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons11"), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, resources.GetString("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons16"), resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons17"), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor))})
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items1")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items2")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items3")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items4")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items5")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items6")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items7")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items8")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items9")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items10")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items11")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items12")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items13")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items14")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit.Properties.Items15"))})
        Me.IO_Tightening_NOK_CheckedComboBoxEdit.StyleController = Me.IO_XtraTabPage_LayoutControl
        '
        'IO_Pset_OK_CheckedComboBoxEdit
        '
        resources.ApplyResources(Me.IO_Pset_OK_CheckedComboBoxEdit, "IO_Pset_OK_CheckedComboBoxEdit")
        Me.IO_Pset_OK_CheckedComboBoxEdit.Name = "IO_Pset_OK_CheckedComboBoxEdit"
        Me.IO_Pset_OK_CheckedComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.IO_Pset_OK_CheckedComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.IO_Pset_OK_CheckedComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.IO_Pset_OK_CheckedComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.IO_Pset_OK_CheckedComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.IO_Pset_OK_CheckedComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.IO_Pset_OK_CheckedComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(EditorButtonImageOptions6, "EditorButtonImageOptions6")
        EditorButtonImageOptions6.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons1"), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, resources.GetString("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons6"), resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons7"), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons11"), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, resources.GetString("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons16"), resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons17"), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor))})
        Me.IO_Pset_OK_CheckedComboBoxEdit.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items1")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items2")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items3")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items4")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items5")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items6")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items7")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items8")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items9")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items10")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items11")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items12")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items13")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items14")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit.Properties.Items15"))})
        Me.IO_Pset_OK_CheckedComboBoxEdit.StyleController = Me.IO_XtraTabPage_LayoutControl
        '
        'IO_Pset_Running_CheckedComboBoxEdit
        '
        resources.ApplyResources(Me.IO_Pset_Running_CheckedComboBoxEdit, "IO_Pset_Running_CheckedComboBoxEdit")
        Me.IO_Pset_Running_CheckedComboBoxEdit.Name = "IO_Pset_Running_CheckedComboBoxEdit"
        Me.IO_Pset_Running_CheckedComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.IO_Pset_Running_CheckedComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.IO_Pset_Running_CheckedComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.IO_Pset_Running_CheckedComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.IO_Pset_Running_CheckedComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.IO_Pset_Running_CheckedComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.IO_Pset_Running_CheckedComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(EditorButtonImageOptions8, "EditorButtonImageOptions8")
        EditorButtonImageOptions8.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons1"), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, resources.GetString("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons6"), resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons7"), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons11"), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, resources.GetString("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons16"), resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons17"), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor))})
        Me.IO_Pset_Running_CheckedComboBoxEdit.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items1")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items2")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items3")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items4")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items5")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items6")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items7")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items8")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items9")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items10")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items11")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items12")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items13")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items14")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit.Properties.Items15"))})
        Me.IO_Pset_Running_CheckedComboBoxEdit.StyleController = Me.IO_XtraTabPage_LayoutControl
        '
        'IO_Pset_NOK_CheckedComboBoxEdit
        '
        resources.ApplyResources(Me.IO_Pset_NOK_CheckedComboBoxEdit, "IO_Pset_NOK_CheckedComboBoxEdit")
        Me.IO_Pset_NOK_CheckedComboBoxEdit.Name = "IO_Pset_NOK_CheckedComboBoxEdit"
        Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(EditorButtonImageOptions10, "EditorButtonImageOptions10")
        EditorButtonImageOptions10.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons1"), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, resources.GetString("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons6"), resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons7"), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons11"), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, resources.GetString("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons16"), resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons17"), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor))})
        Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items1")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items2")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items3")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items4")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items5")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items6")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items7")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items8")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items9")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items10")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items11")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items12")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items13")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items14")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit.Properties.Items15"))})
        Me.IO_Pset_NOK_CheckedComboBoxEdit.StyleController = Me.IO_XtraTabPage_LayoutControl
        '
        'IO_XtraTabPage_Root
        '
        Me.IO_XtraTabPage_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.IO_XtraTabPage_Root.GroupBordersVisible = False
        Me.IO_XtraTabPage_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.IO_Module_ComboBoxEdit_LayoutControlItem, Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem, Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem, Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem, Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem, Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem, Me.EmptySpaceItem1})
        Me.IO_XtraTabPage_Root.Name = "Root"
        Me.IO_XtraTabPage_Root.Size = New System.Drawing.Size(379, 264)
        Me.IO_XtraTabPage_Root.TextVisible = False
        '
        'IO_Module_ComboBoxEdit_LayoutControlItem
        '
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("IO_Module_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.Control = Me.IO_Module_ComboBoxEdit
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.Name = "IO_Module_ComboBoxEdit_LayoutControlItem"
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(359, 61)
        resources.ApplyResources(Me.IO_Module_ComboBoxEdit_LayoutControlItem, "IO_Module_ComboBoxEdit_LayoutControlItem")
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.IO_Module_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem
        '
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.Control = Me.IO_Tightening_OK_CheckedComboBoxEdit
        resources.ApplyResources(Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem, "IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem")
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 61)
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.Name = "IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem"
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(179, 61)
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem
        '
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.Control = Me.IO_Tightening_NOK_CheckedComboBoxEdit
        resources.ApplyResources(Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem, "IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem")
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(179, 61)
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.Name = "IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem"
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(180, 61)
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem
        '
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.Control = Me.IO_Pset_Running_CheckedComboBoxEdit
        resources.ApplyResources(Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem, "IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem")
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 183)
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.Name = "IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem"
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(179, 61)
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem
        '
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.Control = Me.IO_Pset_NOK_CheckedComboBoxEdit
        resources.ApplyResources(Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem, "IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem")
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(179, 122)
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.Name = "IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem"
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(180, 61)
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem
        '
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.Control = Me.IO_Pset_OK_CheckedComboBoxEdit
        resources.ApplyResources(Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem, "IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem")
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 122)
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.Name = "IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem"
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(179, 61)
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(179, 183)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(180, 61)
        '
        'Protocol_XtraTabPage
        '
        Me.Protocol_XtraTabPage.Appearance.Header.ForeColor = System.Drawing.Color.Gray
        Me.Protocol_XtraTabPage.Appearance.Header.Options.UseForeColor = True
        Me.Protocol_XtraTabPage.Appearance.HeaderActive.ForeColor = System.Drawing.Color.Black
        Me.Protocol_XtraTabPage.Appearance.HeaderActive.Options.UseForeColor = True
        Me.Protocol_XtraTabPage.Controls.Add(Me.Protocol_XtraTabPage_LayoutControl)
        Me.Protocol_XtraTabPage.Name = "Protocol_XtraTabPage"
        resources.ApplyResources(Me.Protocol_XtraTabPage, "Protocol_XtraTabPage")
        '
        'Protocol_XtraTabPage_LayoutControl
        '
        Me.Protocol_XtraTabPage_LayoutControl.AllowCustomization = False
        Me.Protocol_XtraTabPage_LayoutControl.Controls.Add(Me.Protocol_Module_ComboBoxEdit)
        Me.Protocol_XtraTabPage_LayoutControl.Controls.Add(Me.Protocol_Tightening_OK_ButtonEdit)
        Me.Protocol_XtraTabPage_LayoutControl.Controls.Add(Me.Protocol_Tightening_NOK_ButtonEdit)
        Me.Protocol_XtraTabPage_LayoutControl.Controls.Add(Me.Protocol_Pset_OK_ButtonEdit)
        Me.Protocol_XtraTabPage_LayoutControl.Controls.Add(Me.Protocol_Pset_NOK_ButtonEdit)
        Me.Protocol_XtraTabPage_LayoutControl.Controls.Add(Me.Protocol_Pset_Running_ButtonEdit)
        resources.ApplyResources(Me.Protocol_XtraTabPage_LayoutControl, "Protocol_XtraTabPage_LayoutControl")
        Me.Protocol_XtraTabPage_LayoutControl.Name = "Protocol_XtraTabPage_LayoutControl"
        Me.Protocol_XtraTabPage_LayoutControl.Root = Me.Protocol_XtraTabPage_Root
        '
        'Protocol_Module_ComboBoxEdit
        '
        resources.ApplyResources(Me.Protocol_Module_ComboBoxEdit, "Protocol_Module_ComboBoxEdit")
        Me.Protocol_Module_ComboBoxEdit.Name = "Protocol_Module_ComboBoxEdit"
        Me.Protocol_Module_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Protocol_Module_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Protocol_Module_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Module_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Protocol_Module_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Protocol_Module_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Protocol_Module_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Protocol_Module_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Protocol_Module_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Protocol_Module_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Protocol_Module_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Protocol_Module_ComboBoxEdit.Properties.Items"), resources.GetString("Protocol_Module_ComboBoxEdit.Properties.Items1"), resources.GetString("Protocol_Module_ComboBoxEdit.Properties.Items2")})
        Me.Protocol_Module_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Protocol_Module_ComboBoxEdit.StyleController = Me.Protocol_XtraTabPage_LayoutControl
        '
        'Protocol_Tightening_OK_ButtonEdit
        '
        resources.ApplyResources(Me.Protocol_Tightening_OK_ButtonEdit, "Protocol_Tightening_OK_ButtonEdit")
        Me.Protocol_Tightening_OK_ButtonEdit.Name = "Protocol_Tightening_OK_ButtonEdit"
        Me.Protocol_Tightening_OK_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Protocol_Tightening_OK_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Protocol_Tightening_OK_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Tightening_OK_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Protocol_Tightening_OK_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Protocol_Tightening_OK_ButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Protocol_Tightening_OK_ButtonEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Protocol_Tightening_OK_ButtonEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(EditorButtonImageOptions11, "EditorButtonImageOptions11")
        EditorButtonImageOptions11.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.Protocol_Tightening_OK_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Protocol_Tightening_OK_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Protocol_Tightening_OK_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Protocol_Tightening_OK_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Protocol_Tightening_OK_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Protocol_Tightening_OK_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Protocol_Tightening_OK_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, resources.GetString("Protocol_Tightening_OK_ButtonEdit.Properties.Buttons6"), resources.GetObject("Protocol_Tightening_OK_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Protocol_Tightening_OK_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Protocol_Tightening_OK_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Protocol_Tightening_OK_ButtonEdit.StyleController = Me.Protocol_XtraTabPage_LayoutControl
        '
        'Protocol_Tightening_NOK_ButtonEdit
        '
        resources.ApplyResources(Me.Protocol_Tightening_NOK_ButtonEdit, "Protocol_Tightening_NOK_ButtonEdit")
        Me.Protocol_Tightening_NOK_ButtonEdit.Name = "Protocol_Tightening_NOK_ButtonEdit"
        Me.Protocol_Tightening_NOK_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Protocol_Tightening_NOK_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Protocol_Tightening_NOK_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Tightening_NOK_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Protocol_Tightening_NOK_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Protocol_Tightening_NOK_ButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Protocol_Tightening_NOK_ButtonEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Protocol_Tightening_NOK_ButtonEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(EditorButtonImageOptions12, "EditorButtonImageOptions12")
        EditorButtonImageOptions12.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, resources.GetString("Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons6"), resources.GetObject("Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Protocol_Tightening_NOK_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Protocol_Tightening_NOK_ButtonEdit.StyleController = Me.Protocol_XtraTabPage_LayoutControl
        '
        'Protocol_Pset_OK_ButtonEdit
        '
        resources.ApplyResources(Me.Protocol_Pset_OK_ButtonEdit, "Protocol_Pset_OK_ButtonEdit")
        Me.Protocol_Pset_OK_ButtonEdit.Name = "Protocol_Pset_OK_ButtonEdit"
        Me.Protocol_Pset_OK_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Protocol_Pset_OK_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Protocol_Pset_OK_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Pset_OK_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Protocol_Pset_OK_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Protocol_Pset_OK_ButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Protocol_Pset_OK_ButtonEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Protocol_Pset_OK_ButtonEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(EditorButtonImageOptions13, "EditorButtonImageOptions13")
        EditorButtonImageOptions13.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.Protocol_Pset_OK_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Protocol_Pset_OK_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Protocol_Pset_OK_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Protocol_Pset_OK_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Protocol_Pset_OK_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Protocol_Pset_OK_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Protocol_Pset_OK_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, resources.GetString("Protocol_Pset_OK_ButtonEdit.Properties.Buttons6"), resources.GetObject("Protocol_Pset_OK_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Protocol_Pset_OK_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Protocol_Pset_OK_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Protocol_Pset_OK_ButtonEdit.StyleController = Me.Protocol_XtraTabPage_LayoutControl
        '
        'Protocol_Pset_NOK_ButtonEdit
        '
        resources.ApplyResources(Me.Protocol_Pset_NOK_ButtonEdit, "Protocol_Pset_NOK_ButtonEdit")
        Me.Protocol_Pset_NOK_ButtonEdit.Name = "Protocol_Pset_NOK_ButtonEdit"
        Me.Protocol_Pset_NOK_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Protocol_Pset_NOK_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Protocol_Pset_NOK_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Pset_NOK_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Protocol_Pset_NOK_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Protocol_Pset_NOK_ButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Protocol_Pset_NOK_ButtonEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Protocol_Pset_NOK_ButtonEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(EditorButtonImageOptions14, "EditorButtonImageOptions14")
        EditorButtonImageOptions14.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.Protocol_Pset_NOK_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Protocol_Pset_NOK_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Protocol_Pset_NOK_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Protocol_Pset_NOK_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Protocol_Pset_NOK_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Protocol_Pset_NOK_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Protocol_Pset_NOK_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, resources.GetString("Protocol_Pset_NOK_ButtonEdit.Properties.Buttons6"), resources.GetObject("Protocol_Pset_NOK_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Protocol_Pset_NOK_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Protocol_Pset_NOK_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Protocol_Pset_NOK_ButtonEdit.StyleController = Me.Protocol_XtraTabPage_LayoutControl
        '
        'Protocol_Pset_Running_ButtonEdit
        '
        resources.ApplyResources(Me.Protocol_Pset_Running_ButtonEdit, "Protocol_Pset_Running_ButtonEdit")
        Me.Protocol_Pset_Running_ButtonEdit.Name = "Protocol_Pset_Running_ButtonEdit"
        Me.Protocol_Pset_Running_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Protocol_Pset_Running_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Protocol_Pset_Running_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Pset_Running_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Protocol_Pset_Running_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Protocol_Pset_Running_ButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Protocol_Pset_Running_ButtonEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Protocol_Pset_Running_ButtonEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(EditorButtonImageOptions15, "EditorButtonImageOptions15")
        EditorButtonImageOptions15.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.Protocol_Pset_Running_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Protocol_Pset_Running_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Protocol_Pset_Running_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Protocol_Pset_Running_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Protocol_Pset_Running_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Protocol_Pset_Running_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Protocol_Pset_Running_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions15, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject57, SerializableAppearanceObject58, SerializableAppearanceObject59, SerializableAppearanceObject60, resources.GetString("Protocol_Pset_Running_ButtonEdit.Properties.Buttons6"), resources.GetObject("Protocol_Pset_Running_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Protocol_Pset_Running_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Protocol_Pset_Running_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.Protocol_Pset_Running_ButtonEdit.StyleController = Me.Protocol_XtraTabPage_LayoutControl
        '
        'Protocol_XtraTabPage_Root
        '
        Me.Protocol_XtraTabPage_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Protocol_XtraTabPage_Root.GroupBordersVisible = False
        Me.Protocol_XtraTabPage_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Protocol_Module_ComboBoxEdit_LayoutControlItem, Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem, Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem, Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem, Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem, Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem, Me.EmptySpaceItem2})
        Me.Protocol_XtraTabPage_Root.Name = "Root"
        Me.Protocol_XtraTabPage_Root.Size = New System.Drawing.Size(379, 264)
        Me.Protocol_XtraTabPage_Root.TextVisible = False
        '
        'Protocol_Module_ComboBoxEdit_LayoutControlItem
        '
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Protocol_Module_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.Control = Me.Protocol_Module_ComboBoxEdit
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.Name = "Protocol_Module_ComboBoxEdit_LayoutControlItem"
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(359, 61)
        resources.ApplyResources(Me.Protocol_Module_ComboBoxEdit_LayoutControlItem, "Protocol_Module_ComboBoxEdit_LayoutControlItem")
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Protocol_Module_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'Protocol_Tightening_OK_ButtonEdit_LayoutControlItem
        '
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.Control = Me.Protocol_Tightening_OK_ButtonEdit
        resources.ApplyResources(Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem, "Protocol_Tightening_OK_ButtonEdit_LayoutControlItem")
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 61)
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.Name = "Protocol_Tightening_OK_ButtonEdit_LayoutControlItem"
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(179, 61)
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem
        '
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.Control = Me.Protocol_Tightening_NOK_ButtonEdit
        resources.ApplyResources(Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem, "Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem")
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(179, 61)
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.Name = "Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem"
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(180, 61)
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'Protocol_Pset_OK_ButtonEdit_LayoutControlItem
        '
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Protocol_Pset_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.Control = Me.Protocol_Pset_OK_ButtonEdit
        resources.ApplyResources(Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem, "Protocol_Pset_OK_ButtonEdit_LayoutControlItem")
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 122)
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.Name = "Protocol_Pset_OK_ButtonEdit_LayoutControlItem"
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(179, 61)
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'Protocol_Pset_Running_ButtonEdit_LayoutControlItem
        '
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Protocol_Pset_Running_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.Control = Me.Protocol_Pset_Running_ButtonEdit
        resources.ApplyResources(Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem, "Protocol_Pset_Running_ButtonEdit_LayoutControlItem")
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 183)
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.Name = "Protocol_Pset_Running_ButtonEdit_LayoutControlItem"
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(179, 61)
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'Protocol_Pset_NOK_ButtonEdit_LayoutControlItem
        '
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.Control = Me.Protocol_Pset_NOK_ButtonEdit
        resources.ApplyResources(Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem, "Protocol_Pset_NOK_ButtonEdit_LayoutControlItem")
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(179, 122)
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.Name = "Protocol_Pset_NOK_ButtonEdit_LayoutControlItem"
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(180, 61)
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(84, 20)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(179, 183)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(180, 61)
        '
        'Pset_Output_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Pset_Output_Settings_XtraTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Pset_Output_Settings"
        CType(Me.Pset_Output_Settings_XtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pset_Output_Settings_XtraTabControl.ResumeLayout(False)
        Me.IO_XtraTabPage.ResumeLayout(False)
        CType(Me.IO_XtraTabPage_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IO_XtraTabPage_LayoutControl.ResumeLayout(False)
        CType(Me.IO_Module_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Tightening_OK_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Tightening_NOK_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Pset_OK_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Pset_Running_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Pset_NOK_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_XtraTabPage_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Module_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Tightening_OK_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Tightening_NOK_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Pset_Running_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Pset_NOK_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Pset_OK_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Protocol_XtraTabPage.ResumeLayout(False)
        CType(Me.Protocol_XtraTabPage_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Protocol_XtraTabPage_LayoutControl.ResumeLayout(False)
        CType(Me.Protocol_Module_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Tightening_OK_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Tightening_NOK_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Pset_OK_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Pset_NOK_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Pset_Running_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_XtraTabPage_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Module_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Tightening_OK_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Tightening_NOK_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Pset_OK_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Pset_Running_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Protocol_Pset_NOK_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
