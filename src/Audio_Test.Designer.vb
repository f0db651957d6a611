<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Audio_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Audio_Test))
        Me.Audio_Test_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Audio_Play_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Audio_Current_ID_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Audio_Connect_Status_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Audio_Test_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Audio_Connect_Status_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Audio_Play_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Exit_Timer = New System.Timers.Timer()
        CType(Me.Audio_Test_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Audio_Test_LayoutControl.SuspendLayout()
        CType(Me.Audio_Current_ID_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_Test_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_Current_ID_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Audio_Play_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Exit_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Audio_Test_LayoutControl
        '
        resources.ApplyResources(Me.Audio_Test_LayoutControl, "Audio_Test_LayoutControl")
        Me.Audio_Test_LayoutControl.AllowCustomization = False
        Me.Audio_Test_LayoutControl.Controls.Add(Me.Audio_Play_SimpleButton)
        Me.Audio_Test_LayoutControl.Controls.Add(Me.Audio_Current_ID_SpinEdit)
        Me.Audio_Test_LayoutControl.Controls.Add(Me.Audio_Connect_Status_TextEdit)
        Me.Audio_Test_LayoutControl.Name = "Audio_Test_LayoutControl"
        Me.Audio_Test_LayoutControl.Root = Me.Audio_Test_LayoutControlGroup
        '
        'Audio_Play_SimpleButton
        '
        resources.ApplyResources(Me.Audio_Play_SimpleButton, "Audio_Play_SimpleButton")
        Me.Audio_Play_SimpleButton.Appearance.Font = CType(resources.GetObject("Audio_Play_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Audio_Play_SimpleButton.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Audio_Play_SimpleButton.Appearance.Options.UseFont = True
        Me.Audio_Play_SimpleButton.Appearance.Options.UseForeColor = True
        Me.Audio_Play_SimpleButton.Name = "Audio_Play_SimpleButton"
        Me.Audio_Play_SimpleButton.StyleController = Me.Audio_Test_LayoutControl
        '
        'Audio_Current_ID_SpinEdit
        '
        resources.ApplyResources(Me.Audio_Current_ID_SpinEdit, "Audio_Current_ID_SpinEdit")
        Me.Audio_Current_ID_SpinEdit.Name = "Audio_Current_ID_SpinEdit"
        Me.Audio_Current_ID_SpinEdit.Properties.Appearance.Font = CType(resources.GetObject("Audio_Current_ID_SpinEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Audio_Current_ID_SpinEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Audio_Current_ID_SpinEdit.Properties.Appearance.Options.UseFont = True
        Me.Audio_Current_ID_SpinEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Audio_Current_ID_SpinEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Audio_Current_ID_SpinEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Audio_Current_ID_SpinEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Audio_Current_ID_SpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("Audio_Current_ID_SpinEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.Audio_Current_ID_SpinEdit.Properties.IsFloatValue = False
        Me.Audio_Current_ID_SpinEdit.Properties.Mask.EditMask = resources.GetString("Audio_Current_ID_SpinEdit.Properties.Mask.EditMask")
        Me.Audio_Current_ID_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.Audio_Current_ID_SpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Audio_Current_ID_SpinEdit.StyleController = Me.Audio_Test_LayoutControl
        '
        'Audio_Connect_Status_TextEdit
        '
        resources.ApplyResources(Me.Audio_Connect_Status_TextEdit, "Audio_Connect_Status_TextEdit")
        Me.Audio_Connect_Status_TextEdit.Name = "Audio_Connect_Status_TextEdit"
        Me.Audio_Connect_Status_TextEdit.Properties.AllowFocused = False
        Me.Audio_Connect_Status_TextEdit.Properties.Appearance.BackColor = System.Drawing.Color.Silver
        Me.Audio_Connect_Status_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Audio_Connect_Status_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Audio_Connect_Status_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.White
        Me.Audio_Connect_Status_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Me.Audio_Connect_Status_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Audio_Connect_Status_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Audio_Connect_Status_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Audio_Connect_Status_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Audio_Connect_Status_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Audio_Connect_Status_TextEdit.Properties.ReadOnly = True
        Me.Audio_Connect_Status_TextEdit.StyleController = Me.Audio_Test_LayoutControl
        '
        'Audio_Test_LayoutControlGroup
        '
        Me.Audio_Test_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Audio_Test_LayoutControlGroup.GroupBordersVisible = False
        Me.Audio_Test_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Audio_Connect_Status_TextEdit_LayoutControlItem, Me.Audio_Current_ID_SpinEdit_LayoutControlItem, Me.Audio_Play_SimpleButton_LayoutControlItem})
        Me.Audio_Test_LayoutControlGroup.Name = "Root"
        Me.Audio_Test_LayoutControlGroup.Size = New System.Drawing.Size(324, 167)
        Me.Audio_Test_LayoutControlGroup.TextVisible = False
        '
        'Audio_Connect_Status_TextEdit_LayoutControlItem
        '
        resources.ApplyResources(Me.Audio_Connect_Status_TextEdit_LayoutControlItem, "Audio_Connect_Status_TextEdit_LayoutControlItem")
        Me.Audio_Connect_Status_TextEdit_LayoutControlItem.Control = Me.Audio_Connect_Status_TextEdit
        Me.Audio_Connect_Status_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Audio_Connect_Status_TextEdit_LayoutControlItem.Name = "Audio_Connect_Status_TextEdit_LayoutControlItem"
        Me.Audio_Connect_Status_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 10)
        Me.Audio_Connect_Status_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(304, 48)
        Me.Audio_Connect_Status_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Audio_Connect_Status_TextEdit_LayoutControlItem.TextVisible = False
        '
        'Audio_Current_ID_SpinEdit_LayoutControlItem
        '
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font = CType(resources.GetObject("Audio_Current_ID_SpinEdit_LayoutControlItem.AppearanceItemCaption.Font"), System.Drawing.Font)
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        resources.ApplyResources(Me.Audio_Current_ID_SpinEdit_LayoutControlItem, "Audio_Current_ID_SpinEdit_LayoutControlItem")
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem.Control = Me.Audio_Current_ID_SpinEdit
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem.Name = "Audio_Current_ID_SpinEdit_LayoutControlItem"
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 10)
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(304, 48)
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(100, 20)
        Me.Audio_Current_ID_SpinEdit_LayoutControlItem.TextToControlDistance = 20
        '
        'Audio_Play_SimpleButton_LayoutControlItem
        '
        resources.ApplyResources(Me.Audio_Play_SimpleButton_LayoutControlItem, "Audio_Play_SimpleButton_LayoutControlItem")
        Me.Audio_Play_SimpleButton_LayoutControlItem.Control = Me.Audio_Play_SimpleButton
        Me.Audio_Play_SimpleButton_LayoutControlItem.Location = New System.Drawing.Point(0, 96)
        Me.Audio_Play_SimpleButton_LayoutControlItem.Name = "Audio_Play_SimpleButton_LayoutControlItem"
        Me.Audio_Play_SimpleButton_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 10)
        Me.Audio_Play_SimpleButton_LayoutControlItem.Size = New System.Drawing.Size(304, 51)
        Me.Audio_Play_SimpleButton_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Audio_Play_SimpleButton_LayoutControlItem.TextVisible = False
        '
        'Exit_Timer
        '
        Me.Exit_Timer.Interval = 2000.0R
        Me.Exit_Timer.SynchronizingObject = Me
        '
        'Audio_Test
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Audio_Test_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Image = My.Resources.Resources.audio_16px
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Audio_Test"
        CType(Me.Audio_Test_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Audio_Test_LayoutControl.ResumeLayout(False)
        CType(Me.Audio_Current_ID_SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_Test_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_Current_ID_SpinEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Audio_Play_SimpleButton_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Exit_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Audio_Test_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Audio_Test_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Exit_Timer As Timers.Timer
    Friend WithEvents Audio_Play_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Audio_Current_ID_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Audio_Connect_Status_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Audio_Connect_Status_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Audio_Current_ID_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Audio_Play_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
