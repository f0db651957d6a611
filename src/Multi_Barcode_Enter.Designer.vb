Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Multi_Barcode_Enter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Multi_Barcode_Enter))
        Me.Multi_Barcode_Enter_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.OK_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Barcode_1_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Barcode_2_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Barcode_3_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Barcode_4_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Barcode_5_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Job_Selection_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Multi_Barcode_Enter_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OK_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.Multi_Barcode_Enter_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Multi_Barcode_Enter_LayoutControl.SuspendLayout()
        CType(Me.Barcode_1_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_2_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_3_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_4_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_5_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Selection_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Multi_Barcode_Enter_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_1_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_2_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_3_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_4_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode_5_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OK_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Job_Selection_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Multi_Barcode_Enter_LayoutControl
        '
        Me.Multi_Barcode_Enter_LayoutControl.AllowCustomization = False
        Me.Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Cancel_SimpleButton)
        Me.Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.OK_SimpleButton)
        Me.Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_1_ComboBoxEdit)
        Me.Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_2_ComboBoxEdit)
        Me.Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_3_ComboBoxEdit)
        Me.Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_4_ComboBoxEdit)
        Me.Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_5_ComboBoxEdit)
        Me.Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Job_Selection_ComboBoxEdit)
        resources.ApplyResources(Me.Multi_Barcode_Enter_LayoutControl, "Multi_Barcode_Enter_LayoutControl")
        Me.Multi_Barcode_Enter_LayoutControl.Name = "Multi_Barcode_Enter_LayoutControl"
        Me.Multi_Barcode_Enter_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(553, 156, 650, 400)
        Me.Multi_Barcode_Enter_LayoutControl.Root = Me.Multi_Barcode_Enter_Root
        '
        'Cancel_SimpleButton
        '
        Me.Cancel_SimpleButton.Appearance.Font = CType(resources.GetObject("Cancel_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Cancel_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Cancel_SimpleButton.Appearance.Options.UseFont = True
        Me.Cancel_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Cancel_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Cancel_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Cancel_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Cancel_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Cancel_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Cancel_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Cancel_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Cancel_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Cancel_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Cancel_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Cancel_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Cancel_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Cancel_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Cancel_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Cancel_SimpleButton, "Cancel_SimpleButton")
        Me.Cancel_SimpleButton.Name = "Cancel_SimpleButton"
        Me.Cancel_SimpleButton.StyleController = Me.Multi_Barcode_Enter_LayoutControl
        '
        'OK_SimpleButton
        '
        Me.OK_SimpleButton.Appearance.Font = CType(resources.GetObject("OK_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.OK_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.OK_SimpleButton.Appearance.Options.UseFont = True
        Me.OK_SimpleButton.Appearance.Options.UseForeColor = True
        Me.OK_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.OK_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.OK_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.OK_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("OK_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.OK_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.OK_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.OK_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.OK_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.OK_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.OK_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.OK_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.OK_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.OK_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.OK_SimpleButton, "OK_SimpleButton")
        Me.OK_SimpleButton.Name = "OK_SimpleButton"
        Me.OK_SimpleButton.StyleController = Me.Multi_Barcode_Enter_LayoutControl
        '
        'Barcode_1_ComboBoxEdit
        '
        resources.ApplyResources(Me.Barcode_1_ComboBoxEdit, "Barcode_1_ComboBoxEdit")
        Me.Barcode_1_ComboBoxEdit.Name = "Barcode_1_ComboBoxEdit"
        Me.Barcode_1_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Barcode_1_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Barcode_1_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Barcode_1_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_1_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Barcode_1_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Barcode_1_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Barcode_1_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Barcode_1_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Barcode_1_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Barcode_1_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Barcode_1_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Barcode_1_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Barcode_1_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Barcode_1_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Barcode_1_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Barcode_1_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Barcode_1_ComboBoxEdit.StyleController = Me.Multi_Barcode_Enter_LayoutControl
        '
        'Barcode_2_ComboBoxEdit
        '
        resources.ApplyResources(Me.Barcode_2_ComboBoxEdit, "Barcode_2_ComboBoxEdit")
        Me.Barcode_2_ComboBoxEdit.Name = "Barcode_2_ComboBoxEdit"
        Me.Barcode_2_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Barcode_2_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Barcode_2_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Barcode_2_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_2_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Barcode_2_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Barcode_2_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Barcode_2_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Barcode_2_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Barcode_2_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Barcode_2_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Barcode_2_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Barcode_2_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Barcode_2_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Barcode_2_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Barcode_2_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Barcode_2_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Barcode_2_ComboBoxEdit.StyleController = Me.Multi_Barcode_Enter_LayoutControl
        '
        'Barcode_3_ComboBoxEdit
        '
        resources.ApplyResources(Me.Barcode_3_ComboBoxEdit, "Barcode_3_ComboBoxEdit")
        Me.Barcode_3_ComboBoxEdit.Name = "Barcode_3_ComboBoxEdit"
        Me.Barcode_3_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Barcode_3_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Barcode_3_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Barcode_3_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_3_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Barcode_3_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Barcode_3_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Barcode_3_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Barcode_3_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Barcode_3_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Barcode_3_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Barcode_3_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Barcode_3_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Barcode_3_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Barcode_3_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Barcode_3_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Barcode_3_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Barcode_3_ComboBoxEdit.StyleController = Me.Multi_Barcode_Enter_LayoutControl
        '
        'Barcode_4_ComboBoxEdit
        '
        resources.ApplyResources(Me.Barcode_4_ComboBoxEdit, "Barcode_4_ComboBoxEdit")
        Me.Barcode_4_ComboBoxEdit.Name = "Barcode_4_ComboBoxEdit"
        Me.Barcode_4_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Barcode_4_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Barcode_4_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Barcode_4_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_4_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Barcode_4_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Barcode_4_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Barcode_4_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Barcode_4_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Barcode_4_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Barcode_4_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Barcode_4_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Barcode_4_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Barcode_4_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Barcode_4_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Barcode_4_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Barcode_4_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Barcode_4_ComboBoxEdit.StyleController = Me.Multi_Barcode_Enter_LayoutControl
        '
        'Barcode_5_ComboBoxEdit
        '
        resources.ApplyResources(Me.Barcode_5_ComboBoxEdit, "Barcode_5_ComboBoxEdit")
        Me.Barcode_5_ComboBoxEdit.Name = "Barcode_5_ComboBoxEdit"
        Me.Barcode_5_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Barcode_5_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Barcode_5_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Barcode_5_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_5_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Barcode_5_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Barcode_5_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Barcode_5_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Barcode_5_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Barcode_5_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Barcode_5_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Barcode_5_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Barcode_5_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Barcode_5_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Barcode_5_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Barcode_5_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Barcode_5_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Barcode_5_ComboBoxEdit.StyleController = Me.Multi_Barcode_Enter_LayoutControl
        '
        'Job_Selection_ComboBoxEdit
        '
        resources.ApplyResources(Me.Job_Selection_ComboBoxEdit, "Job_Selection_ComboBoxEdit")
        Me.Job_Selection_ComboBoxEdit.Name = "Job_Selection_ComboBoxEdit"
        Me.Job_Selection_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("Job_Selection_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Job_Selection_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Job_Selection_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.Job_Selection_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Job_Selection_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Job_Selection_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Selection_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("Job_Selection_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Job_Selection_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Job_Selection_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Job_Selection_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Job_Selection_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Job_Selection_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Job_Selection_ComboBoxEdit.StyleController = Me.Multi_Barcode_Enter_LayoutControl
        '
        'Multi_Barcode_Enter_Root
        '
        Me.Multi_Barcode_Enter_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Multi_Barcode_Enter_Root.GroupBordersVisible = False
        Me.Multi_Barcode_Enter_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Barcode_1_ComboBoxEdit_LayoutControlItem, Me.Barcode_2_ComboBoxEdit_LayoutControlItem, Me.Barcode_3_ComboBoxEdit_LayoutControlItem, Me.Barcode_4_ComboBoxEdit_LayoutControlItem, Me.Barcode_5_ComboBoxEdit_LayoutControlItem, Me.OK_SimpleButton_LayoutControlItem, Me.Cancel_SimpleButton_LayoutControlItem, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.Job_Selection_ComboBoxEdit_LayoutControlItem})
        Me.Multi_Barcode_Enter_Root.Name = "Multi_Barcode_Enter_Root"
        Me.Multi_Barcode_Enter_Root.Size = New System.Drawing.Size(505, 482)
        Me.Multi_Barcode_Enter_Root.TextVisible = False
        '
        'Barcode_1_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Barcode_1_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_1_ComboBoxEdit
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 68)
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.Name = "Barcode_1_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 68)
        resources.ApplyResources(Me.Barcode_1_ComboBoxEdit_LayoutControlItem, "Barcode_1_ComboBoxEdit_LayoutControlItem")
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 19)
        Me.Barcode_1_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_2_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Barcode_2_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_2_ComboBoxEdit
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 136)
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.Name = "Barcode_2_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 68)
        resources.ApplyResources(Me.Barcode_2_ComboBoxEdit_LayoutControlItem, "Barcode_2_ComboBoxEdit_LayoutControlItem")
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 19)
        Me.Barcode_2_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_3_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Barcode_3_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_3_ComboBoxEdit
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 204)
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.Name = "Barcode_3_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 68)
        resources.ApplyResources(Me.Barcode_3_ComboBoxEdit_LayoutControlItem, "Barcode_3_ComboBoxEdit_LayoutControlItem")
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 19)
        Me.Barcode_3_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_4_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Barcode_4_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_4_ComboBoxEdit
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 272)
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.Name = "Barcode_4_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 68)
        resources.ApplyResources(Me.Barcode_4_ComboBoxEdit_LayoutControlItem, "Barcode_4_ComboBoxEdit_LayoutControlItem")
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 19)
        Me.Barcode_4_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_5_ComboBoxEdit_LayoutControlItem
        '
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Barcode_5_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.Control = Me.Barcode_5_ComboBoxEdit
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 340)
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.Name = "Barcode_5_ComboBoxEdit_LayoutControlItem"
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 68)
        resources.ApplyResources(Me.Barcode_5_ComboBoxEdit_LayoutControlItem, "Barcode_5_ComboBoxEdit_LayoutControlItem")
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 19)
        Me.Barcode_5_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'OK_SimpleButton_LayoutControlItem
        '
        Me.OK_SimpleButton_LayoutControlItem.Control = Me.OK_SimpleButton
        Me.OK_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(162, 422)
        Me.OK_SimpleButton_LayoutControlItem.Name = "OK_SimpleButton_LayoutControlItem"
        Me.OK_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 10, 6)
        Me.OK_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(161, 40)
        Me.OK_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Cancel_SimpleButton_LayoutControlItem
        '
        Me.Cancel_SimpleButton_LayoutControlItem.Control = Me.Cancel_SimpleButton
        Me.Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(323, 422)
        Me.Cancel_SimpleButton_LayoutControlItem.Name = "Cancel_SimpleButton_LayoutControlItem"
        Me.Cancel_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 10, 6)
        Me.Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(162, 40)
        Me.Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 422)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(162, 40)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 408)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(485, 14)
        '
        'Job_Selection_ComboBoxEdit_LayoutControlItem
        '
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Job_Selection_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.Control = Me.Job_Selection_ComboBoxEdit
        resources.ApplyResources(Me.Job_Selection_ComboBoxEdit_LayoutControlItem, "Job_Selection_ComboBoxEdit_LayoutControlItem")
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.Name = "Job_Selection_ComboBoxEdit_LayoutControlItem"
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 68)
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Job_Selection_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 19)
        '
        'Multi_Barcode_Enter
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Multi_Barcode_Enter_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.SvgImage = My.Resources.Resources.shopping_barcode1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Multi_Barcode_Enter"
        CType(Me.Multi_Barcode_Enter_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Multi_Barcode_Enter_LayoutControl.ResumeLayout(False)
        CType(Me.Barcode_1_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_2_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_3_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_4_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_5_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Selection_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Multi_Barcode_Enter_Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_1_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_2_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_3_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_4_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode_5_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OK_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Job_Selection_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Multi_Barcode_Enter_LayoutControl As LayoutControl
    Friend WithEvents Multi_Barcode_Enter_Root As LayoutControlGroup
    Friend WithEvents Barcode_1_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Barcode_2_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Barcode_3_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Barcode_4_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Barcode_5_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Barcode_1_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Barcode_2_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Barcode_3_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Barcode_4_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Barcode_5_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Cancel_SimpleButton As SimpleButton
    Friend WithEvents OK_SimpleButton As SimpleButton
    Friend WithEvents OK_SimpleButton_LayoutControlItem As LayoutControlItem
    Friend WithEvents Cancel_SimpleButton_LayoutControlItem As LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As EmptySpaceItem
    Friend WithEvents Job_Selection_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Job_Selection_ComboBoxEdit_LayoutControlItem As LayoutControlItem
End Class
