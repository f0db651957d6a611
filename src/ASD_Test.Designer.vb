<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ASD_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ASD_Test))
        Me.ASD_Test_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Start_ASD_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Bolt_Size_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ASD_Test_Connect_Status_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ASD_Channel_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ASD_Test_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Bolt_Size_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Start_ASD_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Exit_Timer = New System.Timers.Timer()
        CType(Me.ASD_Test_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ASD_Test_LayoutControl.SuspendLayout()
        CType(Me.Bolt_Size_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_Test_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_Channel_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_Test_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bolt_Size_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Start_ASD_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ASD_Channel_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Exit_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ASD_Test_LayoutControl
        '
        resources.ApplyResources(Me.ASD_Test_LayoutControl, "ASD_Test_LayoutControl")
        Me.ASD_Test_LayoutControl.AllowCustomization = False
        Me.ASD_Test_LayoutControl.Controls.Add(Me.Start_ASD_SimpleButton)
        Me.ASD_Test_LayoutControl.Controls.Add(Me.Bolt_Size_SpinEdit)
        Me.ASD_Test_LayoutControl.Controls.Add(Me.ASD_Test_Connect_Status_TextEdit)
        Me.ASD_Test_LayoutControl.Controls.Add(Me.ASD_Channel_ComboBoxEdit)
        Me.ASD_Test_LayoutControl.Name = "ASD_Test_LayoutControl"
        Me.ASD_Test_LayoutControl.Root = Me.ASD_Test_LayoutControlGroup
        '
        'Start_ASD_SimpleButton
        '
        resources.ApplyResources(Me.Start_ASD_SimpleButton, "Start_ASD_SimpleButton")
        Me.Start_ASD_SimpleButton.Appearance.Font = CType(resources.GetObject("Start_ASD_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Start_ASD_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Start_ASD_SimpleButton.Appearance.Options.UseFont = True
        Me.Start_ASD_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Start_ASD_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Start_ASD_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Start_ASD_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Start_ASD_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Start_ASD_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Start_ASD_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Start_ASD_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Start_ASD_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Start_ASD_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Start_ASD_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Start_ASD_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Start_ASD_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Start_ASD_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Start_ASD_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Start_ASD_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Start_ASD_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Start_ASD_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Start_ASD_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Start_ASD_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Start_ASD_SimpleButton.Name = "Start_ASD_SimpleButton"
        Me.Start_ASD_SimpleButton.StyleController = Me.ASD_Test_LayoutControl
        '
        'Bolt_Size_SpinEdit
        '
        resources.ApplyResources(Me.Bolt_Size_SpinEdit, "Bolt_Size_SpinEdit")
        Me.Bolt_Size_SpinEdit.Name = "Bolt_Size_SpinEdit"
        Me.Bolt_Size_SpinEdit.Properties.Appearance.Font = CType(resources.GetObject("Bolt_Size_SpinEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Bolt_Size_SpinEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Bolt_Size_SpinEdit.Properties.Appearance.Options.UseFont = True
        Me.Bolt_Size_SpinEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Bolt_Size_SpinEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Bolt_Size_SpinEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Bolt_Size_SpinEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Bolt_Size_SpinEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bolt_Size_SpinEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Bolt_Size_SpinEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Bolt_Size_SpinEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Bolt_Size_SpinEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Bolt_Size_SpinEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Bolt_Size_SpinEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Bolt_Size_SpinEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.Bolt_Size_SpinEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Bolt_Size_SpinEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Bolt_Size_SpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Bolt_Size_SpinEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Bolt_Size_SpinEdit.Properties.IsFloatValue = False
        Me.Bolt_Size_SpinEdit.Properties.Mask.EditMask = resources.GetString("Bolt_Size_SpinEdit.Properties.Mask.EditMask")
        Me.Bolt_Size_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Bolt_Size_SpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Bolt_Size_SpinEdit.StyleController = Me.ASD_Test_LayoutControl
        '
        'ASD_Test_Connect_Status_TextEdit
        '
        resources.ApplyResources(Me.ASD_Test_Connect_Status_TextEdit, "ASD_Test_Connect_Status_TextEdit")
        Me.ASD_Test_Connect_Status_TextEdit.Name = "ASD_Test_Connect_Status_TextEdit"
        Me.ASD_Test_Connect_Status_TextEdit.Properties.AllowFocused = False
        Me.ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.Red
        Me.ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Font = CType(resources.GetObject("ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Font"), System.Drawing.Font)
        Me.ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ASD_Test_Connect_Status_TextEdit.Properties.ReadOnly = True
        Me.ASD_Test_Connect_Status_TextEdit.StyleController = Me.ASD_Test_LayoutControl
        '
        'ASD_Channel_ComboBoxEdit
        '
        resources.ApplyResources(Me.ASD_Channel_ComboBoxEdit, "ASD_Channel_ComboBoxEdit")
        Me.ASD_Channel_ComboBoxEdit.Name = "ASD_Channel_ComboBoxEdit"
        Me.ASD_Channel_ComboBoxEdit.Properties.Appearance.Font = CType(resources.GetObject("ASD_Channel_ComboBoxEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.ASD_Channel_ComboBoxEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ASD_Channel_ComboBoxEdit.Properties.Appearance.Options.UseFont = True
        Me.ASD_Channel_ComboBoxEdit.Properties.Appearance.Options.UseForeColor = True
        Me.ASD_Channel_ComboBoxEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.ASD_Channel_ComboBoxEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ASD_Channel_ComboBoxEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceDropDown.Font = CType(resources.GetObject("ASD_Channel_ComboBoxEdit.Properties.AppearanceDropDown.Font"), System.Drawing.Font)
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseFont = True
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("ASD_Channel_ComboBoxEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ASD_Channel_ComboBoxEdit.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ASD_Channel_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ASD_Channel_ComboBoxEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ASD_Channel_ComboBoxEdit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.ASD_Channel_ComboBoxEdit.Properties.Items.AddRange(New Object() {resources.GetString("ASD_Channel_ComboBoxEdit.Properties.Items"), resources.GetString("ASD_Channel_ComboBoxEdit.Properties.Items1"), resources.GetString("ASD_Channel_ComboBoxEdit.Properties.Items2"), resources.GetString("ASD_Channel_ComboBoxEdit.Properties.Items3")})
        Me.ASD_Channel_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ASD_Channel_ComboBoxEdit.StyleController = Me.ASD_Test_LayoutControl
        '
        'ASD_Test_LayoutControlGroup
        '
        Me.ASD_Test_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.ASD_Test_LayoutControlGroup.GroupBordersVisible = False
        Me.ASD_Test_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem, Me.Bolt_Size_SpinEdit_LayoutControlItem, Me.Start_ASD_SimpleButton_LayoutControlItem, Me.EmptySpaceItem1, Me.ASD_Channel_ComboBoxEdit_LayoutControlItem})
        Me.ASD_Test_LayoutControlGroup.Name = "ASD_Test_LayoutControlGroup"
        Me.ASD_Test_LayoutControlGroup.Size = New System.Drawing.Size(284, 254)
        Me.ASD_Test_LayoutControlGroup.TextVisible = False
        '
        'ASD_Test_Connect_Status_TextEdit_LayoutControlItem
        '
        resources.ApplyResources(Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem, "ASD_Test_Connect_Status_TextEdit_LayoutControlItem")
        Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem.Control = Me.ASD_Test_Connect_Status_TextEdit
        Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem.Name = "ASD_Test_Connect_Status_TextEdit_LayoutControlItem"
        Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 9)
        Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(264, 39)
        Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem.TextVisible = False
        '
        'Bolt_Size_SpinEdit_LayoutControlItem
        '
        Me.Bolt_Size_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Bolt_Size_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Bolt_Size_SpinEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Bolt_Size_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Bolt_Size_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.Bolt_Size_SpinEdit_LayoutControlItem, "Bolt_Size_SpinEdit_LayoutControlItem")
        Me.Bolt_Size_SpinEdit_LayoutControlItem.Control = Me.Bolt_Size_SpinEdit
        Me.Bolt_Size_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 100)
        Me.Bolt_Size_SpinEdit_LayoutControlItem.Name = "Bolt_Size_SpinEdit_LayoutControlItem"
        Me.Bolt_Size_SpinEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 6, 6)
        Me.Bolt_Size_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(264, 61)
        Me.Bolt_Size_SpinEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.Bolt_Size_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Start_ASD_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.Start_ASD_SimpleButton_LayoutControlItem, "Start_ASD_SimpleButton_LayoutControlItem")
        Me.Start_ASD_SimpleButton_LayoutControlItem.Control = Me.Start_ASD_SimpleButton
        Me.Start_ASD_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 161)
        Me.Start_ASD_SimpleButton_LayoutControlItem.Name = "Start_ASD_SimpleButton_LayoutControlItem"
        Me.Start_ASD_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 10, 6)
        Me.Start_ASD_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(264, 41)
        Me.Start_ASD_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Start_ASD_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.AppearanceItemCaption.Font = CType(resources.GetObject("EmptySpaceItem1.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.EmptySpaceItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.EmptySpaceItem1.AppearanceItemCaption.Options.UseFont = True
        Me.EmptySpaceItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.EmptySpaceItem1.AppearanceItemCaption.Options.UseTextOptions = True
        Me.EmptySpaceItem1.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.EmptySpaceItem1.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 202)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(264, 32)
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(56, 0)
        Me.EmptySpaceItem1.TextVisible = True
        '
        'ASD_Channel_ComboBoxEdit_LayoutControlItem
        '
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("ASD_Channel_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.ASD_Channel_ComboBoxEdit_LayoutControlItem, "ASD_Channel_ComboBoxEdit_LayoutControlItem")
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.Control = Me.ASD_Channel_ComboBoxEdit
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 39)
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.Name = "ASD_Channel_ComboBoxEdit_LayoutControlItem"
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 6, 6)
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(264, 61)
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.ASD_Channel_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(56, 20)
        '
        'Exit_Timer
        '
        Me.Exit_Timer.Interval = 2000.0R
        Me.Exit_Timer.SynchronizingObject = Me
        '
        'ASD_Test
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ASD_Test_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ASD_Test"
        CType(Me.ASD_Test_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ASD_Test_LayoutControl.ResumeLayout(False)
        CType(Me.Bolt_Size_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_Test_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_Channel_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_Test_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_Test_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bolt_Size_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Start_ASD_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ASD_Channel_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Exit_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ASD_Test_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ASD_Test_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ASD_Test_Connect_Status_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ASD_Test_Connect_Status_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Exit_Timer As System.Timers.Timer
    Friend WithEvents Bolt_Size_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Bolt_Size_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Start_ASD_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Start_ASD_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ASD_Channel_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ASD_Channel_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
