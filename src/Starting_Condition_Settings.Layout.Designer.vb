' The layout of Starting_Condition_Settings: the IO and socket-tray
' tabs on the first page of NavigationFrame, the input-to-output map on the second; just the controls the code uses.
Partial Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.NavigationPage1 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.NavigationPage2 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Starting_Condition_Settings_XtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.IO_Settings_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.Socket_Tray_Settings_XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.IO_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.IO_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.IO_Device_Name_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Device_Name_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Starting_Condition_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Starting_Condition_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Input_Value_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input_Value_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Input_Select_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input_Select_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input_Value_CheckedListBoxControl = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input_Select_CheckedListBoxControl = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Starting_Condition_Settings_Enable_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Starting_Condition_Enable_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Starting_Condition_Enable_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Starting_Condition_Settings_Link_IO_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Starting_Condition_Output_Enable_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Output_Value_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output_Value_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Output_Select_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output_Select_CheckedComboBoxEdit = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.txtStartingCondition_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtStartingCondition = New DevExpress.XtraEditors.TextEdit()
        Me.Output_Debug_CheckedListBoxControl_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Output_Debug_CheckedListBoxControl = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.IO_Settings_Display_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IO_Settings_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Socket_Tray_Settings_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Socket_Tray_Settings_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Socket_Tray_Name_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_Name_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Socket_Tray_Settings_Title_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_Settings_Title_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_Select_CheckedComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Socket_Tray_03_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_03_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Socket_Tray_01_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_01_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Socket_Tray_02_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_02_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Socket_Tray_03_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_03_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Socket_Tray_04_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_04_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Socket_Tray_05_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_05_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Socket_Tray_06_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_06_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Socket_Tray_07_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_07_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Socket_Tray_08_CheckEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_08_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Socket_Tray_Settings_Display_Message_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Input01_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input01_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input02_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input02_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input03_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input03_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input04_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input04_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input05_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input05_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input06_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input06_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input07_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input07_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input08_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input08_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input09_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input09_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input10_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input10_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input11_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input11_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input12_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input12_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input13_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input13_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input14_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input14_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input15_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input15_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Input16_Output_ComboBoxEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input16_Output_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Input_Output_OK_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.NavigationFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Settings_XtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Device_Name_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Device_Name_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Value_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Value_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Select_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Select_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Value_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Value_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Select_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input_Select_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Settings_Enable_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Enable_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Enable_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Settings_Link_IO_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starting_Condition_Output_Enable_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Output_Value_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Output_Value_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Output_Select_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Output_Select_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStartingCondition_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStartingCondition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Output_Debug_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Output_Debug_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Settings_Display_Message_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IO_Settings_Display_Message_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Settings_Title_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Settings_Title_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Select_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_03_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_03_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_01_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_01_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_02_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_02_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_03_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_03_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_04_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_04_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_05_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_05_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_06_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_06_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_07_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_07_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_08_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_08_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Tray_Settings_Display_Message_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input01_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input01_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input02_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input02_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input03_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input03_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input04_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input04_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input05_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input05_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input06_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input06_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input07_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input07_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input08_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input08_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input09_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input09_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input10_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input10_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input11_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input11_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input12_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input12_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input13_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input13_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input14_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input14_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input15_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input15_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input16_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Input16_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IO_Settings_LayoutControl
        '
        Me.IO_Settings_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IO_Settings_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.IO_Settings_LayoutControl.Name = "IO_Settings_LayoutControl"
        Me.IO_Settings_LayoutControl.Root = Me.IO_Settings_LayoutControlGroup
        '
        'IO_Device_Name_ComboBoxEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.IO_Device_Name_ComboBoxEdit)
        Me.IO_Device_Name_ComboBoxEdit.Name = "IO_Device_Name_ComboBoxEdit"
        Me.IO_Device_Name_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'IO_Device_Name_ComboBoxEdit_LayoutControlItem
        '
        Me.IO_Device_Name_ComboBoxEdit_LayoutControlItem.Control = Me.IO_Device_Name_ComboBoxEdit
        Me.IO_Device_Name_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.IO_Device_Name_ComboBoxEdit_LayoutControlItem.Name = "IO_Device_Name_ComboBoxEdit_LayoutControlItem"
        Me.IO_Device_Name_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.IO_Device_Name_ComboBoxEdit_LayoutControlItem.Text = "IO box"
        Me.IO_Device_Name_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Starting_Condition_Name_TextEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Starting_Condition_Name_TextEdit)
        Me.Starting_Condition_Name_TextEdit.Name = "Starting_Condition_Name_TextEdit"
        '
        'Starting_Condition_Name_TextEdit_LayoutControlItem
        '
        Me.Starting_Condition_Name_TextEdit_LayoutControlItem.Control = Me.Starting_Condition_Name_TextEdit
        Me.Starting_Condition_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 0)
        Me.Starting_Condition_Name_TextEdit_LayoutControlItem.Name = "Starting_Condition_Name_TextEdit_LayoutControlItem"
        Me.Starting_Condition_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Starting_Condition_Name_TextEdit_LayoutControlItem.Text = "Name"
        Me.Starting_Condition_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input_Value_TextEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Input_Value_TextEdit)
        Me.Input_Value_TextEdit.Name = "Input_Value_TextEdit"
        '
        'Input_Value_TextEdit_LayoutControlItem
        '
        Me.Input_Value_TextEdit_LayoutControlItem.Control = Me.Input_Value_TextEdit
        Me.Input_Value_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Input_Value_TextEdit_LayoutControlItem.Name = "Input_Value_TextEdit_LayoutControlItem"
        Me.Input_Value_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input_Value_TextEdit_LayoutControlItem.Text = "Input value"
        Me.Input_Value_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input_Select_TextEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Input_Select_TextEdit)
        Me.Input_Select_TextEdit.Name = "Input_Select_TextEdit"
        '
        'Input_Select_TextEdit_LayoutControlItem
        '
        Me.Input_Select_TextEdit_LayoutControlItem.Control = Me.Input_Select_TextEdit
        Me.Input_Select_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 30)
        Me.Input_Select_TextEdit_LayoutControlItem.Name = "Input_Select_TextEdit_LayoutControlItem"
        Me.Input_Select_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input_Select_TextEdit_LayoutControlItem.Text = "Input select"
        Me.Input_Select_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input_Value_CheckedListBoxControl
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Input_Value_CheckedListBoxControl)
        Me.Input_Value_CheckedListBoxControl.Name = "Input_Value_CheckedListBoxControl"
        Me.Input_Value_CheckedListBoxControl.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN1"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN2"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN3"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN4"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN5"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN6"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN7"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN8"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN9"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN10"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN11"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN12"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN13"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN14"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN15"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN16")})
        '
        'Input_Value_CheckedListBoxControl_LayoutControlItem
        '
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Control = Me.Input_Value_CheckedListBoxControl
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Name = "Input_Value_CheckedListBoxControl_LayoutControlItem"
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Size = New System.Drawing.Size(285, 150)
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.Text = "Input value"
        Me.Input_Value_CheckedListBoxControl_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input_Select_CheckedListBoxControl
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Input_Select_CheckedListBoxControl)
        Me.Input_Select_CheckedListBoxControl.Name = "Input_Select_CheckedListBoxControl"
        Me.Input_Select_CheckedListBoxControl.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN1"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN2"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN3"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN4"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN5"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN6"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN7"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN8"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN9"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN10"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN11"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN12"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN13"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN14"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN15"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("IN16")})
        '
        'Input_Select_CheckedListBoxControl_LayoutControlItem
        '
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Control = Me.Input_Select_CheckedListBoxControl
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Location = New System.Drawing.Point(290, 60)
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Name = "Input_Select_CheckedListBoxControl_LayoutControlItem"
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Size = New System.Drawing.Size(285, 150)
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.Text = "Input select"
        Me.Input_Select_CheckedListBoxControl_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Starting_Condition_Settings_Enable_CheckEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Starting_Condition_Settings_Enable_CheckEdit)
        Me.Starting_Condition_Settings_Enable_CheckEdit.Name = "Starting_Condition_Settings_Enable_CheckEdit"
        Me.Starting_Condition_Settings_Enable_CheckEdit.Text = "Enable"
        Me.Starting_Condition_Settings_Enable_CheckEdit.Properties.Caption = "Enable"
        '
        'Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem
        '
        Me.Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem.Control = Me.Starting_Condition_Settings_Enable_CheckEdit
        Me.Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem.Name = "Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem"
        Me.Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem.Text = "Enable"
        Me.Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Starting_Condition_Enable_CheckEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Starting_Condition_Enable_CheckEdit)
        Me.Starting_Condition_Enable_CheckEdit.Name = "Starting_Condition_Enable_CheckEdit"
        Me.Starting_Condition_Enable_CheckEdit.Text = "Condition enabled"
        Me.Starting_Condition_Enable_CheckEdit.Properties.Caption = "Condition enabled"
        '
        'Starting_Condition_Enable_CheckEdit_LayoutControlItem
        '
        Me.Starting_Condition_Enable_CheckEdit_LayoutControlItem.Control = Me.Starting_Condition_Enable_CheckEdit
        Me.Starting_Condition_Enable_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 210)
        Me.Starting_Condition_Enable_CheckEdit_LayoutControlItem.Name = "Starting_Condition_Enable_CheckEdit_LayoutControlItem"
        Me.Starting_Condition_Enable_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Starting_Condition_Enable_CheckEdit_LayoutControlItem.Text = "Condition enabled"
        Me.Starting_Condition_Enable_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Starting_Condition_Settings_Link_IO_CheckEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Starting_Condition_Settings_Link_IO_CheckEdit)
        Me.Starting_Condition_Settings_Link_IO_CheckEdit.Name = "Starting_Condition_Settings_Link_IO_CheckEdit"
        Me.Starting_Condition_Settings_Link_IO_CheckEdit.Text = "Link IO"
        Me.Starting_Condition_Settings_Link_IO_CheckEdit.Properties.Caption = "Link IO"
        '
        'Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem
        '
        Me.Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem.Control = Me.Starting_Condition_Settings_Link_IO_CheckEdit
        Me.Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 240)
        Me.Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem.Name = "Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem"
        Me.Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem.Text = "Link IO"
        Me.Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Starting_Condition_Output_Enable_CheckEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Starting_Condition_Output_Enable_CheckEdit)
        Me.Starting_Condition_Output_Enable_CheckEdit.Name = "Starting_Condition_Output_Enable_CheckEdit"
        Me.Starting_Condition_Output_Enable_CheckEdit.Text = "Output enabled"
        Me.Starting_Condition_Output_Enable_CheckEdit.Properties.Caption = "Output enabled"
        '
        'Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem
        '
        Me.Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem.Control = Me.Starting_Condition_Output_Enable_CheckEdit
        Me.Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 240)
        Me.Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem.Name = "Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem"
        Me.Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem.Text = "Output enabled"
        Me.Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Output_Value_CheckedComboBoxEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Output_Value_CheckedComboBoxEdit)
        Me.Output_Value_CheckedComboBoxEdit.Name = "Output_Value_CheckedComboBoxEdit"
        Me.Output_Value_CheckedComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo) With {.Caption = "OK"}, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Caption = "Reverse"}})
        '
        'Output_Value_CheckedComboBoxEdit_LayoutControlItem
        '
        Me.Output_Value_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Output_Value_CheckedComboBoxEdit
        Me.Output_Value_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 270)
        Me.Output_Value_CheckedComboBoxEdit_LayoutControlItem.Name = "Output_Value_CheckedComboBoxEdit_LayoutControlItem"
        Me.Output_Value_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Output_Value_CheckedComboBoxEdit_LayoutControlItem.Text = "Output value"
        Me.Output_Value_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Output_Select_CheckedComboBoxEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Output_Select_CheckedComboBoxEdit)
        Me.Output_Select_CheckedComboBoxEdit.Name = "Output_Select_CheckedComboBoxEdit"
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("1")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("2")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("3")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("4")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("5")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("6")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("7")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("8")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("9")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("10")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("11")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("12")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("13")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("14")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("15")
        Me.Output_Select_CheckedComboBoxEdit.Properties.Items.Add("16")
        '
        'Output_Select_CheckedComboBoxEdit_LayoutControlItem
        '
        Me.Output_Select_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Output_Select_CheckedComboBoxEdit
        Me.Output_Select_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 270)
        Me.Output_Select_CheckedComboBoxEdit_LayoutControlItem.Name = "Output_Select_CheckedComboBoxEdit_LayoutControlItem"
        Me.Output_Select_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Output_Select_CheckedComboBoxEdit_LayoutControlItem.Text = "Output select"
        Me.Output_Select_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'txtStartingCondition
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.txtStartingCondition)
        Me.txtStartingCondition.Name = "txtStartingCondition"
        '
        'txtStartingCondition_LayoutControlItem
        '
        Me.txtStartingCondition_LayoutControlItem.Control = Me.txtStartingCondition
        Me.txtStartingCondition_LayoutControlItem.Location = New System.Drawing.Point(0, 300)
        Me.txtStartingCondition_LayoutControlItem.Name = "txtStartingCondition_LayoutControlItem"
        Me.txtStartingCondition_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.txtStartingCondition_LayoutControlItem.Text = "Condition text"
        Me.txtStartingCondition_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Output_Debug_CheckedListBoxControl
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.Output_Debug_CheckedListBoxControl)
        Me.Output_Debug_CheckedListBoxControl.Name = "Output_Debug_CheckedListBoxControl"
        Me.Output_Debug_CheckedListBoxControl.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT1"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT2"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT3"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT4"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT5"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT6"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT7"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT8"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT9"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT10"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT11"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT12"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT13"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT14"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT15"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("OUT16")})
        '
        'Output_Debug_CheckedListBoxControl_LayoutControlItem
        '
        Me.Output_Debug_CheckedListBoxControl_LayoutControlItem.Control = Me.Output_Debug_CheckedListBoxControl
        Me.Output_Debug_CheckedListBoxControl_LayoutControlItem.Location = New System.Drawing.Point(290, 300)
        Me.Output_Debug_CheckedListBoxControl_LayoutControlItem.Name = "Output_Debug_CheckedListBoxControl_LayoutControlItem"
        Me.Output_Debug_CheckedListBoxControl_LayoutControlItem.Size = New System.Drawing.Size(285, 90)
        Me.Output_Debug_CheckedListBoxControl_LayoutControlItem.Text = "Output debug"
        Me.Output_Debug_CheckedListBoxControl_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'IO_Settings_Display_Message_MemoEdit
        '
        Me.IO_Settings_LayoutControl.Controls.Add(Me.IO_Settings_Display_Message_MemoEdit)
        Me.IO_Settings_Display_Message_MemoEdit.Name = "IO_Settings_Display_Message_MemoEdit"
        '
        'IO_Settings_Display_Message_MemoEdit_LayoutControlItem
        '
        Me.IO_Settings_Display_Message_MemoEdit_LayoutControlItem.Control = Me.IO_Settings_Display_Message_MemoEdit
        Me.IO_Settings_Display_Message_MemoEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 330)
        Me.IO_Settings_Display_Message_MemoEdit_LayoutControlItem.Name = "IO_Settings_Display_Message_MemoEdit_LayoutControlItem"
        Me.IO_Settings_Display_Message_MemoEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 90)
        Me.IO_Settings_Display_Message_MemoEdit_LayoutControlItem.Text = "Message"
        Me.IO_Settings_Display_Message_MemoEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'IO_Settings_LayoutControlGroup
        '
        Me.IO_Settings_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.IO_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.IO_Settings_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.IO_Device_Name_ComboBoxEdit_LayoutControlItem, Me.Starting_Condition_Name_TextEdit_LayoutControlItem, Me.Input_Value_TextEdit_LayoutControlItem, Me.Input_Select_TextEdit_LayoutControlItem, Me.Input_Value_CheckedListBoxControl_LayoutControlItem, Me.Input_Select_CheckedListBoxControl_LayoutControlItem, Me.Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem, Me.Starting_Condition_Enable_CheckEdit_LayoutControlItem, Me.Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem, Me.Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem, Me.Output_Value_CheckedComboBoxEdit_LayoutControlItem, Me.Output_Select_CheckedComboBoxEdit_LayoutControlItem, Me.txtStartingCondition_LayoutControlItem, Me.Output_Debug_CheckedListBoxControl_LayoutControlItem, Me.IO_Settings_Display_Message_MemoEdit_LayoutControlItem})
        Me.IO_Settings_LayoutControlGroup.Name = "IO_Settings_LayoutControlGroup"
        Me.IO_Settings_LayoutControlGroup.TextVisible = False
        '
        'Socket_Tray_Settings_LayoutControl
        '
        Me.Socket_Tray_Settings_LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Socket_Tray_Settings_LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.Socket_Tray_Settings_LayoutControl.Name = "Socket_Tray_Settings_LayoutControl"
        Me.Socket_Tray_Settings_LayoutControl.Root = Me.Socket_Tray_Settings_LayoutControlGroup
        '
        'Socket_Tray_Name_TextEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_Name_TextEdit)
        Me.Socket_Tray_Name_TextEdit.Name = "Socket_Tray_Name_TextEdit"
        '
        'Socket_Tray_Name_TextEdit_LayoutControlItem
        '
        Me.Socket_Tray_Name_TextEdit_LayoutControlItem.Control = Me.Socket_Tray_Name_TextEdit
        Me.Socket_Tray_Name_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Socket_Tray_Name_TextEdit_LayoutControlItem.Name = "Socket_Tray_Name_TextEdit_LayoutControlItem"
        Me.Socket_Tray_Name_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_Name_TextEdit_LayoutControlItem.Text = "Name"
        Me.Socket_Tray_Name_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Socket_Tray_Settings_Title_TextEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_Settings_Title_TextEdit)
        Me.Socket_Tray_Settings_Title_TextEdit.Name = "Socket_Tray_Settings_Title_TextEdit"
        '
        'Socket_Tray_Settings_Title_TextEdit_LayoutControlItem
        '
        Me.Socket_Tray_Settings_Title_TextEdit_LayoutControlItem.Control = Me.Socket_Tray_Settings_Title_TextEdit
        Me.Socket_Tray_Settings_Title_TextEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 0)
        Me.Socket_Tray_Settings_Title_TextEdit_LayoutControlItem.Name = "Socket_Tray_Settings_Title_TextEdit_LayoutControlItem"
        Me.Socket_Tray_Settings_Title_TextEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_Settings_Title_TextEdit_LayoutControlItem.Text = "Title"
        Me.Socket_Tray_Settings_Title_TextEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Socket_Tray_Select_CheckedComboBoxEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_Select_CheckedComboBoxEdit)
        Me.Socket_Tray_Select_CheckedComboBoxEdit.Name = "Socket_Tray_Select_CheckedComboBoxEdit"
        Me.Socket_Tray_Select_CheckedComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem
        '
        Me.Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem.Control = Me.Socket_Tray_Select_CheckedComboBoxEdit
        Me.Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem.Name = "Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem"
        Me.Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem.Text = "Socket tray"
        Me.Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Socket_Tray_03_ComboBoxEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_03_ComboBoxEdit)
        Me.Socket_Tray_03_ComboBoxEdit.Name = "Socket_Tray_03_ComboBoxEdit"
        Me.Socket_Tray_03_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Socket_Tray_03_ComboBoxEdit_LayoutControlItem
        '
        Me.Socket_Tray_03_ComboBoxEdit_LayoutControlItem.Control = Me.Socket_Tray_03_ComboBoxEdit
        Me.Socket_Tray_03_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 30)
        Me.Socket_Tray_03_ComboBoxEdit_LayoutControlItem.Name = "Socket_Tray_03_ComboBoxEdit_LayoutControlItem"
        Me.Socket_Tray_03_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_03_ComboBoxEdit_LayoutControlItem.Text = "Socket"
        Me.Socket_Tray_03_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Socket_Tray_01_CheckEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_01_CheckEdit)
        Me.Socket_Tray_01_CheckEdit.Name = "Socket_Tray_01_CheckEdit"
        Me.Socket_Tray_01_CheckEdit.Text = "Tray 1"
        Me.Socket_Tray_01_CheckEdit.Properties.Caption = "Tray 1"
        '
        'Socket_Tray_01_CheckEdit_LayoutControlItem
        '
        Me.Socket_Tray_01_CheckEdit_LayoutControlItem.Control = Me.Socket_Tray_01_CheckEdit
        Me.Socket_Tray_01_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Socket_Tray_01_CheckEdit_LayoutControlItem.Name = "Socket_Tray_01_CheckEdit_LayoutControlItem"
        Me.Socket_Tray_01_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_01_CheckEdit_LayoutControlItem.Text = "Tray 1"
        Me.Socket_Tray_01_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Socket_Tray_02_CheckEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_02_CheckEdit)
        Me.Socket_Tray_02_CheckEdit.Name = "Socket_Tray_02_CheckEdit"
        Me.Socket_Tray_02_CheckEdit.Text = "Tray 2"
        Me.Socket_Tray_02_CheckEdit.Properties.Caption = "Tray 2"
        '
        'Socket_Tray_02_CheckEdit_LayoutControlItem
        '
        Me.Socket_Tray_02_CheckEdit_LayoutControlItem.Control = Me.Socket_Tray_02_CheckEdit
        Me.Socket_Tray_02_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 60)
        Me.Socket_Tray_02_CheckEdit_LayoutControlItem.Name = "Socket_Tray_02_CheckEdit_LayoutControlItem"
        Me.Socket_Tray_02_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_02_CheckEdit_LayoutControlItem.Text = "Tray 2"
        Me.Socket_Tray_02_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Socket_Tray_03_CheckEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_03_CheckEdit)
        Me.Socket_Tray_03_CheckEdit.Name = "Socket_Tray_03_CheckEdit"
        Me.Socket_Tray_03_CheckEdit.Text = "Tray 3"
        Me.Socket_Tray_03_CheckEdit.Properties.Caption = "Tray 3"
        '
        'Socket_Tray_03_CheckEdit_LayoutControlItem
        '
        Me.Socket_Tray_03_CheckEdit_LayoutControlItem.Control = Me.Socket_Tray_03_CheckEdit
        Me.Socket_Tray_03_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Socket_Tray_03_CheckEdit_LayoutControlItem.Name = "Socket_Tray_03_CheckEdit_LayoutControlItem"
        Me.Socket_Tray_03_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_03_CheckEdit_LayoutControlItem.Text = "Tray 3"
        Me.Socket_Tray_03_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Socket_Tray_04_CheckEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_04_CheckEdit)
        Me.Socket_Tray_04_CheckEdit.Name = "Socket_Tray_04_CheckEdit"
        Me.Socket_Tray_04_CheckEdit.Text = "Tray 4"
        Me.Socket_Tray_04_CheckEdit.Properties.Caption = "Tray 4"
        '
        'Socket_Tray_04_CheckEdit_LayoutControlItem
        '
        Me.Socket_Tray_04_CheckEdit_LayoutControlItem.Control = Me.Socket_Tray_04_CheckEdit
        Me.Socket_Tray_04_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 90)
        Me.Socket_Tray_04_CheckEdit_LayoutControlItem.Name = "Socket_Tray_04_CheckEdit_LayoutControlItem"
        Me.Socket_Tray_04_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_04_CheckEdit_LayoutControlItem.Text = "Tray 4"
        Me.Socket_Tray_04_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Socket_Tray_05_CheckEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_05_CheckEdit)
        Me.Socket_Tray_05_CheckEdit.Name = "Socket_Tray_05_CheckEdit"
        Me.Socket_Tray_05_CheckEdit.Text = "Tray 5"
        Me.Socket_Tray_05_CheckEdit.Properties.Caption = "Tray 5"
        '
        'Socket_Tray_05_CheckEdit_LayoutControlItem
        '
        Me.Socket_Tray_05_CheckEdit_LayoutControlItem.Control = Me.Socket_Tray_05_CheckEdit
        Me.Socket_Tray_05_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Socket_Tray_05_CheckEdit_LayoutControlItem.Name = "Socket_Tray_05_CheckEdit_LayoutControlItem"
        Me.Socket_Tray_05_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_05_CheckEdit_LayoutControlItem.Text = "Tray 5"
        Me.Socket_Tray_05_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Socket_Tray_06_CheckEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_06_CheckEdit)
        Me.Socket_Tray_06_CheckEdit.Name = "Socket_Tray_06_CheckEdit"
        Me.Socket_Tray_06_CheckEdit.Text = "Tray 6"
        Me.Socket_Tray_06_CheckEdit.Properties.Caption = "Tray 6"
        '
        'Socket_Tray_06_CheckEdit_LayoutControlItem
        '
        Me.Socket_Tray_06_CheckEdit_LayoutControlItem.Control = Me.Socket_Tray_06_CheckEdit
        Me.Socket_Tray_06_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 120)
        Me.Socket_Tray_06_CheckEdit_LayoutControlItem.Name = "Socket_Tray_06_CheckEdit_LayoutControlItem"
        Me.Socket_Tray_06_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_06_CheckEdit_LayoutControlItem.Text = "Tray 6"
        Me.Socket_Tray_06_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Socket_Tray_07_CheckEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_07_CheckEdit)
        Me.Socket_Tray_07_CheckEdit.Name = "Socket_Tray_07_CheckEdit"
        Me.Socket_Tray_07_CheckEdit.Text = "Tray 7"
        Me.Socket_Tray_07_CheckEdit.Properties.Caption = "Tray 7"
        '
        'Socket_Tray_07_CheckEdit_LayoutControlItem
        '
        Me.Socket_Tray_07_CheckEdit_LayoutControlItem.Control = Me.Socket_Tray_07_CheckEdit
        Me.Socket_Tray_07_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Socket_Tray_07_CheckEdit_LayoutControlItem.Name = "Socket_Tray_07_CheckEdit_LayoutControlItem"
        Me.Socket_Tray_07_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_07_CheckEdit_LayoutControlItem.Text = "Tray 7"
        Me.Socket_Tray_07_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Socket_Tray_08_CheckEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_08_CheckEdit)
        Me.Socket_Tray_08_CheckEdit.Name = "Socket_Tray_08_CheckEdit"
        Me.Socket_Tray_08_CheckEdit.Text = "Tray 8"
        Me.Socket_Tray_08_CheckEdit.Properties.Caption = "Tray 8"
        '
        'Socket_Tray_08_CheckEdit_LayoutControlItem
        '
        Me.Socket_Tray_08_CheckEdit_LayoutControlItem.Control = Me.Socket_Tray_08_CheckEdit
        Me.Socket_Tray_08_CheckEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 150)
        Me.Socket_Tray_08_CheckEdit_LayoutControlItem.Name = "Socket_Tray_08_CheckEdit_LayoutControlItem"
        Me.Socket_Tray_08_CheckEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Socket_Tray_08_CheckEdit_LayoutControlItem.Text = "Tray 8"
        Me.Socket_Tray_08_CheckEdit_LayoutControlItem.TextVisible = False
        '
        'Socket_Tray_Settings_Display_Message_MemoEdit
        '
        Me.Socket_Tray_Settings_LayoutControl.Controls.Add(Me.Socket_Tray_Settings_Display_Message_MemoEdit)
        Me.Socket_Tray_Settings_Display_Message_MemoEdit.Name = "Socket_Tray_Settings_Display_Message_MemoEdit"
        '
        'Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem
        '
        Me.Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem.Control = Me.Socket_Tray_Settings_Display_Message_MemoEdit
        Me.Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 180)
        Me.Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem.Name = "Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem"
        Me.Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 90)
        Me.Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem.Text = "Message"
        Me.Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Socket_Tray_Settings_LayoutControlGroup
        '
        Me.Socket_Tray_Settings_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Socket_Tray_Settings_LayoutControlGroup.GroupBordersVisible = False
        Me.Socket_Tray_Settings_LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Socket_Tray_Name_TextEdit_LayoutControlItem, Me.Socket_Tray_Settings_Title_TextEdit_LayoutControlItem, Me.Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem, Me.Socket_Tray_03_ComboBoxEdit_LayoutControlItem, Me.Socket_Tray_01_CheckEdit_LayoutControlItem, Me.Socket_Tray_02_CheckEdit_LayoutControlItem, Me.Socket_Tray_03_CheckEdit_LayoutControlItem, Me.Socket_Tray_04_CheckEdit_LayoutControlItem, Me.Socket_Tray_05_CheckEdit_LayoutControlItem, Me.Socket_Tray_06_CheckEdit_LayoutControlItem, Me.Socket_Tray_07_CheckEdit_LayoutControlItem, Me.Socket_Tray_08_CheckEdit_LayoutControlItem, Me.Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem})
        Me.Socket_Tray_Settings_LayoutControlGroup.Name = "Socket_Tray_Settings_LayoutControlGroup"
        Me.Socket_Tray_Settings_LayoutControlGroup.TextVisible = False
        '
        'LayoutControl
        '
        Me.LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.Root = Me.Root
        '
        'Input01_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input01_Output_ComboBoxEdit)
        Me.Input01_Output_ComboBoxEdit.Name = "Input01_Output_ComboBoxEdit"
        Me.Input01_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input01_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input01_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input01_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input01_Output_ComboBoxEdit
        Me.Input01_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Input01_Output_ComboBoxEdit_LayoutControlItem.Name = "Input01_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input01_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input01_Output_ComboBoxEdit_LayoutControlItem.Text = "IN1"
        Me.Input01_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input02_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input02_Output_ComboBoxEdit)
        Me.Input02_Output_ComboBoxEdit.Name = "Input02_Output_ComboBoxEdit"
        Me.Input02_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input02_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input02_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input02_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input02_Output_ComboBoxEdit
        Me.Input02_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 0)
        Me.Input02_Output_ComboBoxEdit_LayoutControlItem.Name = "Input02_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input02_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input02_Output_ComboBoxEdit_LayoutControlItem.Text = "IN2"
        Me.Input02_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input03_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input03_Output_ComboBoxEdit)
        Me.Input03_Output_ComboBoxEdit.Name = "Input03_Output_ComboBoxEdit"
        Me.Input03_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input03_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input03_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input03_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input03_Output_ComboBoxEdit
        Me.Input03_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 30)
        Me.Input03_Output_ComboBoxEdit_LayoutControlItem.Name = "Input03_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input03_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input03_Output_ComboBoxEdit_LayoutControlItem.Text = "IN3"
        Me.Input03_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input04_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input04_Output_ComboBoxEdit)
        Me.Input04_Output_ComboBoxEdit.Name = "Input04_Output_ComboBoxEdit"
        Me.Input04_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input04_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input04_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input04_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input04_Output_ComboBoxEdit
        Me.Input04_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 30)
        Me.Input04_Output_ComboBoxEdit_LayoutControlItem.Name = "Input04_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input04_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input04_Output_ComboBoxEdit_LayoutControlItem.Text = "IN4"
        Me.Input04_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input05_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input05_Output_ComboBoxEdit)
        Me.Input05_Output_ComboBoxEdit.Name = "Input05_Output_ComboBoxEdit"
        Me.Input05_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input05_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input05_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input05_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input05_Output_ComboBoxEdit
        Me.Input05_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 60)
        Me.Input05_Output_ComboBoxEdit_LayoutControlItem.Name = "Input05_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input05_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input05_Output_ComboBoxEdit_LayoutControlItem.Text = "IN5"
        Me.Input05_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input06_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input06_Output_ComboBoxEdit)
        Me.Input06_Output_ComboBoxEdit.Name = "Input06_Output_ComboBoxEdit"
        Me.Input06_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input06_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input06_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input06_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input06_Output_ComboBoxEdit
        Me.Input06_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 60)
        Me.Input06_Output_ComboBoxEdit_LayoutControlItem.Name = "Input06_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input06_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input06_Output_ComboBoxEdit_LayoutControlItem.Text = "IN6"
        Me.Input06_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input07_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input07_Output_ComboBoxEdit)
        Me.Input07_Output_ComboBoxEdit.Name = "Input07_Output_ComboBoxEdit"
        Me.Input07_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input07_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input07_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input07_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input07_Output_ComboBoxEdit
        Me.Input07_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 90)
        Me.Input07_Output_ComboBoxEdit_LayoutControlItem.Name = "Input07_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input07_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input07_Output_ComboBoxEdit_LayoutControlItem.Text = "IN7"
        Me.Input07_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input08_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input08_Output_ComboBoxEdit)
        Me.Input08_Output_ComboBoxEdit.Name = "Input08_Output_ComboBoxEdit"
        Me.Input08_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input08_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input08_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input08_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input08_Output_ComboBoxEdit
        Me.Input08_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 90)
        Me.Input08_Output_ComboBoxEdit_LayoutControlItem.Name = "Input08_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input08_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input08_Output_ComboBoxEdit_LayoutControlItem.Text = "IN8"
        Me.Input08_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input09_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input09_Output_ComboBoxEdit)
        Me.Input09_Output_ComboBoxEdit.Name = "Input09_Output_ComboBoxEdit"
        Me.Input09_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input09_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input09_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input09_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input09_Output_ComboBoxEdit
        Me.Input09_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.Input09_Output_ComboBoxEdit_LayoutControlItem.Name = "Input09_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input09_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input09_Output_ComboBoxEdit_LayoutControlItem.Text = "IN9"
        Me.Input09_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input10_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input10_Output_ComboBoxEdit)
        Me.Input10_Output_ComboBoxEdit.Name = "Input10_Output_ComboBoxEdit"
        Me.Input10_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input10_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input10_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input10_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input10_Output_ComboBoxEdit
        Me.Input10_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 120)
        Me.Input10_Output_ComboBoxEdit_LayoutControlItem.Name = "Input10_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input10_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input10_Output_ComboBoxEdit_LayoutControlItem.Text = "IN10"
        Me.Input10_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input11_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input11_Output_ComboBoxEdit)
        Me.Input11_Output_ComboBoxEdit.Name = "Input11_Output_ComboBoxEdit"
        Me.Input11_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input11_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input11_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input11_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input11_Output_ComboBoxEdit
        Me.Input11_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 150)
        Me.Input11_Output_ComboBoxEdit_LayoutControlItem.Name = "Input11_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input11_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input11_Output_ComboBoxEdit_LayoutControlItem.Text = "IN11"
        Me.Input11_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input12_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input12_Output_ComboBoxEdit)
        Me.Input12_Output_ComboBoxEdit.Name = "Input12_Output_ComboBoxEdit"
        Me.Input12_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input12_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input12_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input12_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input12_Output_ComboBoxEdit
        Me.Input12_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 150)
        Me.Input12_Output_ComboBoxEdit_LayoutControlItem.Name = "Input12_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input12_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input12_Output_ComboBoxEdit_LayoutControlItem.Text = "IN12"
        Me.Input12_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input13_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input13_Output_ComboBoxEdit)
        Me.Input13_Output_ComboBoxEdit.Name = "Input13_Output_ComboBoxEdit"
        Me.Input13_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input13_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input13_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input13_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input13_Output_ComboBoxEdit
        Me.Input13_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 180)
        Me.Input13_Output_ComboBoxEdit_LayoutControlItem.Name = "Input13_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input13_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input13_Output_ComboBoxEdit_LayoutControlItem.Text = "IN13"
        Me.Input13_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input14_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input14_Output_ComboBoxEdit)
        Me.Input14_Output_ComboBoxEdit.Name = "Input14_Output_ComboBoxEdit"
        Me.Input14_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input14_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input14_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input14_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input14_Output_ComboBoxEdit
        Me.Input14_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 180)
        Me.Input14_Output_ComboBoxEdit_LayoutControlItem.Name = "Input14_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input14_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input14_Output_ComboBoxEdit_LayoutControlItem.Text = "IN14"
        Me.Input14_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input15_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input15_Output_ComboBoxEdit)
        Me.Input15_Output_ComboBoxEdit.Name = "Input15_Output_ComboBoxEdit"
        Me.Input15_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input15_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input15_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input15_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input15_Output_ComboBoxEdit
        Me.Input15_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(0, 210)
        Me.Input15_Output_ComboBoxEdit_LayoutControlItem.Name = "Input15_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input15_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input15_Output_ComboBoxEdit_LayoutControlItem.Text = "IN15"
        Me.Input15_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input16_Output_ComboBoxEdit
        '
        Me.LayoutControl.Controls.Add(Me.Input16_Output_ComboBoxEdit)
        Me.Input16_Output_ComboBoxEdit.Name = "Input16_Output_ComboBoxEdit"
        Me.Input16_Output_ComboBoxEdit.Properties.Items.AddRange(New Object() {"None", "OUT1", "OUT2", "OUT3", "OUT4", "OUT5", "OUT6", "OUT7", "OUT8", "OUT9", "OUT10", "OUT11", "OUT12", "OUT13", "OUT14", "OUT15", "OUT16"})
        Me.Input16_Output_ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'Input16_Output_ComboBoxEdit_LayoutControlItem
        '
        Me.Input16_Output_ComboBoxEdit_LayoutControlItem.Control = Me.Input16_Output_ComboBoxEdit
        Me.Input16_Output_ComboBoxEdit_LayoutControlItem.Location = New System.Drawing.Point(290, 210)
        Me.Input16_Output_ComboBoxEdit_LayoutControlItem.Name = "Input16_Output_ComboBoxEdit_LayoutControlItem"
        Me.Input16_Output_ComboBoxEdit_LayoutControlItem.Size = New System.Drawing.Size(285, 30)
        Me.Input16_Output_ComboBoxEdit_LayoutControlItem.Text = "IN16"
        Me.Input16_Output_ComboBoxEdit_LayoutControlItem.TextSize = New System.Drawing.Size(105, 20)
        '
        'Input_Output_OK_SimpleButton
        '
        Me.LayoutControl.Controls.Add(Me.Input_Output_OK_SimpleButton)
        Me.Input_Output_OK_SimpleButton.Name = "Input_Output_OK_SimpleButton"
        Me.Input_Output_OK_SimpleButton.Text = "OK"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.Input_Output_OK_SimpleButton
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(285, 30)
        Me.LayoutControlItem1.Text = "OK"
        Me.LayoutControlItem1.TextVisible = False
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Input01_Output_ComboBoxEdit_LayoutControlItem, Me.Input02_Output_ComboBoxEdit_LayoutControlItem, Me.Input03_Output_ComboBoxEdit_LayoutControlItem, Me.Input04_Output_ComboBoxEdit_LayoutControlItem, Me.Input05_Output_ComboBoxEdit_LayoutControlItem, Me.Input06_Output_ComboBoxEdit_LayoutControlItem, Me.Input07_Output_ComboBoxEdit_LayoutControlItem, Me.Input08_Output_ComboBoxEdit_LayoutControlItem, Me.Input09_Output_ComboBoxEdit_LayoutControlItem, Me.Input10_Output_ComboBoxEdit_LayoutControlItem, Me.Input11_Output_ComboBoxEdit_LayoutControlItem, Me.Input12_Output_ComboBoxEdit_LayoutControlItem, Me.Input13_Output_ComboBoxEdit_LayoutControlItem, Me.Input14_Output_ComboBoxEdit_LayoutControlItem, Me.Input15_Output_ComboBoxEdit_LayoutControlItem, Me.Input16_Output_ComboBoxEdit_LayoutControlItem, Me.LayoutControlItem1})
        Me.Root.Name = "Root"
        Me.Root.TextVisible = False
        '
        'NavigationFrame
        '
        Me.NavigationFrame.Controls.Add(Me.NavigationPage1)
        Me.NavigationFrame.Controls.Add(Me.NavigationPage2)
        Me.NavigationFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationFrame.Name = "NavigationFrame"
        Me.NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.NavigationPage1, Me.NavigationPage2})
        Me.NavigationFrame.SelectedPage = Me.NavigationPage1
        '
        'NavigationPage1
        '
        Me.NavigationPage1.Controls.Add(Me.Starting_Condition_Settings_XtraTabControl)
        Me.NavigationPage1.Name = "NavigationPage1"
        '
        'NavigationPage2
        '
        Me.NavigationPage2.Controls.Add(Me.LayoutControl)
        Me.NavigationPage2.Name = "NavigationPage2"
        '
        'Starting_Condition_Settings_XtraTabControl
        '
        Me.Starting_Condition_Settings_XtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Starting_Condition_Settings_XtraTabControl.Name = "Starting_Condition_Settings_XtraTabControl"
        Me.Starting_Condition_Settings_XtraTabControl.SelectedTabPage = Me.IO_Settings_XtraTabPage
        Me.Starting_Condition_Settings_XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.IO_Settings_XtraTabPage, Me.Socket_Tray_Settings_XtraTabPage})
        '
        'IO_Settings_XtraTabPage
        '
        Me.IO_Settings_XtraTabPage.Controls.Add(Me.IO_Settings_LayoutControl)
        Me.IO_Settings_XtraTabPage.Name = "IO_Settings_XtraTabPage"
        Me.IO_Settings_XtraTabPage.Text = "IO"
        '
        'Socket_Tray_Settings_XtraTabPage
        '
        Me.Socket_Tray_Settings_XtraTabPage.Controls.Add(Me.Socket_Tray_Settings_LayoutControl)
        Me.Socket_Tray_Settings_XtraTabPage.Name = "Socket_Tray_Settings_XtraTabPage"
        Me.Socket_Tray_Settings_XtraTabPage.Text = "Socket tray"
        '
        'Starting_Condition_Settings
        '
        Me.ClientSize = New System.Drawing.Size(618, 560)
        Me.Controls.Add(Me.NavigationFrame)
        Me.Name = "Starting_Condition_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input16_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input16_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input15_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input15_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input14_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input14_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input13_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input13_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input12_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input12_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input11_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input11_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input10_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input10_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input09_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input09_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input08_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input08_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input07_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input07_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input06_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input06_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input05_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input05_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input04_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input04_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input03_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input03_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input02_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input02_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input01_Output_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input01_Output_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Settings_Display_Message_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Settings_Display_Message_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_08_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_08_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_07_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_07_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_06_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_06_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_05_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_05_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_04_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_04_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_03_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_03_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_02_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_02_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_01_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_01_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_03_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_03_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Select_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Settings_Title_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Settings_Title_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Tray_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Settings_Display_Message_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Settings_Display_Message_MemoEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Output_Debug_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Output_Debug_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStartingCondition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStartingCondition_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Output_Select_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Output_Select_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Output_Value_CheckedComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Output_Value_CheckedComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Output_Enable_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Settings_Link_IO_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Settings_Link_IO_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Enable_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Enable_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Settings_Enable_CheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Settings_Enable_CheckEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Select_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Select_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Value_CheckedListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Value_CheckedListBoxControl_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Select_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Select_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Value_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Input_Value_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Name_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Name_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Device_Name_ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Device_Name_ComboBoxEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Settings_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IO_Settings_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starting_Condition_Settings_XtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NavigationFrame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Starting_Condition_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Starting_Condition_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Input_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Input_Select_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Input_Select_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Starting_Condition_Enable_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Starting_Condition_Enable_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Starting_Condition_Output_Enable_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Starting_Condition_Output_Enable_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Output_Select_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output_Select_CheckedComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents txtStartingCondition_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtStartingCondition As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Output_Debug_CheckedListBoxControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output_Debug_CheckedListBoxControl As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents Socket_Tray_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Name_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Settings_Title_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Settings_Title_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Socket_Tray_Select_CheckedComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_Select_CheckedComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Socket_Tray_03_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_03_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit

End Class
