' Layout of Pick_Light_Pset_Settings: one page (type 0) with eight sequence slots, each an output choice and a count.
Partial Class Pick_Light_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Pick_Light_Bit_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Pick_Light_Bit_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Pick_Light_Bit_Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Sequence1_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Sequence1_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence1_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Sequence1_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence2_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Sequence2_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence2_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Sequence2_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence3_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Sequence3_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence3_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Sequence3_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence4_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Sequence4_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence4_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Sequence4_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence5_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Sequence5_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence5_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Sequence5_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence6_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Sequence6_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence6_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Sequence6_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence7_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Sequence7_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence7_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Sequence7_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence8_Select_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Sequence8_Select_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Sequence8_Count_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Sequence8_Count_SpinEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SuspendLayout()
        '
        'NavigationFrame: the page index is the pick-light type
        '
        Me.NavigationFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationFrame.Name = "NavigationFrame"
        Me.NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.Pick_Light_Bit_NavigationPage})
        Me.Pick_Light_Bit_NavigationPage.Name = "Pick_Light_Bit_NavigationPage"
        '
        'Pick_Light_Bit_LayoutControl
        '
        Me.Pick_Light_Bit_LayoutControl.BeginUpdate()
        Me.Pick_Light_Bit_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pick_Light_Bit_LayoutControl.Name = "Pick_Light_Bit_LayoutControl"
        Me.Pick_Light_Bit_Root.GroupBordersVisible = False
        Me.Pick_Light_Bit_Root.TextVisible = False
        Me.Pick_Light_Bit_Root.Name = "Pick_Light_Bit_Root"
        Me.Pick_Light_Bit_LayoutControl.Root = Me.Pick_Light_Bit_Root
        Me.Sequence1_Select_ComboBoxEdit.Name = "Sequence1_Select_ComboBoxEdit"
        Me.Sequence1_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.Sequence1_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence1_Select_ComboBoxEdit)
        Me.Sequence1_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Sequence1_Select_ComboBoxEdit
        Me.Sequence1_Select_ComboBoxEdit_LayoutControlItem.Name = "Sequence1_Select_ComboBoxEdit_LayoutControlItem"
        Me.Sequence1_Select_ComboBoxEdit_LayoutControlItem.Text = "Sequence 1"
        Me.Sequence1_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence1_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Sequence1_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence1_Select_ComboBoxEdit_LayoutControlItem)
        Me.Sequence1_Count_SpinEdit.Name = "Sequence1_Count_SpinEdit"
        Me.Sequence1_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence1_Count_SpinEdit)
        Me.Sequence1_Count_SpinEdit_LayoutControlItem.Control = Me.Sequence1_Count_SpinEdit
        Me.Sequence1_Count_SpinEdit_LayoutControlItem.Name = "Sequence1_Count_SpinEdit_LayoutControlItem"
        Me.Sequence1_Count_SpinEdit_LayoutControlItem.Text = "Count"
        Me.Sequence1_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence1_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(210, 0)
        Me.Sequence1_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(150, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence1_Count_SpinEdit_LayoutControlItem)
        Me.Sequence2_Select_ComboBoxEdit.Name = "Sequence2_Select_ComboBoxEdit"
        Me.Sequence2_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.Sequence2_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence2_Select_ComboBoxEdit)
        Me.Sequence2_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Sequence2_Select_ComboBoxEdit
        Me.Sequence2_Select_ComboBoxEdit_LayoutControlItem.Name = "Sequence2_Select_ComboBoxEdit_LayoutControlItem"
        Me.Sequence2_Select_ComboBoxEdit_LayoutControlItem.Text = "Sequence 2"
        Me.Sequence2_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence2_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Sequence2_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence2_Select_ComboBoxEdit_LayoutControlItem)
        Me.Sequence2_Count_SpinEdit.Name = "Sequence2_Count_SpinEdit"
        Me.Sequence2_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence2_Count_SpinEdit)
        Me.Sequence2_Count_SpinEdit_LayoutControlItem.Control = Me.Sequence2_Count_SpinEdit
        Me.Sequence2_Count_SpinEdit_LayoutControlItem.Name = "Sequence2_Count_SpinEdit_LayoutControlItem"
        Me.Sequence2_Count_SpinEdit_LayoutControlItem.Text = "Count"
        Me.Sequence2_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence2_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(210, 30)
        Me.Sequence2_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(150, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence2_Count_SpinEdit_LayoutControlItem)
        Me.Sequence3_Select_ComboBoxEdit.Name = "Sequence3_Select_ComboBoxEdit"
        Me.Sequence3_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.Sequence3_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence3_Select_ComboBoxEdit)
        Me.Sequence3_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Sequence3_Select_ComboBoxEdit
        Me.Sequence3_Select_ComboBoxEdit_LayoutControlItem.Name = "Sequence3_Select_ComboBoxEdit_LayoutControlItem"
        Me.Sequence3_Select_ComboBoxEdit_LayoutControlItem.Text = "Sequence 3"
        Me.Sequence3_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence3_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Sequence3_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence3_Select_ComboBoxEdit_LayoutControlItem)
        Me.Sequence3_Count_SpinEdit.Name = "Sequence3_Count_SpinEdit"
        Me.Sequence3_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence3_Count_SpinEdit)
        Me.Sequence3_Count_SpinEdit_LayoutControlItem.Control = Me.Sequence3_Count_SpinEdit
        Me.Sequence3_Count_SpinEdit_LayoutControlItem.Name = "Sequence3_Count_SpinEdit_LayoutControlItem"
        Me.Sequence3_Count_SpinEdit_LayoutControlItem.Text = "Count"
        Me.Sequence3_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence3_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(210, 60)
        Me.Sequence3_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(150, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence3_Count_SpinEdit_LayoutControlItem)
        Me.Sequence4_Select_ComboBoxEdit.Name = "Sequence4_Select_ComboBoxEdit"
        Me.Sequence4_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.Sequence4_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence4_Select_ComboBoxEdit)
        Me.Sequence4_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Sequence4_Select_ComboBoxEdit
        Me.Sequence4_Select_ComboBoxEdit_LayoutControlItem.Name = "Sequence4_Select_ComboBoxEdit_LayoutControlItem"
        Me.Sequence4_Select_ComboBoxEdit_LayoutControlItem.Text = "Sequence 4"
        Me.Sequence4_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence4_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Sequence4_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence4_Select_ComboBoxEdit_LayoutControlItem)
        Me.Sequence4_Count_SpinEdit.Name = "Sequence4_Count_SpinEdit"
        Me.Sequence4_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence4_Count_SpinEdit)
        Me.Sequence4_Count_SpinEdit_LayoutControlItem.Control = Me.Sequence4_Count_SpinEdit
        Me.Sequence4_Count_SpinEdit_LayoutControlItem.Name = "Sequence4_Count_SpinEdit_LayoutControlItem"
        Me.Sequence4_Count_SpinEdit_LayoutControlItem.Text = "Count"
        Me.Sequence4_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence4_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(210, 90)
        Me.Sequence4_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(150, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence4_Count_SpinEdit_LayoutControlItem)
        Me.Sequence5_Select_ComboBoxEdit.Name = "Sequence5_Select_ComboBoxEdit"
        Me.Sequence5_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.Sequence5_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence5_Select_ComboBoxEdit)
        Me.Sequence5_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Sequence5_Select_ComboBoxEdit
        Me.Sequence5_Select_ComboBoxEdit_LayoutControlItem.Name = "Sequence5_Select_ComboBoxEdit_LayoutControlItem"
        Me.Sequence5_Select_ComboBoxEdit_LayoutControlItem.Text = "Sequence 5"
        Me.Sequence5_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence5_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Sequence5_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence5_Select_ComboBoxEdit_LayoutControlItem)
        Me.Sequence5_Count_SpinEdit.Name = "Sequence5_Count_SpinEdit"
        Me.Sequence5_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence5_Count_SpinEdit)
        Me.Sequence5_Count_SpinEdit_LayoutControlItem.Control = Me.Sequence5_Count_SpinEdit
        Me.Sequence5_Count_SpinEdit_LayoutControlItem.Name = "Sequence5_Count_SpinEdit_LayoutControlItem"
        Me.Sequence5_Count_SpinEdit_LayoutControlItem.Text = "Count"
        Me.Sequence5_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence5_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(210, 120)
        Me.Sequence5_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(150, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence5_Count_SpinEdit_LayoutControlItem)
        Me.Sequence6_Select_ComboBoxEdit.Name = "Sequence6_Select_ComboBoxEdit"
        Me.Sequence6_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.Sequence6_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence6_Select_ComboBoxEdit)
        Me.Sequence6_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Sequence6_Select_ComboBoxEdit
        Me.Sequence6_Select_ComboBoxEdit_LayoutControlItem.Name = "Sequence6_Select_ComboBoxEdit_LayoutControlItem"
        Me.Sequence6_Select_ComboBoxEdit_LayoutControlItem.Text = "Sequence 6"
        Me.Sequence6_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence6_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Sequence6_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence6_Select_ComboBoxEdit_LayoutControlItem)
        Me.Sequence6_Count_SpinEdit.Name = "Sequence6_Count_SpinEdit"
        Me.Sequence6_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence6_Count_SpinEdit)
        Me.Sequence6_Count_SpinEdit_LayoutControlItem.Control = Me.Sequence6_Count_SpinEdit
        Me.Sequence6_Count_SpinEdit_LayoutControlItem.Name = "Sequence6_Count_SpinEdit_LayoutControlItem"
        Me.Sequence6_Count_SpinEdit_LayoutControlItem.Text = "Count"
        Me.Sequence6_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence6_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(210, 150)
        Me.Sequence6_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(150, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence6_Count_SpinEdit_LayoutControlItem)
        Me.Sequence7_Select_ComboBoxEdit.Name = "Sequence7_Select_ComboBoxEdit"
        Me.Sequence7_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.Sequence7_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence7_Select_ComboBoxEdit)
        Me.Sequence7_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Sequence7_Select_ComboBoxEdit
        Me.Sequence7_Select_ComboBoxEdit_LayoutControlItem.Name = "Sequence7_Select_ComboBoxEdit_LayoutControlItem"
        Me.Sequence7_Select_ComboBoxEdit_LayoutControlItem.Text = "Sequence 7"
        Me.Sequence7_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence7_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 180)
        Me.Sequence7_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence7_Select_ComboBoxEdit_LayoutControlItem)
        Me.Sequence7_Count_SpinEdit.Name = "Sequence7_Count_SpinEdit"
        Me.Sequence7_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence7_Count_SpinEdit)
        Me.Sequence7_Count_SpinEdit_LayoutControlItem.Control = Me.Sequence7_Count_SpinEdit
        Me.Sequence7_Count_SpinEdit_LayoutControlItem.Name = "Sequence7_Count_SpinEdit_LayoutControlItem"
        Me.Sequence7_Count_SpinEdit_LayoutControlItem.Text = "Count"
        Me.Sequence7_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence7_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(210, 180)
        Me.Sequence7_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(150, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence7_Count_SpinEdit_LayoutControlItem)
        Me.Sequence8_Select_ComboBoxEdit.Name = "Sequence8_Select_ComboBoxEdit"
        Me.Sequence8_Select_ComboBoxEdit.Properties.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.Sequence8_Select_ComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence8_Select_ComboBoxEdit)
        Me.Sequence8_Select_ComboBoxEdit_LayoutControlItem.Control = Me.Sequence8_Select_ComboBoxEdit
        Me.Sequence8_Select_ComboBoxEdit_LayoutControlItem.Name = "Sequence8_Select_ComboBoxEdit_LayoutControlItem"
        Me.Sequence8_Select_ComboBoxEdit_LayoutControlItem.Text = "Sequence 8"
        Me.Sequence8_Select_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence8_Select_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.Sequence8_Select_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(200, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence8_Select_ComboBoxEdit_LayoutControlItem)
        Me.Sequence8_Count_SpinEdit.Name = "Sequence8_Count_SpinEdit"
        Me.Sequence8_Count_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Pick_Light_Bit_LayoutControl.Controls.Add(Me.Sequence8_Count_SpinEdit)
        Me.Sequence8_Count_SpinEdit_LayoutControlItem.Control = Me.Sequence8_Count_SpinEdit
        Me.Sequence8_Count_SpinEdit_LayoutControlItem.Name = "Sequence8_Count_SpinEdit_LayoutControlItem"
        Me.Sequence8_Count_SpinEdit_LayoutControlItem.Text = "Count"
        Me.Sequence8_Count_SpinEdit_LayoutControlItem.TextSize = New System.Drawing.Size(70, 20)
        Me.Sequence8_Count_SpinEdit_LayoutControlItem.Location = New System.Drawing.Point(210, 210)
        Me.Sequence8_Count_SpinEdit_LayoutControlItem.Size = New System.Drawing.Size(150, 28)
        Me.Pick_Light_Bit_Root.Items.Add(Me.Sequence8_Count_SpinEdit_LayoutControlItem)
        Me.Pick_Light_Bit_NavigationPage.Controls.Add(Me.Pick_Light_Bit_LayoutControl)
        Me.Pick_Light_Bit_LayoutControl.EndUpdate()
        '
        'Pick_Light_Pset_Settings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(400, 330)
        Me.Controls.Add(Me.NavigationFrame)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Pick_Light_Pset_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub
End Class
