Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Job_End_Barcode_Enter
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
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Job_End_Barcode_Enter))
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.OK_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Custom_Barcode_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Clear_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Custom_Barcode_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Clear_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Status_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Cancel_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OK_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.Custom_Barcode_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Custom_Barcode_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Clear_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status_EmptySpaceItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OK_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl
        '
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.AllowCustomization = False
        Me.LayoutControl.Controls.Add(Me.OK_SimpleButton)
        Me.LayoutControl.Controls.Add(Me.Custom_Barcode_MemoEdit)
        Me.LayoutControl.Controls.Add(Me.Cancel_SimpleButton)
        Me.LayoutControl.Controls.Add(Me.Clear_SimpleButton)
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(430, 0, 650, 400)
        Me.LayoutControl.Root = Me.Root
        '
        'OK_SimpleButton
        '
        resources.ApplyResources(Me.OK_SimpleButton, "OK_SimpleButton")
        Me.OK_SimpleButton.Appearance.Font = CType(resources.GetObject("OK_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.OK_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.OK_SimpleButton.Appearance.Options.UseFont = True
        Me.OK_SimpleButton.Appearance.Options.UseForeColor = True
        Me.OK_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.OK_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.OK_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.OK_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("OK_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.OK_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.OK_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.OK_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.OK_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.OK_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.OK_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.OK_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("OK_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.OK_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.OK_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.OK_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.OK_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.OK_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.OK_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.OK_SimpleButton.Name = "OK_SimpleButton"
        Me.OK_SimpleButton.StyleController = Me.LayoutControl
        '
        'Custom_Barcode_MemoEdit
        '
        resources.ApplyResources(Me.Custom_Barcode_MemoEdit, "Custom_Barcode_MemoEdit")
        Me.Custom_Barcode_MemoEdit.Name = "Custom_Barcode_MemoEdit"
        Me.Custom_Barcode_MemoEdit.Properties.Appearance.Font = CType(resources.GetObject("Custom_Barcode_MemoEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Custom_Barcode_MemoEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Custom_Barcode_MemoEdit.Properties.Appearance.Options.UseFont = True
        Me.Custom_Barcode_MemoEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Custom_Barcode_MemoEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Custom_Barcode_MemoEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Custom_Barcode_MemoEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Custom_Barcode_MemoEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Custom_Barcode_MemoEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Custom_Barcode_MemoEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Custom_Barcode_MemoEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.Custom_Barcode_MemoEdit.StyleController = Me.LayoutControl
        '
        'Cancel_SimpleButton
        '
        resources.ApplyResources(Me.Cancel_SimpleButton, "Cancel_SimpleButton")
        Me.Cancel_SimpleButton.Appearance.Font = CType(resources.GetObject("Cancel_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Cancel_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Cancel_SimpleButton.Appearance.Options.UseFont = True
        Me.Cancel_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Cancel_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Cancel_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Cancel_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Cancel_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Cancel_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Cancel_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Cancel_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Cancel_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Cancel_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Cancel_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Cancel_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Cancel_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Cancel_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Cancel_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Cancel_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Cancel_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Cancel_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Cancel_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Cancel_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Cancel_SimpleButton.Name = "Cancel_SimpleButton"
        Me.Cancel_SimpleButton.StyleController = Me.LayoutControl
        '
        'Clear_SimpleButton
        '
        resources.ApplyResources(Me.Clear_SimpleButton, "Clear_SimpleButton")
        Me.Clear_SimpleButton.Appearance.Font = CType(resources.GetObject("Clear_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Clear_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Clear_SimpleButton.Appearance.Options.UseFont = True
        Me.Clear_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Clear_SimpleButton.Appearance.Options.UseTextOptions = True
        Me.Clear_SimpleButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Clear_SimpleButton.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Clear_SimpleButton.AppearanceHovered.Font = CType(resources.GetObject("Clear_SimpleButton.AppearanceHovered.Font"), System.Drawing.Font)
        Me.Clear_SimpleButton.AppearanceHovered.ForeColor = System.Drawing.Color.Black
        Me.Clear_SimpleButton.AppearanceHovered.Options.UseFont = True
        Me.Clear_SimpleButton.AppearanceHovered.Options.UseForeColor = True
        Me.Clear_SimpleButton.AppearanceHovered.Options.UseTextOptions = True
        Me.Clear_SimpleButton.AppearanceHovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Clear_SimpleButton.AppearanceHovered.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Clear_SimpleButton.AppearancePressed.Font = CType(resources.GetObject("Clear_SimpleButton.AppearancePressed.Font"), System.Drawing.Font)
        Me.Clear_SimpleButton.AppearancePressed.ForeColor = System.Drawing.Color.Black
        Me.Clear_SimpleButton.AppearancePressed.Options.UseFont = True
        Me.Clear_SimpleButton.AppearancePressed.Options.UseForeColor = True
        Me.Clear_SimpleButton.AppearancePressed.Options.UseTextOptions = True
        Me.Clear_SimpleButton.AppearancePressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Clear_SimpleButton.AppearancePressed.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Clear_SimpleButton.Name = "Clear_SimpleButton"
        Me.Clear_SimpleButton.StyleController = Me.LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Custom_Barcode_MemoEdit_LayoutControlItem, Me.Clear_SimpleButton_LayoutControlItem, Me.Status_EmptySpaceItem, Me.Cancel_SimpleButton_LayoutControlItem, Me.OK_SimpleButton_LayoutControlItem})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Root.Size = New System.Drawing.Size(382, 246)
        Me.Root.TextVisible = False
        '
        'Custom_Barcode_MemoEdit_LayoutControlItem
        '
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Custom_Barcode_MemoEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.Custom_Barcode_MemoEdit_LayoutControlItem, "Custom_Barcode_MemoEdit_LayoutControlItem")
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Control = Me.Custom_Barcode_MemoEdit
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Name = "Custom_Barcode_MemoEdit_LayoutControlItem"
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.Size = New System.Drawing.Size(370, 155)
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Custom_Barcode_MemoEdit_LayoutControlItem.TextSize = New System.Drawing.Size(28, 20)
        '
        'Clear_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.Clear_SimpleButton_LayoutControlItem, "Clear_SimpleButton_LayoutControlItem")
        Me.Clear_SimpleButton_LayoutControlItem.Control = Me.Clear_SimpleButton
        Me.Clear_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(246, 155)
        Me.Clear_SimpleButton_LayoutControlItem.Name = "Clear_SimpleButton_LayoutControlItem"
        Me.Clear_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Clear_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(124, 37)
        Me.Clear_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Clear_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Status_EmptySpaceItem
        '
        Me.Status_EmptySpaceItem.AllowHotTrack = False
        Me.Status_EmptySpaceItem.AppearanceItemCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Status_EmptySpaceItem.AppearanceItemCaption.Font = CType(resources.GetObject("Status_EmptySpaceItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Status_EmptySpaceItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Status_EmptySpaceItem.AppearanceItemCaption.Options.UseBackColor = True
        Me.Status_EmptySpaceItem.AppearanceItemCaption.Options.UseFont = True
        Me.Status_EmptySpaceItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Status_EmptySpaceItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.Status_EmptySpaceItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Status_EmptySpaceItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Status_EmptySpaceItem.Location = New System.Drawing.Point(0, 192)
        Me.Status_EmptySpaceItem.Name = "Status_EmptySpaceItem"
        Me.Status_EmptySpaceItem.Size = New System.Drawing.Size(370, 42)
        resources.ApplyResources(Me.Status_EmptySpaceItem, "Status_EmptySpaceItem")
        Me.Status_EmptySpaceItem.TextSize = New System.Drawing.Size(28, 0)
        Me.Status_EmptySpaceItem.TextVisible = True
        Me.Status_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Cancel_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.Cancel_SimpleButton_LayoutControlItem, "Cancel_SimpleButton_LayoutControlItem")
        Me.Cancel_SimpleButton_LayoutControlItem.Control = Me.Cancel_SimpleButton
        Me.Cancel_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(123, 155)
        Me.Cancel_SimpleButton_LayoutControlItem.Name = "Cancel_SimpleButton_LayoutControlItem"
        Me.Cancel_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Cancel_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(123, 37)
        Me.Cancel_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Cancel_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'OK_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.OK_SimpleButton_LayoutControlItem, "OK_SimpleButton_LayoutControlItem")
        Me.OK_SimpleButton_LayoutControlItem.Control = Me.OK_SimpleButton
        Me.OK_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 155)
        Me.OK_SimpleButton_LayoutControlItem.Name = "OK_SimpleButton_LayoutControlItem"
        Me.OK_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.OK_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(123, 37)
        Me.OK_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.OK_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Job_End_Barcode_Enter
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("Job_End_Barcode_Enter.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.SvgImage = My.Resources.Resources.barcodeshowtext
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Job_End_Barcode_Enter"
        Me.ShowInTaskbar = False
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.Custom_Barcode_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Custom_Barcode_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Clear_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status_EmptySpaceItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cancel_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OK_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Custom_Barcode_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Custom_Barcode_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OK_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OK_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Clear_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Clear_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Status_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
End Class
