Partial Class Job_Multi_Barcode_Enter
    Inherits DevExpress.XtraEditors.XtraForm

    ' The code addresses the first five items as Barcode1..5_TextEdit_LayoutControlItem; they are the
    ' same items as Barcode_1..5_TextEdit_LayoutControlItem.
    Friend Barcode1_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend Barcode2_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend Barcode3_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend Barcode4_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend Barcode5_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Barcode_1_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Barcode_2_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Barcode_3_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Barcode_4_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Barcode_5_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Barcode_6_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Barcode_7_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Barcode_8_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Barcode_9_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Barcode_10_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.TELVIRIX_Multi_Barcode_Enter_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Barcode_1_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_2_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_3_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_4_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_5_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_6_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_7_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_8_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_9_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Barcode_10_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.SuspendLayout()
        CType(Me.TELVIRIX_Multi_Barcode_Enter_Root, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TELVIRIX_Multi_Barcode_Enter_LayoutControl
        '
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.AllowCustomization = False
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_1_TextEdit)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_2_TextEdit)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_3_TextEdit)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_4_TextEdit)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_5_TextEdit)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_6_TextEdit)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_7_TextEdit)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_8_TextEdit)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_9_TextEdit)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Controls.Add(Me.Barcode_10_TextEdit)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Name = "TELVIRIX_Multi_Barcode_Enter_LayoutControl"
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Root = Me.TELVIRIX_Multi_Barcode_Enter_Root
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.Size = New System.Drawing.Size(505, 580)
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.TabIndex = 0
        '
        'Barcode_1_TextEdit
        '
        Me.Barcode_1_TextEdit.Name = "Barcode_1_TextEdit"
        Me.Barcode_1_TextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Barcode_1_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_1_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Barcode_1_TextEdit.Properties.ReadOnly = True
        Me.Barcode_1_TextEdit.Size = New System.Drawing.Size(473, 28)
        Me.Barcode_1_TextEdit.StyleController = Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl
        Me.Barcode_1_TextEdit.TabIndex = 0
        '
        'Barcode_2_TextEdit
        '
        Me.Barcode_2_TextEdit.Name = "Barcode_2_TextEdit"
        Me.Barcode_2_TextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Barcode_2_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_2_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Barcode_2_TextEdit.Properties.ReadOnly = True
        Me.Barcode_2_TextEdit.Size = New System.Drawing.Size(473, 28)
        Me.Barcode_2_TextEdit.StyleController = Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl
        Me.Barcode_2_TextEdit.TabIndex = 1
        '
        'Barcode_3_TextEdit
        '
        Me.Barcode_3_TextEdit.Name = "Barcode_3_TextEdit"
        Me.Barcode_3_TextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Barcode_3_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_3_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Barcode_3_TextEdit.Properties.ReadOnly = True
        Me.Barcode_3_TextEdit.Size = New System.Drawing.Size(473, 28)
        Me.Barcode_3_TextEdit.StyleController = Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl
        Me.Barcode_3_TextEdit.TabIndex = 2
        '
        'Barcode_4_TextEdit
        '
        Me.Barcode_4_TextEdit.Name = "Barcode_4_TextEdit"
        Me.Barcode_4_TextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Barcode_4_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_4_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Barcode_4_TextEdit.Properties.ReadOnly = True
        Me.Barcode_4_TextEdit.Size = New System.Drawing.Size(473, 28)
        Me.Barcode_4_TextEdit.StyleController = Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl
        Me.Barcode_4_TextEdit.TabIndex = 3
        '
        'Barcode_5_TextEdit
        '
        Me.Barcode_5_TextEdit.Name = "Barcode_5_TextEdit"
        Me.Barcode_5_TextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Barcode_5_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_5_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Barcode_5_TextEdit.Properties.ReadOnly = True
        Me.Barcode_5_TextEdit.Size = New System.Drawing.Size(473, 28)
        Me.Barcode_5_TextEdit.StyleController = Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl
        Me.Barcode_5_TextEdit.TabIndex = 4
        '
        'Barcode_6_TextEdit
        '
        Me.Barcode_6_TextEdit.Name = "Barcode_6_TextEdit"
        Me.Barcode_6_TextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Barcode_6_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_6_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Barcode_6_TextEdit.Properties.ReadOnly = True
        Me.Barcode_6_TextEdit.Size = New System.Drawing.Size(473, 28)
        Me.Barcode_6_TextEdit.StyleController = Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl
        Me.Barcode_6_TextEdit.TabIndex = 5
        '
        'Barcode_7_TextEdit
        '
        Me.Barcode_7_TextEdit.Name = "Barcode_7_TextEdit"
        Me.Barcode_7_TextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Barcode_7_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_7_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Barcode_7_TextEdit.Properties.ReadOnly = True
        Me.Barcode_7_TextEdit.Size = New System.Drawing.Size(473, 28)
        Me.Barcode_7_TextEdit.StyleController = Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl
        Me.Barcode_7_TextEdit.TabIndex = 6
        '
        'Barcode_8_TextEdit
        '
        Me.Barcode_8_TextEdit.Name = "Barcode_8_TextEdit"
        Me.Barcode_8_TextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Barcode_8_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_8_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Barcode_8_TextEdit.Properties.ReadOnly = True
        Me.Barcode_8_TextEdit.Size = New System.Drawing.Size(473, 28)
        Me.Barcode_8_TextEdit.StyleController = Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl
        Me.Barcode_8_TextEdit.TabIndex = 7
        '
        'Barcode_9_TextEdit
        '
        Me.Barcode_9_TextEdit.Name = "Barcode_9_TextEdit"
        Me.Barcode_9_TextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Barcode_9_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_9_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Barcode_9_TextEdit.Properties.ReadOnly = True
        Me.Barcode_9_TextEdit.Size = New System.Drawing.Size(473, 28)
        Me.Barcode_9_TextEdit.StyleController = Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl
        Me.Barcode_9_TextEdit.TabIndex = 8
        '
        'Barcode_10_TextEdit
        '
        Me.Barcode_10_TextEdit.Name = "Barcode_10_TextEdit"
        Me.Barcode_10_TextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Barcode_10_TextEdit.Properties.Appearance.Options.UseFont = True
        Me.Barcode_10_TextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Barcode_10_TextEdit.Properties.ReadOnly = True
        Me.Barcode_10_TextEdit.Size = New System.Drawing.Size(473, 28)
        Me.Barcode_10_TextEdit.StyleController = Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl
        Me.Barcode_10_TextEdit.TabIndex = 9
        '
        'TELVIRIX_Multi_Barcode_Enter_Root
        '
        Me.TELVIRIX_Multi_Barcode_Enter_Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.TELVIRIX_Multi_Barcode_Enter_Root.GroupBordersVisible = False
        Me.TELVIRIX_Multi_Barcode_Enter_Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Barcode_1_TextEdit_LayoutControlItem, Me.Barcode_2_TextEdit_LayoutControlItem, Me.Barcode_3_TextEdit_LayoutControlItem, Me.Barcode_4_TextEdit_LayoutControlItem, Me.Barcode_5_TextEdit_LayoutControlItem, Me.Barcode_6_TextEdit_LayoutControlItem, Me.Barcode_7_TextEdit_LayoutControlItem, Me.Barcode_8_TextEdit_LayoutControlItem, Me.Barcode_9_TextEdit_LayoutControlItem, Me.Barcode_10_TextEdit_LayoutControlItem, Me.EmptySpaceItem1})
        Me.TELVIRIX_Multi_Barcode_Enter_Root.Name = "TELVIRIX_Multi_Barcode_Enter_Root"
        Me.TELVIRIX_Multi_Barcode_Enter_Root.Size = New System.Drawing.Size(505, 580)
        Me.TELVIRIX_Multi_Barcode_Enter_Root.TextVisible = False
        '
        'Barcode_1_TextEdit_LayoutControlItem
        '
        Me.Barcode_1_TextEdit_LayoutControlItem.Control = Me.Barcode_1_TextEdit
        Me.Barcode_1_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Barcode_1_TextEdit_LayoutControlItem.Name = "Barcode_1_TextEdit_LayoutControlItem"
        Me.Barcode_1_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_1_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 56)
        Me.Barcode_1_TextEdit_LayoutControlItem.Text = "1"
        Me.Barcode_1_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_1_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 16)
        Me.Barcode_1_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_2_TextEdit_LayoutControlItem
        '
        Me.Barcode_2_TextEdit_LayoutControlItem.Control = Me.Barcode_2_TextEdit
        Me.Barcode_2_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 56)
        Me.Barcode_2_TextEdit_LayoutControlItem.Name = "Barcode_2_TextEdit_LayoutControlItem"
        Me.Barcode_2_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_2_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 56)
        Me.Barcode_2_TextEdit_LayoutControlItem.Text = "2"
        Me.Barcode_2_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_2_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 16)
        Me.Barcode_2_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_3_TextEdit_LayoutControlItem
        '
        Me.Barcode_3_TextEdit_LayoutControlItem.Control = Me.Barcode_3_TextEdit
        Me.Barcode_3_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 112)
        Me.Barcode_3_TextEdit_LayoutControlItem.Name = "Barcode_3_TextEdit_LayoutControlItem"
        Me.Barcode_3_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_3_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 56)
        Me.Barcode_3_TextEdit_LayoutControlItem.Text = "3"
        Me.Barcode_3_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_3_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 16)
        Me.Barcode_3_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_4_TextEdit_LayoutControlItem
        '
        Me.Barcode_4_TextEdit_LayoutControlItem.Control = Me.Barcode_4_TextEdit
        Me.Barcode_4_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 168)
        Me.Barcode_4_TextEdit_LayoutControlItem.Name = "Barcode_4_TextEdit_LayoutControlItem"
        Me.Barcode_4_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_4_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 56)
        Me.Barcode_4_TextEdit_LayoutControlItem.Text = "4"
        Me.Barcode_4_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_4_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 16)
        Me.Barcode_4_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_5_TextEdit_LayoutControlItem
        '
        Me.Barcode_5_TextEdit_LayoutControlItem.Control = Me.Barcode_5_TextEdit
        Me.Barcode_5_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 224)
        Me.Barcode_5_TextEdit_LayoutControlItem.Name = "Barcode_5_TextEdit_LayoutControlItem"
        Me.Barcode_5_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_5_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 56)
        Me.Barcode_5_TextEdit_LayoutControlItem.Text = "5"
        Me.Barcode_5_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_5_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 16)
        Me.Barcode_5_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_6_TextEdit_LayoutControlItem
        '
        Me.Barcode_6_TextEdit_LayoutControlItem.Control = Me.Barcode_6_TextEdit
        Me.Barcode_6_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 280)
        Me.Barcode_6_TextEdit_LayoutControlItem.Name = "Barcode_6_TextEdit_LayoutControlItem"
        Me.Barcode_6_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_6_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 56)
        Me.Barcode_6_TextEdit_LayoutControlItem.Text = "6"
        Me.Barcode_6_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_6_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 16)
        Me.Barcode_6_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_7_TextEdit_LayoutControlItem
        '
        Me.Barcode_7_TextEdit_LayoutControlItem.Control = Me.Barcode_7_TextEdit
        Me.Barcode_7_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 336)
        Me.Barcode_7_TextEdit_LayoutControlItem.Name = "Barcode_7_TextEdit_LayoutControlItem"
        Me.Barcode_7_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_7_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 56)
        Me.Barcode_7_TextEdit_LayoutControlItem.Text = "7"
        Me.Barcode_7_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_7_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 16)
        Me.Barcode_7_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_8_TextEdit_LayoutControlItem
        '
        Me.Barcode_8_TextEdit_LayoutControlItem.Control = Me.Barcode_8_TextEdit
        Me.Barcode_8_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 392)
        Me.Barcode_8_TextEdit_LayoutControlItem.Name = "Barcode_8_TextEdit_LayoutControlItem"
        Me.Barcode_8_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_8_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 56)
        Me.Barcode_8_TextEdit_LayoutControlItem.Text = "8"
        Me.Barcode_8_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_8_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 16)
        Me.Barcode_8_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_9_TextEdit_LayoutControlItem
        '
        Me.Barcode_9_TextEdit_LayoutControlItem.Control = Me.Barcode_9_TextEdit
        Me.Barcode_9_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 448)
        Me.Barcode_9_TextEdit_LayoutControlItem.Name = "Barcode_9_TextEdit_LayoutControlItem"
        Me.Barcode_9_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_9_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 56)
        Me.Barcode_9_TextEdit_LayoutControlItem.Text = "9"
        Me.Barcode_9_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_9_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 16)
        Me.Barcode_9_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Barcode_10_TextEdit_LayoutControlItem
        '
        Me.Barcode_10_TextEdit_LayoutControlItem.Control = Me.Barcode_10_TextEdit
        Me.Barcode_10_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 504)
        Me.Barcode_10_TextEdit_LayoutControlItem.Name = "Barcode_10_TextEdit_LayoutControlItem"
        Me.Barcode_10_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 6, 6)
        Me.Barcode_10_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(485, 56)
        Me.Barcode_10_TextEdit_LayoutControlItem.Text = "10"
        Me.Barcode_10_TextEdit_LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Barcode_10_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 16)
        Me.Barcode_10_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 560)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(485, 0)
        Me.Barcode1_TextEdit_LayoutControlItem = Me.Barcode_1_TextEdit_LayoutControlItem
        Me.Barcode2_TextEdit_LayoutControlItem = Me.Barcode_2_TextEdit_LayoutControlItem
        Me.Barcode3_TextEdit_LayoutControlItem = Me.Barcode_3_TextEdit_LayoutControlItem
        Me.Barcode4_TextEdit_LayoutControlItem = Me.Barcode_4_TextEdit_LayoutControlItem
        Me.Barcode5_TextEdit_LayoutControlItem = Me.Barcode_5_TextEdit_LayoutControlItem
        '
        'Job_Multi_Barcode_Enter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(505, 580)
        Me.Controls.Add(Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Job_Multi_Barcode_Enter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TELVIRIX_Multi_Barcode_Enter_LayoutControl.ResumeLayout(False)
        CType(Me.TELVIRIX_Multi_Barcode_Enter_Root, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
