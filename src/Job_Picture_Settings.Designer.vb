<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Job_Picture_Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Job_Picture_Settings))
        Dim EditorButtonImageOptions32 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject60 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject61 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject62 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject63 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions33 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject64 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject65 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject66 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject67 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions34 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject68 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject69 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject70 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject71 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions35 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject72 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject73 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject74 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject75 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions36 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject76 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject77 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject78 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject79 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions37 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject80 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject81 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject82 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject83 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions38 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject84 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject85 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject86 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject87 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions39 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject88 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject89 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject90 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject91 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions40 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject92 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject93 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject94 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject95 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.Job_Picture_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Picture_Settings_NG_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Job_Picture_Settings_OK_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Job_Picture_Settings_Initial_ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Job_Picture_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Video_OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Picture_OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.Job_Picture_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Job_Picture_Settings_LayoutControl.SuspendLayout()
        CType(Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Picture_Settings_NG_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Picture_Settings_OK_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Picture_Settings_Initial_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Picture_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Job_Picture_Settings_LayoutControl
        '
        Me.Job_Picture_Settings_LayoutControl.AllowCustomization = False
        Me.Job_Picture_Settings_LayoutControl.Controls.Add(Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit)
        Me.Job_Picture_Settings_LayoutControl.Controls.Add(Me.Job_Picture_Settings_NG_ButtonEdit)
        Me.Job_Picture_Settings_LayoutControl.Controls.Add(Me.Job_Picture_Settings_OK_ButtonEdit)
        Me.Job_Picture_Settings_LayoutControl.Controls.Add(Me.Job_Picture_Settings_Initial_ButtonEdit)
        resources.ApplyResources(Me.Job_Picture_Settings_LayoutControl, "Job_Picture_Settings_LayoutControl")
        Me.Job_Picture_Settings_LayoutControl.LookAndFeel.SkinName = "Metropolis Dark"
        Me.Job_Picture_Settings_LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Job_Picture_Settings_LayoutControl.Name = "Job_Picture_Settings_LayoutControl"
        Me.Job_Picture_Settings_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(346, 114, 450, 400)
        Me.Job_Picture_Settings_LayoutControl.Root = Me.Job_Picture_Settings_LayoutControlGroup
        '
        'Job_Picture_Settings_Data_Reserve_ComboBoxEdit
        '
        resources.ApplyResources(Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit, "Job_Picture_Settings_Data_Reserve_ComboBoxEdit")
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Name = "Job_Picture_Settings_Data_Reserve_ComboBoxEdit"
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Items"), resources.GetString("Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.Items1")})
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.StyleController = Me.Job_Picture_Settings_LayoutControl
        '
        'Job_Picture_Settings_NG_ButtonEdit
        '
        resources.ApplyResources(Me.Job_Picture_Settings_NG_ButtonEdit, "Job_Picture_Settings_NG_ButtonEdit")
        Me.Job_Picture_Settings_NG_ButtonEdit.Name = "Job_Picture_Settings_NG_ButtonEdit"
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions32, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject60, SerializableAppearanceObject61, SerializableAppearanceObject62, SerializableAppearanceObject63, resources.GetString("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons6"), resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons11"), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions33, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject64, SerializableAppearanceObject65, SerializableAppearanceObject66, SerializableAppearanceObject67, resources.GetString("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons16"), resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons17"), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons20"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons21"), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons22"), Integer), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons23"), Boolean), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons24"), Boolean), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons25"), Boolean), EditorButtonImageOptions34, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject68, SerializableAppearanceObject69, SerializableAppearanceObject70, SerializableAppearanceObject71, resources.GetString("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons26"), resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons27"), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons28"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit.Properties.Buttons29"), DevExpress.Utils.ToolTipAnchor))})
        Me.Job_Picture_Settings_NG_ButtonEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Job_Picture_Settings_NG_ButtonEdit.StyleController = Me.Job_Picture_Settings_LayoutControl
        '
        'Job_Picture_Settings_OK_ButtonEdit
        '
        resources.ApplyResources(Me.Job_Picture_Settings_OK_ButtonEdit, "Job_Picture_Settings_OK_ButtonEdit")
        Me.Job_Picture_Settings_OK_ButtonEdit.Name = "Job_Picture_Settings_OK_ButtonEdit"
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions35, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject72, SerializableAppearanceObject73, SerializableAppearanceObject74, SerializableAppearanceObject75, resources.GetString("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons6"), resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons11"), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions36, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject76, SerializableAppearanceObject77, SerializableAppearanceObject78, SerializableAppearanceObject79, resources.GetString("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons16"), resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons17"), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons20"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons21"), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons22"), Integer), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons23"), Boolean), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons24"), Boolean), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons25"), Boolean), EditorButtonImageOptions37, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject80, SerializableAppearanceObject81, SerializableAppearanceObject82, SerializableAppearanceObject83, resources.GetString("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons26"), resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons27"), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons28"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit.Properties.Buttons29"), DevExpress.Utils.ToolTipAnchor))})
        Me.Job_Picture_Settings_OK_ButtonEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Job_Picture_Settings_OK_ButtonEdit.StyleController = Me.Job_Picture_Settings_LayoutControl
        '
        'Job_Picture_Settings_Initial_ButtonEdit
        '
        resources.ApplyResources(Me.Job_Picture_Settings_Initial_ButtonEdit, "Job_Picture_Settings_Initial_ButtonEdit")
        Me.Job_Picture_Settings_Initial_ButtonEdit.Name = "Job_Picture_Settings_Initial_ButtonEdit"
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.Appearance.Font = CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons1"), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons2"), Integer), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons3"), Boolean), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons4"), Boolean), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons5"), Boolean), EditorButtonImageOptions38, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject84, SerializableAppearanceObject85, SerializableAppearanceObject86, SerializableAppearanceObject87, resources.GetString("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons6"), resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons7"), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons9"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons10"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons11"), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons12"), Integer), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons13"), Boolean), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons14"), Boolean), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons15"), Boolean), EditorButtonImageOptions39, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject88, SerializableAppearanceObject89, SerializableAppearanceObject90, SerializableAppearanceObject91, resources.GetString("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons16"), resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons17"), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons18"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons19"), DevExpress.Utils.ToolTipAnchor)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons20"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons21"), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons22"), Integer), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons23"), Boolean), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons24"), Boolean), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons25"), Boolean), EditorButtonImageOptions40, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject92, SerializableAppearanceObject93, SerializableAppearanceObject94, SerializableAppearanceObject95, resources.GetString("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons26"), resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons27"), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons28"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit.Properties.Buttons29"), DevExpress.Utils.ToolTipAnchor))})
        Me.Job_Picture_Settings_Initial_ButtonEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Job_Picture_Settings_Initial_ButtonEdit.StyleController = Me.Job_Picture_Settings_LayoutControl
        '
        'Job_Picture_Settings_LayoutControlGroup
        '
        Me.Job_Picture_Settings_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Job_Picture_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Job_Picture_Settings_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem, Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem, Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem, Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem})
        Me.Job_Picture_Settings_LayoutControlGroup.Name = "Job_Picture_Settings_LayoutControlGroup"
        Me.Job_Picture_Settings_LayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.Job_Picture_Settings_LayoutControlGroup.Size = New System.Drawing.Size(300, 282)
        Me.Job_Picture_Settings_LayoutControlGroup.TextVisible = False
        '
        'Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem
        '
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.Control = Me.Job_Picture_Settings_Initial_ButtonEdit
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.Name = "Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem"
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(284, 66)
        resources.ApplyResources(Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem, "Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem")
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(60, 21)
        Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem
        '
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.Control = Me.Job_Picture_Settings_OK_ButtonEdit
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 66)
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.Name = "Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem"
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(284, 66)
        resources.ApplyResources(Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem, "Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem")
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(60, 21)
        Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem
        '
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.Control = Me.Job_Picture_Settings_NG_ButtonEdit
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 132)
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.Name = "Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem"
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.Size = New System.Drawing.Size(284, 66)
        resources.ApplyResources(Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem, "Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem")
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.TextSize = New System.Drawing.Size(60, 21)
        Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem
        '
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 198)
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.Name = "Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem"
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(284, 68)
        resources.ApplyResources(Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem, "Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem")
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(60, 21)
        Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem.TextToControlDistance = 5
        '
        'Video_OpenFileDialog
        '
        resources.ApplyResources(Me.Video_OpenFileDialog, "Video_OpenFileDialog")
        '
        'Picture_OpenFileDialog
        '
        resources.ApplyResources(Me.Picture_OpenFileDialog, "Picture_OpenFileDialog")
        '
        'Job_Picture_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Job_Picture_Settings_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Job_Picture_Settings"
        CType(Me.Job_Picture_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Job_Picture_Settings_LayoutControl.ResumeLayout(False)
        CType(Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Picture_Settings_NG_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Picture_Settings_OK_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Picture_Settings_Initial_ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Picture_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Job_Picture_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Job_Picture_Settings_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Job_Picture_Settings_Initial_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Picture_Settings_NG_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Job_Picture_Settings_OK_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Job_Picture_Settings_Initial_ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Job_Picture_Settings_OK_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Job_Picture_Settings_NG_ButtonEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Video_OpenFileDialog As OpenFileDialog
    Friend WithEvents Picture_OpenFileDialog As OpenFileDialog
    Friend WithEvents Job_Picture_Settings_Data_Reserve_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Job_Picture_Settings_Data_Reserve_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
