<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Vision_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    '不要使用源代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Vision_Test))
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Vision_Connect_Status_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Real_PictureBox = New System.Windows.Forms.PictureBox()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Real_PictureBox_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Vision_Connect_Status_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Exit_Timer = New System.Timers.Timer()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.Vision_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Real_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Real_PictureBox_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vision_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Exit_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl
        '
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.Controls.Add(Me.Vision_Connect_Status_TextEdit)
        Me.LayoutControl.Controls.Add(Me.Real_PictureBox)
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(695, 168, 650, 400)
        Me.LayoutControl.Root = Me.Root
        '
        'Vision_Connect_Status_TextEdit
        '
        resources.ApplyResources(Me.Vision_Connect_Status_TextEdit, "Vision_Connect_Status_TextEdit")
        Me.Vision_Connect_Status_TextEdit.Name = "Vision_Connect_Status_TextEdit"
        Me.Vision_Connect_Status_TextEdit.Properties.Appearance.BackColor = System.Drawing.Color.Silver
        Me.Vision_Connect_Status_TextEdit.Properties.Appearance.Font = CType(resources.GetObject("Vision_Connect_Status_TextEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Vision_Connect_Status_TextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.White
        Me.Vision_Connect_Status_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Me.Vision_Connect_Status_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Vision_Connect_Status_TextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Vision_Connect_Status_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.Vision_Connect_Status_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Vision_Connect_Status_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.Vision_Connect_Status_TextEdit.Properties.ReadOnly = True
        Me.Vision_Connect_Status_TextEdit.StyleController = Me.LayoutControl
        '
        'Real_PictureBox
        '
        resources.ApplyResources(Me.Real_PictureBox, "Real_PictureBox")
        Me.Real_PictureBox.Name = "Real_PictureBox"
        Me.Real_PictureBox.TabStop = False
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Real_PictureBox_LayoutControlItem, Me.Vision_Connect_Status_TextEdit_LayoutControlItem})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(600, 488)
        Me.Root.TextVisible = False
        '
        'Real_PictureBox_LayoutControlItem
        '
        Me.Real_PictureBox_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Real_PictureBox_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Me.Real_PictureBox_LayoutControlItem, "Real_PictureBox_LayoutControlItem")
        Me.Real_PictureBox_LayoutControlItem.Control = Me.Real_PictureBox
        Me.Real_PictureBox_LayoutControlItem.Location = New System.Drawing.Point(0, 40)
        Me.Real_PictureBox_LayoutControlItem.Name = "Real_PictureBox_LayoutControlItem"
        Me.Real_PictureBox_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Real_PictureBox_LayoutControlItem.Size = New System.Drawing.Size(580, 428)
        Me.Real_PictureBox_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Real_PictureBox_LayoutControlItem.TextSize = New System.Drawing.Size(52, 15)
        '
        'Vision_Connect_Status_TextEdit_LayoutControlItem
        '
        resources.ApplyResources(Me.Vision_Connect_Status_TextEdit_LayoutControlItem, "Vision_Connect_Status_TextEdit_LayoutControlItem")
        Me.Vision_Connect_Status_TextEdit_LayoutControlItem.Control = Me.Vision_Connect_Status_TextEdit
        Me.Vision_Connect_Status_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Vision_Connect_Status_TextEdit_LayoutControlItem.Name = "Vision_Connect_Status_TextEdit_LayoutControlItem"
        Me.Vision_Connect_Status_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(580, 40)
        Me.Vision_Connect_Status_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.Vision_Connect_Status_TextEdit_LayoutControlItem.TextVisible = False
        '
        'Exit_Timer
        '
        Me.Exit_Timer.Interval = 3000.0R
        Me.Exit_Timer.SynchronizingObject = Me
        '
        'Vision_Test
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Image = My.Resources.Resources.video_call_16px
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Vision_Test"
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.Vision_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Real_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Real_PictureBox_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vision_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Exit_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Real_PictureBox As PictureBox
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Real_PictureBox_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Vision_Connect_Status_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Vision_Connect_Status_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Exit_Timer As Timers.Timer
End Class
