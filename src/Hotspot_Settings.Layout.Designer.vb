' Layout of Hotspot_Settings: the job picture (hotspot ovals on it) on the left, the hotspot data and position values on the right.
Partial Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Hotspot_Settings_Double_Click_Add_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Hotspot_Settings_Key_Control_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Hotspot_Settings_KeypadValue_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Hotspot_Settings_Operation_Status_Label As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Hotspot_Settings_Position1_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Position2_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Hotspot_Settings_Print_JPEG_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Hotspot_Settings_Value_TextEdit As DevExpress.XtraEditors.TextEdit

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Hide_Save_Status_Timer = New System.Timers.Timer()
        Me.Hotspot_Settings_Close_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Hotspot_Settings_ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Hotspot_Settings_Double_Click_Add_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Hotspot_Settings_E1_Current_Value_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Hotspot_Settings_E1_Offset_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_E1_Offset_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_E1_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_E1_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_E2_Current_Value_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Hotspot_Settings_E2_Offset_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_E2_Offset_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_E2_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_E2_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_E3_Current_Value_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Hotspot_Settings_E3_Offset_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_E3_Offset_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_E3_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_E3_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_E4_Current_Value_EmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Hotspot_Settings_E4_Offset_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_E4_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_Hotspot_Height_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_Hotspot_ID_SpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.Hotspot_Settings_Hotspot_Left_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_Hotspot_Top_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_Hotspot_Width_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Hotspot_Settings_Key_Control_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Hotspot_Settings_KeypadValue_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Hotspot_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Hotspot_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Hotspot_Settings_Load_Picture_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Hotspot_Settings_NG_ColorEdit = New DevExpress.XtraEditors.ColorEdit()
        Me.Hotspot_Settings_New_Hotspot_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Hotspot_Settings_OK_ColorEdit = New DevExpress.XtraEditors.ColorEdit()
        Me.Hotspot_Settings_Operation_Status_Label = New DevExpress.XtraEditors.LabelControl()
        Me.Hotspot_Settings_Picture_SidePanel = New DevExpress.XtraEditors.SidePanel()
        Me.Hotspot_Settings_Position1_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Position2_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Print_JPEG_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Hotspot_Settings_Pset_ID_TextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Hotspot_Settings_Save_Offset_Value_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Hotspot_Settings_Save_Offset_Value_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Save_Status_FlyoutPanel = New DevExpress.Utils.FlyoutPanel()
        Me.Hotspot_Settings_Save_Status_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Hotspot_Settings_Save_Value_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Hotspot_Settings_Start_ColorEdit = New DevExpress.XtraEditors.ColorEdit()
        Me.Hotspot_Settings_Status_ToggleSwitch = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Hotspot_Settings_Type_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Hotspot_Settings_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Read_Position_Value_Timer = New System.Timers.Timer()
        Me.Start_Run_Timer = New System.Timers.Timer()
        Me.New_Hotspot = New System.Windows.Forms.ToolStripMenuItem()
        Me.Move_Hotspot = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cancel_Move = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clear_Pic = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        '
        'Hotspot_Settings_ContextMenuStrip: tags 1 new, 2 move, 3 cancel move, 4 clear picture
        '
        Me.New_Hotspot.Name = "New_Hotspot"
        Me.New_Hotspot.Tag = "1"
        Me.New_Hotspot.Text = "New hotspot"
        Me.Move_Hotspot.Name = "Move_Hotspot"
        Me.Move_Hotspot.Tag = "2"
        Me.Move_Hotspot.Text = "Move hotspot"
        Me.Cancel_Move.Name = "Cancel_Move"
        Me.Cancel_Move.Tag = "3"
        Me.Cancel_Move.Text = "Cancel move"
        Me.Clear_Pic.Name = "Clear_Pic"
        Me.Clear_Pic.Tag = "4"
        Me.Clear_Pic.Text = "Clear picture"
        Me.Hotspot_Settings_ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.New_Hotspot, Me.Move_Hotspot, Me.Cancel_Move, Me.Clear_Pic})
        Me.Hotspot_Settings_ContextMenuStrip.Name = "Hotspot_Settings_ContextMenuStrip"
        '
        'Hotspot_Settings_Picture_SidePanel: the job picture; the hotspot ShapeContainer is added to it in New
        '
        Me.Hotspot_Settings_Picture_SidePanel.Name = "Hotspot_Settings_Picture_SidePanel"
        Me.Hotspot_Settings_Picture_SidePanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Hotspot_Settings_Picture_SidePanel.ContextMenuStrip = Me.Hotspot_Settings_ContextMenuStrip
        Me.Hotspot_Settings_Picture_SidePanel.Location = New System.Drawing.Point(0, 0)
        Me.Hotspot_Settings_Picture_SidePanel.Size = New System.Drawing.Size(640, 600)
        '
        'Hotspot_Settings_LayoutControl
        '
        Me.Hotspot_Settings_LayoutControl.BeginUpdate()
        Me.Hotspot_Settings_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Hotspot_Settings_LayoutControl.Name = "Hotspot_Settings_LayoutControl"
        Me.Hotspot_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Hotspot_Settings_LayoutControlGroup.TextVisible = False
        Me.Hotspot_Settings_LayoutControlGroup.Name = "Hotspot_Settings_LayoutControlGroup"
        Me.Hotspot_Settings_LayoutControl.Root = Me.Hotspot_Settings_LayoutControlGroup
        Me.Hotspot_Settings_Picture_SidePanel_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Picture_SidePanel.Name = "Hotspot_Settings_Picture_SidePanel"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Picture_SidePanel)
        Me.Hotspot_Settings_Picture_SidePanel_LayoutControlItem.Control = Me.Hotspot_Settings_Picture_SidePanel
        Me.Hotspot_Settings_Picture_SidePanel_LayoutControlItem.Name = "Hotspot_Settings_Picture_SidePanel_LayoutControlItem"
        Me.Hotspot_Settings_Picture_SidePanel_LayoutControlItem.Text = ""
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Picture_SidePanel_LayoutControlItem)
        With Me.Hotspot_Settings_Picture_SidePanel_LayoutControlItem
            .TextVisible = False
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(644, 604)
        End With
        Me.Hotspot_Settings_Pset_ID_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Pset_ID_TextEdit.Name = "Hotspot_Settings_Pset_ID_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Pset_ID_TextEdit)
        Me.Hotspot_Settings_Pset_ID_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_Pset_ID_TextEdit
        Me.Hotspot_Settings_Pset_ID_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_Pset_ID_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_Pset_ID_TextEdit_LayoutControlItem.Text = "Pset ID"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Pset_ID_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_Pset_ID_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 0)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Hotspot_ID_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Hotspot_ID_SpinEdit.Name = "Hotspot_Settings_Hotspot_ID_SpinEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Hotspot_ID_SpinEdit)
        Me.Hotspot_Settings_Hotspot_ID_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_Hotspot_ID_SpinEdit
        Me.Hotspot_Settings_Hotspot_ID_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_Hotspot_ID_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_Hotspot_ID_TextEdit_LayoutControlItem.Text = "Hotspot ID"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Hotspot_ID_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_Hotspot_ID_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 26)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Hotspot_Left_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Hotspot_Left_TextEdit.Name = "Hotspot_Settings_Hotspot_Left_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Hotspot_Left_TextEdit)
        Me.Hotspot_Settings_Hotspot_Left_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_Hotspot_Left_TextEdit
        Me.Hotspot_Settings_Hotspot_Left_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_Hotspot_Left_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_Hotspot_Left_TextEdit_LayoutControlItem.Text = "Left"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Hotspot_Left_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_Hotspot_Left_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 52)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Hotspot_Top_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Hotspot_Top_TextEdit.Name = "Hotspot_Settings_Hotspot_Top_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Hotspot_Top_TextEdit)
        Me.Hotspot_Settings_Hotspot_Top_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_Hotspot_Top_TextEdit
        Me.Hotspot_Settings_Hotspot_Top_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_Hotspot_Top_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_Hotspot_Top_TextEdit_LayoutControlItem.Text = "Top"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Hotspot_Top_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_Hotspot_Top_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 78)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Hotspot_Width_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Hotspot_Width_TextEdit.Name = "Hotspot_Settings_Hotspot_Width_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Hotspot_Width_TextEdit)
        Me.Hotspot_Settings_Hotspot_Width_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_Hotspot_Width_TextEdit
        Me.Hotspot_Settings_Hotspot_Width_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_Hotspot_Width_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_Hotspot_Width_TextEdit_LayoutControlItem.Text = "Width"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Hotspot_Width_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_Hotspot_Width_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 104)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Hotspot_Height_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Hotspot_Height_TextEdit.Name = "Hotspot_Settings_Hotspot_Height_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Hotspot_Height_TextEdit)
        Me.Hotspot_Settings_Hotspot_Height_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_Hotspot_Height_TextEdit
        Me.Hotspot_Settings_Hotspot_Height_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_Hotspot_Height_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_Hotspot_Height_TextEdit_LayoutControlItem.Text = "Height"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Hotspot_Height_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_Hotspot_Height_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 130)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Type_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Type_ComboBoxEdit.Name = "Hotspot_Settings_Type_ComboBoxEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Type_ComboBoxEdit)
        Me.Hotspot_Settings_Type_ComboBoxEdit_LayoutControlItem.Control = Me.Hotspot_Settings_Type_ComboBoxEdit
        Me.Hotspot_Settings_Type_ComboBoxEdit_LayoutControlItem.Name = "Hotspot_Settings_Type_ComboBoxEdit_LayoutControlItem"
        Me.Hotspot_Settings_Type_ComboBoxEdit_LayoutControlItem.Text = "Oval type"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Type_ComboBoxEdit_LayoutControlItem)
        With Me.Hotspot_Settings_Type_ComboBoxEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 156)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Start_ColorEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Start_ColorEdit.Name = "Hotspot_Settings_Start_ColorEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Start_ColorEdit)
        Me.Hotspot_Settings_Start_ColorEdit_LayoutControlItem.Control = Me.Hotspot_Settings_Start_ColorEdit
        Me.Hotspot_Settings_Start_ColorEdit_LayoutControlItem.Name = "Hotspot_Settings_Start_ColorEdit_LayoutControlItem"
        Me.Hotspot_Settings_Start_ColorEdit_LayoutControlItem.Text = "Start color"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Start_ColorEdit_LayoutControlItem)
        With Me.Hotspot_Settings_Start_ColorEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 182)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_OK_ColorEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_OK_ColorEdit.Name = "Hotspot_Settings_OK_ColorEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_OK_ColorEdit)
        Me.Hotspot_Settings_OK_ColorEdit_LayoutControlItem.Control = Me.Hotspot_Settings_OK_ColorEdit
        Me.Hotspot_Settings_OK_ColorEdit_LayoutControlItem.Name = "Hotspot_Settings_OK_ColorEdit_LayoutControlItem"
        Me.Hotspot_Settings_OK_ColorEdit_LayoutControlItem.Text = "OK color"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_OK_ColorEdit_LayoutControlItem)
        With Me.Hotspot_Settings_OK_ColorEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 208)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_NG_ColorEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_NG_ColorEdit.Name = "Hotspot_Settings_NG_ColorEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_NG_ColorEdit)
        Me.Hotspot_Settings_NG_ColorEdit_LayoutControlItem.Control = Me.Hotspot_Settings_NG_ColorEdit
        Me.Hotspot_Settings_NG_ColorEdit_LayoutControlItem.Name = "Hotspot_Settings_NG_ColorEdit_LayoutControlItem"
        Me.Hotspot_Settings_NG_ColorEdit_LayoutControlItem.Text = "NG color"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_NG_ColorEdit_LayoutControlItem)
        With Me.Hotspot_Settings_NG_ColorEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 234)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Status_ToggleSwitch_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Status_ToggleSwitch.Name = "Hotspot_Settings_Status_ToggleSwitch"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Status_ToggleSwitch)
        Me.Hotspot_Settings_Status_ToggleSwitch_LayoutControlItem.Control = Me.Hotspot_Settings_Status_ToggleSwitch
        Me.Hotspot_Settings_Status_ToggleSwitch_LayoutControlItem.Name = "Hotspot_Settings_Status_ToggleSwitch_LayoutControlItem"
        Me.Hotspot_Settings_Status_ToggleSwitch_LayoutControlItem.Text = "NG status"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Status_ToggleSwitch_LayoutControlItem)
        With Me.Hotspot_Settings_Status_ToggleSwitch_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 260)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Double_Click_Add_CheckEdit.Name = "Hotspot_Settings_Double_Click_Add_CheckEdit"
        Me.Hotspot_Settings_Double_Click_Add_CheckEdit.Text = "Double-click adds"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Double_Click_Add_CheckEdit)
        With Me.Hotspot_Settings_LayoutControlGroup.AddItem("Double-click adds", Me.Hotspot_Settings_Double_Click_Add_CheckEdit)
            .TextVisible = False
            .Location = New System.Drawing.Point(648, 286)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Load_Picture_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Load_Picture_SimpleButton.Name = "Hotspot_Settings_Load_Picture_SimpleButton"
        Me.Hotspot_Settings_Load_Picture_SimpleButton.Text = "Load picture"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Load_Picture_SimpleButton)
        Me.Hotspot_Settings_Load_Picture_SimpleButton_LayoutControlItem.Control = Me.Hotspot_Settings_Load_Picture_SimpleButton
        Me.Hotspot_Settings_Load_Picture_SimpleButton_LayoutControlItem.Name = "Hotspot_Settings_Load_Picture_SimpleButton_LayoutControlItem"
        Me.Hotspot_Settings_Load_Picture_SimpleButton_LayoutControlItem.Text = "Load picture"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Load_Picture_SimpleButton_LayoutControlItem)
        With Me.Hotspot_Settings_Load_Picture_SimpleButton_LayoutControlItem
            .TextVisible = False
            .Location = New System.Drawing.Point(648, 312)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_New_Hotspot_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_New_Hotspot_SimpleButton.Name = "Hotspot_Settings_New_Hotspot_SimpleButton"
        Me.Hotspot_Settings_New_Hotspot_SimpleButton.Text = "New hotspot"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_New_Hotspot_SimpleButton)
        Me.Hotspot_Settings_New_Hotspot_SimpleButton_LayoutControlItem.Control = Me.Hotspot_Settings_New_Hotspot_SimpleButton
        Me.Hotspot_Settings_New_Hotspot_SimpleButton_LayoutControlItem.Name = "Hotspot_Settings_New_Hotspot_SimpleButton_LayoutControlItem"
        Me.Hotspot_Settings_New_Hotspot_SimpleButton_LayoutControlItem.Text = "New hotspot"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_New_Hotspot_SimpleButton_LayoutControlItem)
        With Me.Hotspot_Settings_New_Hotspot_SimpleButton_LayoutControlItem
            .TextVisible = False
            .Location = New System.Drawing.Point(648, 338)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(648, 364)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(256, 22)
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.EmptySpaceItem2)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(648, 386)
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(256, 22)
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.EmptySpaceItem6)
        Me.Hotspot_Settings_E1_Value_TextEdit.Name = "Hotspot_Settings_E1_Value_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_E1_Value_TextEdit)
        Me.Hotspot_Settings_E1_Value_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_E1_Value_TextEdit
        Me.Hotspot_Settings_E1_Value_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_E1_Value_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_E1_Value_TextEdit_LayoutControlItem.Text = "E1"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E1_Value_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_E1_Value_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 408)
            .Size = New System.Drawing.Size(100, 26)
        End With
        Me.Hotspot_Settings_E1_Offset_Value_TextEdit.Name = "Hotspot_Settings_E1_Offset_Value_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_E1_Offset_Value_TextEdit)
        Me.Hotspot_Settings_E1_Offset_Value_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_E1_Offset_Value_TextEdit
        Me.Hotspot_Settings_E1_Offset_Value_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_E1_Offset_Value_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_E1_Offset_Value_TextEdit_LayoutControlItem.Text = "Offset"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E1_Offset_Value_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_E1_Offset_Value_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(748, 408)
            .Size = New System.Drawing.Size(110, 26)
        End With
        Me.Hotspot_Settings_E1_Current_Value_EmptySpaceItem.Name = "Hotspot_Settings_E1_Current_Value_EmptySpaceItem"
        Me.Hotspot_Settings_E1_Current_Value_EmptySpaceItem.Location = New System.Drawing.Point(858, 408)
        Me.Hotspot_Settings_E1_Current_Value_EmptySpaceItem.Size = New System.Drawing.Size(70, 26)
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E1_Current_Value_EmptySpaceItem)
        Me.Hotspot_Settings_E2_Value_TextEdit.Name = "Hotspot_Settings_E2_Value_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_E2_Value_TextEdit)
        Me.Hotspot_Settings_E2_Value_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_E2_Value_TextEdit
        Me.Hotspot_Settings_E2_Value_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_E2_Value_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_E2_Value_TextEdit_LayoutControlItem.Text = "E2"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E2_Value_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_E2_Value_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 434)
            .Size = New System.Drawing.Size(100, 26)
        End With
        Me.Hotspot_Settings_E2_Offset_Value_TextEdit.Name = "Hotspot_Settings_E2_Offset_Value_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_E2_Offset_Value_TextEdit)
        Me.Hotspot_Settings_E2_Offset_Value_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_E2_Offset_Value_TextEdit
        Me.Hotspot_Settings_E2_Offset_Value_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_E2_Offset_Value_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_E2_Offset_Value_TextEdit_LayoutControlItem.Text = "Offset"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E2_Offset_Value_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_E2_Offset_Value_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(748, 434)
            .Size = New System.Drawing.Size(110, 26)
        End With
        Me.Hotspot_Settings_E2_Current_Value_EmptySpaceItem.Name = "Hotspot_Settings_E2_Current_Value_EmptySpaceItem"
        Me.Hotspot_Settings_E2_Current_Value_EmptySpaceItem.Location = New System.Drawing.Point(858, 434)
        Me.Hotspot_Settings_E2_Current_Value_EmptySpaceItem.Size = New System.Drawing.Size(70, 26)
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E2_Current_Value_EmptySpaceItem)
        Me.Hotspot_Settings_E3_Value_TextEdit.Name = "Hotspot_Settings_E3_Value_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_E3_Value_TextEdit)
        Me.Hotspot_Settings_E3_Value_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_E3_Value_TextEdit
        Me.Hotspot_Settings_E3_Value_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_E3_Value_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_E3_Value_TextEdit_LayoutControlItem.Text = "E3"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E3_Value_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_E3_Value_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 460)
            .Size = New System.Drawing.Size(100, 26)
        End With
        Me.Hotspot_Settings_E3_Offset_Value_TextEdit.Name = "Hotspot_Settings_E3_Offset_Value_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_E3_Offset_Value_TextEdit)
        Me.Hotspot_Settings_E3_Offset_Value_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_E3_Offset_Value_TextEdit
        Me.Hotspot_Settings_E3_Offset_Value_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_E3_Offset_Value_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_E3_Offset_Value_TextEdit_LayoutControlItem.Text = "Offset"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E3_Offset_Value_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_E3_Offset_Value_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(748, 460)
            .Size = New System.Drawing.Size(110, 26)
        End With
        Me.Hotspot_Settings_E3_Current_Value_EmptySpaceItem.Name = "Hotspot_Settings_E3_Current_Value_EmptySpaceItem"
        Me.Hotspot_Settings_E3_Current_Value_EmptySpaceItem.Location = New System.Drawing.Point(858, 460)
        Me.Hotspot_Settings_E3_Current_Value_EmptySpaceItem.Size = New System.Drawing.Size(70, 26)
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E3_Current_Value_EmptySpaceItem)
        Me.Hotspot_Settings_E4_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_E4_Value_TextEdit.Name = "Hotspot_Settings_E4_Value_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_E4_Value_TextEdit)
        Me.Hotspot_Settings_E4_Value_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_E4_Value_TextEdit
        Me.Hotspot_Settings_E4_Value_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_E4_Value_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_E4_Value_TextEdit_LayoutControlItem.Text = "E4"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E4_Value_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_E4_Value_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 486)
            .Size = New System.Drawing.Size(100, 26)
        End With
        Me.Hotspot_Settings_E4_Offset_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_E4_Offset_Value_TextEdit.Name = "Hotspot_Settings_E4_Offset_Value_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_E4_Offset_Value_TextEdit)
        Me.Hotspot_Settings_E4_Offset_Value_TextEdit_LayoutControlItem.Control = Me.Hotspot_Settings_E4_Offset_Value_TextEdit
        Me.Hotspot_Settings_E4_Offset_Value_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_E4_Offset_Value_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_E4_Offset_Value_TextEdit_LayoutControlItem.Text = "Offset"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E4_Offset_Value_TextEdit_LayoutControlItem)
        With Me.Hotspot_Settings_E4_Offset_Value_TextEdit_LayoutControlItem
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(748, 486)
            .Size = New System.Drawing.Size(110, 26)
        End With
        Me.Hotspot_Settings_E4_Current_Value_EmptySpaceItem.Name = "Hotspot_Settings_E4_Current_Value_EmptySpaceItem"
        Me.Hotspot_Settings_E4_Current_Value_EmptySpaceItem.Location = New System.Drawing.Point(858, 486)
        Me.Hotspot_Settings_E4_Current_Value_EmptySpaceItem.Size = New System.Drawing.Size(70, 26)
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_E4_Current_Value_EmptySpaceItem)
        Me.Hotspot_Settings_Value_TextEdit.Name = "Hotspot_Settings_Value_TextEdit"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Value_TextEdit)
        With Me.Hotspot_Settings_LayoutControlGroup.AddItem("Value", Me.Hotspot_Settings_Value_TextEdit)
            .TextSize = New System.Drawing.Size(90, 20)
            .Location = New System.Drawing.Point(648, 512)
            .Size = New System.Drawing.Size(256, 26)
        End With
        Me.Hotspot_Settings_Position1_Value_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_Position1_Value_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_Position2_Value_TextEdit_LayoutControlItem.Name = "Hotspot_Settings_Position2_Value_TextEdit_LayoutControlItem"
        Me.Hotspot_Settings_Key_Control_LayoutControlGroup.Name = "Hotspot_Settings_Key_Control_LayoutControlGroup"
        Me.Hotspot_Settings_Key_Control_LayoutControlGroup.GroupBordersVisible = False
        Me.Hotspot_Settings_KeypadValue_LayoutControlGroup.Name = "Hotspot_Settings_KeypadValue_LayoutControlGroup"
        Me.Hotspot_Settings_KeypadValue_LayoutControlGroup.GroupBordersVisible = False
        Me.Hotspot_Settings_Key_Control_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Position1_Value_TextEdit_LayoutControlItem)
        Me.Hotspot_Settings_KeypadValue_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Position2_Value_TextEdit_LayoutControlItem)
        Me.Hotspot_Settings_Save_Value_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Save_Value_SimpleButton.Name = "Hotspot_Settings_Save_Value_SimpleButton"
        Me.Hotspot_Settings_Save_Value_SimpleButton.Text = "Save value"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Save_Value_SimpleButton)
        Me.Hotspot_Settings_Save_Value_SimpleButton_LayoutControlItem.Control = Me.Hotspot_Settings_Save_Value_SimpleButton
        Me.Hotspot_Settings_Save_Value_SimpleButton_LayoutControlItem.Name = "Hotspot_Settings_Save_Value_SimpleButton_LayoutControlItem"
        Me.Hotspot_Settings_Save_Value_SimpleButton_LayoutControlItem.Text = "Save value"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Save_Value_SimpleButton_LayoutControlItem)
        With Me.Hotspot_Settings_Save_Value_SimpleButton_LayoutControlItem
            .TextVisible = False
            .Location = New System.Drawing.Point(648, 538)
            .Size = New System.Drawing.Size(128, 28)
        End With
        Me.Hotspot_Settings_Save_Offset_Value_SimpleButton.Name = "Hotspot_Settings_Save_Offset_Value_SimpleButton"
        Me.Hotspot_Settings_Save_Offset_Value_SimpleButton.Text = "Save offset"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Save_Offset_Value_SimpleButton)
        Me.Hotspot_Settings_Save_Offset_Value_SimpleButton_LayoutControlItem.Control = Me.Hotspot_Settings_Save_Offset_Value_SimpleButton
        Me.Hotspot_Settings_Save_Offset_Value_SimpleButton_LayoutControlItem.Name = "Hotspot_Settings_Save_Offset_Value_SimpleButton_LayoutControlItem"
        Me.Hotspot_Settings_Save_Offset_Value_SimpleButton_LayoutControlItem.Text = "Save offset"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Save_Offset_Value_SimpleButton_LayoutControlItem)
        With Me.Hotspot_Settings_Save_Offset_Value_SimpleButton_LayoutControlItem
            .TextVisible = False
            .Location = New System.Drawing.Point(776, 538)
            .Size = New System.Drawing.Size(128, 28)
        End With
        Me.Hotspot_Settings_Print_JPEG_SimpleButton.Name = "Hotspot_Settings_Print_JPEG_SimpleButton"
        Me.Hotspot_Settings_Print_JPEG_SimpleButton.Text = "Print JPEG"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Print_JPEG_SimpleButton)
        With Me.Hotspot_Settings_LayoutControlGroup.AddItem("Print JPEG", Me.Hotspot_Settings_Print_JPEG_SimpleButton)
            .TextVisible = False
            .Location = New System.Drawing.Point(648, 566)
            .Size = New System.Drawing.Size(128, 28)
        End With
        Me.Hotspot_Settings_Close_SimpleButton_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Hotspot_Settings_Close_SimpleButton.Name = "Hotspot_Settings_Close_SimpleButton"
        Me.Hotspot_Settings_Close_SimpleButton.Text = "Close"
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Close_SimpleButton)
        Me.Hotspot_Settings_Close_SimpleButton_LayoutControlItem.Control = Me.Hotspot_Settings_Close_SimpleButton
        Me.Hotspot_Settings_Close_SimpleButton_LayoutControlItem.Name = "Hotspot_Settings_Close_SimpleButton_LayoutControlItem"
        Me.Hotspot_Settings_Close_SimpleButton_LayoutControlItem.Text = "Close"
        Me.Hotspot_Settings_LayoutControlGroup.Items.Add(Me.Hotspot_Settings_Close_SimpleButton_LayoutControlItem)
        With Me.Hotspot_Settings_Close_SimpleButton_LayoutControlItem
            .TextVisible = False
            .Location = New System.Drawing.Point(776, 566)
            .Size = New System.Drawing.Size(128, 28)
        End With
        Me.Hotspot_Settings_Operation_Status_Label.Name = "Hotspot_Settings_Operation_Status_Label"
        Me.Hotspot_Settings_Operation_Status_Label.Text = ""
        Me.Hotspot_Settings_LayoutControl.Controls.Add(Me.Hotspot_Settings_Operation_Status_Label)
        With Me.Hotspot_Settings_LayoutControlGroup.AddItem("", Me.Hotspot_Settings_Operation_Status_Label)
            .TextVisible = False
            .Location = New System.Drawing.Point(648, 594)
            .Size = New System.Drawing.Size(256, 24)
        End With
        Me.Hotspot_Settings_Print_JPEG_SimpleButton.Visible = False
        Me.Hotspot_Settings_Type_ComboBoxEdit.Properties.Items.AddRange(New Object() {"0", "1"})
        Me.Hotspot_Settings_Pset_ID_TextEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Me.Hotspot_Settings_Hotspot_ID_SpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Hotspot_Settings_Hotspot_ID_SpinEdit.Properties.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Hotspot_Settings_LayoutControl.EndUpdate()
        '
        'Hotspot_Settings_Save_Status_FlyoutPanel
        '
        Me.Hotspot_Settings_Save_Status_LabelControl.Name = "Hotspot_Settings_Save_Status_LabelControl"
        Me.Hotspot_Settings_Save_Status_LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Hotspot_Settings_Save_Status_FlyoutPanel.Controls.Add(Me.Hotspot_Settings_Save_Status_LabelControl)
        Me.Hotspot_Settings_Save_Status_FlyoutPanel.Name = "Hotspot_Settings_Save_Status_FlyoutPanel"
        Me.Hotspot_Settings_Save_Status_FlyoutPanel.OwnerControl = Me.Hotspot_Settings_Picture_SidePanel
        Me.Hotspot_Settings_Save_Status_FlyoutPanel.Size = New System.Drawing.Size(300, 40)
        Me.Hotspot_Settings_Save_Status_FlyoutPanel.Visible = False
        '
        'Timers
        '
        Me.Start_Run_Timer.Interval = 500
        Me.Start_Run_Timer.SynchronizingObject = Me
        Me.Start_Run_Timer.Enabled = False
        Me.Read_Position_Value_Timer.Interval = 200
        Me.Read_Position_Value_Timer.SynchronizingObject = Me
        Me.Read_Position_Value_Timer.Enabled = False
        Me.Hide_Save_Status_Timer.Interval = 1500
        Me.Hide_Save_Status_Timer.SynchronizingObject = Me
        Me.Hide_Save_Status_Timer.Enabled = False
        '
        'Hotspot_Settings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(940, 610)
        Me.Controls.Add(Me.Hotspot_Settings_Save_Status_FlyoutPanel)
        Me.Controls.Add(Me.Hotspot_Settings_LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Hotspot_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub
End Class
