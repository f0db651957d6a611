<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Extra_Applicaition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Extra_Applicaition_Settings))
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Path_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Path_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.Path_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Path_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl
        '
        Me.LayoutControl.AllowCustomization = False
        Me.LayoutControl.Controls.Add(Me.Path_MemoEdit)
        resources.ApplyResources(Me.LayoutControl, "LayoutControl")
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.Root = Me.Root
        '
        'Path_MemoEdit
        '
        resources.ApplyResources(Me.Path_MemoEdit, "Path_MemoEdit")
        Me.Path_MemoEdit.Name = "Path_MemoEdit"
        Me.Path_MemoEdit.StyleController = Me.LayoutControl
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Path_MemoEdit_LayoutControlItem})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Root.Size = New System.Drawing.Size(257, 161)
        Me.Root.TextVisible = False
        '
        'Path_MemoEdit_LayoutControlItem
        '
        Me.Path_MemoEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.Path_MemoEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.Path_MemoEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.Path_MemoEdit_LayoutControlItem.Control = Me.Path_MemoEdit
        Me.Path_MemoEdit_LayoutControlItem.Enabled = False
        Me.Path_MemoEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Path_MemoEdit_LayoutControlItem.Name = "Path_MemoEdit_LayoutControlItem"
        Me.Path_MemoEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Path_MemoEdit_LayoutControlItem.Size = New System.Drawing.Size(245, 149)
        resources.ApplyResources(Me.Path_MemoEdit_LayoutControlItem, "Path_MemoEdit_LayoutControlItem")
        Me.Path_MemoEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Right
        Me.Path_MemoEdit_LayoutControlItem.TextSize = New System.Drawing.Size(39, 15)
        '
        'Extra_Applicaition_Settings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("$this.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.SvgImage = Global.TELVIRIX.My.Resources.Resources.open
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Extra_Applicaition_Settings"
        Me.ShowInTaskbar = False
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.Path_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Path_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Path_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Path_MemoEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
