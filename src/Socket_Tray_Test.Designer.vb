Imports DevExpress.XtraLayout
Partial Class Socket_Tray_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Socket_Tray_Test))
        Socket_Tray_Test_LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Socket_Tray_Test_Input1_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input2_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input3_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input4_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input5_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input6_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input7_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input8_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Connect_Status_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input9_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input10_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input11_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input12_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input13_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input14_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input15_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Test_Input16_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Socket_Tray_Input_No_SpintEdit = New DevExpress.XtraEditors.SpinEdit()
        Socket_Tray_Test_LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Socket_Tray_Test_LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Socket_Tray_Test_LayoutControl.SuspendLayout()
        CType(Socket_Tray_Test_Input1_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input2_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input3_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input4_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input5_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input6_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input7_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input8_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input9_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input10_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input11_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input12_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input13_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input14_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input15_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input16_TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Input_No_SpintEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input1_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input2_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input3_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input4_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input5_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input6_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input7_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input8_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input9_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input10_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input11_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input12_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input13_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input14_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input15_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Test_Input16_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Socket_Tray_Input_No_SpintEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Socket_Tray_Test_LayoutControl
        ' 
        resources.ApplyResources(Socket_Tray_Test_LayoutControl, "Socket_Tray_Test_LayoutControl")
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input1_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input2_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input3_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input4_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input5_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input6_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input7_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input8_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Connect_Status_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input9_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input10_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input11_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input12_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input13_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input14_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input15_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Test_Input16_TextEdit)
        Socket_Tray_Test_LayoutControl.Controls.Add(Socket_Tray_Input_No_SpintEdit)
        Socket_Tray_Test_LayoutControl.Name = "Socket_Tray_Test_LayoutControl"
        Socket_Tray_Test_LayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New Rectangle(340, 56, 766, 557)
        Socket_Tray_Test_LayoutControl.Root = Socket_Tray_Test_LayoutControlGroup
        ' 
        ' Socket_Tray_Test_Input1_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input1_TextEdit, "Socket_Tray_Test_Input1_TextEdit")
        Socket_Tray_Test_Input1_TextEdit.Name = "Socket_Tray_Test_Input1_TextEdit"
        Socket_Tray_Test_Input1_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input1_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input1_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input1_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input1_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input1_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input1_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input1_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input1_TextEdit.Properties.AppearanceReadOnly.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input1_TextEdit.Properties.AppearanceReadOnly.ForeColor = Color.Black
        Socket_Tray_Test_Input1_TextEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Socket_Tray_Test_Input1_TextEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Socket_Tray_Test_Input1_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input1_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input1_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input2_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input2_TextEdit, "Socket_Tray_Test_Input2_TextEdit")
        Socket_Tray_Test_Input2_TextEdit.Name = "Socket_Tray_Test_Input2_TextEdit"
        Socket_Tray_Test_Input2_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input2_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input2_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input2_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input2_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input2_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input2_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input2_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input2_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input2_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input2_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input3_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input3_TextEdit, "Socket_Tray_Test_Input3_TextEdit")
        Socket_Tray_Test_Input3_TextEdit.Name = "Socket_Tray_Test_Input3_TextEdit"
        Socket_Tray_Test_Input3_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input3_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input3_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input3_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input3_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input3_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input3_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input3_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input3_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input3_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input3_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input4_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input4_TextEdit, "Socket_Tray_Test_Input4_TextEdit")
        Socket_Tray_Test_Input4_TextEdit.Name = "Socket_Tray_Test_Input4_TextEdit"
        Socket_Tray_Test_Input4_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input4_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input4_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input4_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input4_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input4_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input4_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input4_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input4_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input4_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input4_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input5_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input5_TextEdit, "Socket_Tray_Test_Input5_TextEdit")
        Socket_Tray_Test_Input5_TextEdit.Name = "Socket_Tray_Test_Input5_TextEdit"
        Socket_Tray_Test_Input5_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input5_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input5_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input5_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input5_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input5_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input5_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input5_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input5_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input5_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input5_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input6_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input6_TextEdit, "Socket_Tray_Test_Input6_TextEdit")
        Socket_Tray_Test_Input6_TextEdit.Name = "Socket_Tray_Test_Input6_TextEdit"
        Socket_Tray_Test_Input6_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input6_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input6_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input6_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input6_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input6_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input6_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input6_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input6_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input6_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input6_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input7_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input7_TextEdit, "Socket_Tray_Test_Input7_TextEdit")
        Socket_Tray_Test_Input7_TextEdit.Name = "Socket_Tray_Test_Input7_TextEdit"
        Socket_Tray_Test_Input7_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input7_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input7_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input7_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input7_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input7_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input7_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input7_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input7_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input7_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input7_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input8_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input8_TextEdit, "Socket_Tray_Test_Input8_TextEdit")
        Socket_Tray_Test_Input8_TextEdit.Name = "Socket_Tray_Test_Input8_TextEdit"
        Socket_Tray_Test_Input8_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input8_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input8_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input8_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input8_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input8_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input8_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input8_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input8_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input8_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input8_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Connect_Status_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Connect_Status_TextEdit, "Socket_Tray_Test_Connect_Status_TextEdit")
        Socket_Tray_Test_Connect_Status_TextEdit.Name = "Socket_Tray_Test_Connect_Status_TextEdit"
        Socket_Tray_Test_Connect_Status_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Connect_Status_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Connect_Status_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Connect_Status_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Connect_Status_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Connect_Status_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Connect_Status_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Connect_Status_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Connect_Status_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Connect_Status_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Connect_Status_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input9_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input9_TextEdit, "Socket_Tray_Test_Input9_TextEdit")
        Socket_Tray_Test_Input9_TextEdit.Name = "Socket_Tray_Test_Input9_TextEdit"
        Socket_Tray_Test_Input9_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input9_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input9_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input9_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input9_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input9_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input9_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input9_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input9_TextEdit.Properties.AppearanceReadOnly.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input9_TextEdit.Properties.AppearanceReadOnly.ForeColor = Color.Black
        Socket_Tray_Test_Input9_TextEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Socket_Tray_Test_Input9_TextEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Socket_Tray_Test_Input9_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input9_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input9_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input10_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input10_TextEdit, "Socket_Tray_Test_Input10_TextEdit")
        Socket_Tray_Test_Input10_TextEdit.Name = "Socket_Tray_Test_Input10_TextEdit"
        Socket_Tray_Test_Input10_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input10_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input10_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input10_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input10_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input10_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input10_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input10_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input10_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input10_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input10_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input11_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input11_TextEdit, "Socket_Tray_Test_Input11_TextEdit")
        Socket_Tray_Test_Input11_TextEdit.Name = "Socket_Tray_Test_Input11_TextEdit"
        Socket_Tray_Test_Input11_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input11_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input11_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input11_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input11_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input11_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input11_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input11_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input11_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input11_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input11_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input12_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input12_TextEdit, "Socket_Tray_Test_Input12_TextEdit")
        Socket_Tray_Test_Input12_TextEdit.Name = "Socket_Tray_Test_Input12_TextEdit"
        Socket_Tray_Test_Input12_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input12_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input12_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input12_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input12_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input12_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input12_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input12_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input12_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input12_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input12_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input13_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input13_TextEdit, "Socket_Tray_Test_Input13_TextEdit")
        Socket_Tray_Test_Input13_TextEdit.Name = "Socket_Tray_Test_Input13_TextEdit"
        Socket_Tray_Test_Input13_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input13_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input13_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input13_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input13_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input13_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input13_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input13_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input13_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input13_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input13_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input14_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input14_TextEdit, "Socket_Tray_Test_Input14_TextEdit")
        Socket_Tray_Test_Input14_TextEdit.Name = "Socket_Tray_Test_Input14_TextEdit"
        Socket_Tray_Test_Input14_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input14_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input14_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input14_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input14_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input14_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input14_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input14_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input14_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input14_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input14_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input15_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input15_TextEdit, "Socket_Tray_Test_Input15_TextEdit")
        Socket_Tray_Test_Input15_TextEdit.Name = "Socket_Tray_Test_Input15_TextEdit"
        Socket_Tray_Test_Input15_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input15_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input15_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input15_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input15_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input15_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input15_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input15_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input15_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input15_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input15_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_Input16_TextEdit
        ' 
        resources.ApplyResources(Socket_Tray_Test_Input16_TextEdit, "Socket_Tray_Test_Input16_TextEdit")
        Socket_Tray_Test_Input16_TextEdit.Name = "Socket_Tray_Test_Input16_TextEdit"
        Socket_Tray_Test_Input16_TextEdit.Properties.AllowFocused = False
        Socket_Tray_Test_Input16_TextEdit.Properties.Appearance.BackColor = Color.Gray
        Socket_Tray_Test_Input16_TextEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input16_TextEdit.Properties.Appearance.Options.UseBackColor = True
        Socket_Tray_Test_Input16_TextEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Test_Input16_TextEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Test_Input16_TextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Test_Input16_TextEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Test_Input16_TextEdit.Properties.AutoHeight = False
        Socket_Tray_Test_Input16_TextEdit.Properties.ReadOnly = True
        Socket_Tray_Test_Input16_TextEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Input_No_SpintEdit
        ' 
        resources.ApplyResources(Socket_Tray_Input_No_SpintEdit, "Socket_Tray_Input_No_SpintEdit")
        Socket_Tray_Input_No_SpintEdit.Name = "Socket_Tray_Input_No_SpintEdit"
        Socket_Tray_Input_No_SpintEdit.Properties.AllowFocused = False
        Socket_Tray_Input_No_SpintEdit.Properties.Appearance.Font = New Font("Tahoma", 10F)
        Socket_Tray_Input_No_SpintEdit.Properties.Appearance.Options.UseFont = True
        Socket_Tray_Input_No_SpintEdit.Properties.Appearance.Options.UseTextOptions = True
        Socket_Tray_Input_No_SpintEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Socket_Tray_Input_No_SpintEdit.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Socket_Tray_Input_No_SpintEdit.Properties.AppearanceReadOnly.Font = New Font("Tahoma", 10F)
        Socket_Tray_Input_No_SpintEdit.Properties.AppearanceReadOnly.ForeColor = Color.Black
        Socket_Tray_Input_No_SpintEdit.Properties.AppearanceReadOnly.Options.UseFont = True
        Socket_Tray_Input_No_SpintEdit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Socket_Tray_Input_No_SpintEdit.Properties.AutoHeight = False
        Socket_Tray_Input_No_SpintEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Socket_Tray_Input_No_SpintEdit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Socket_Tray_Input_No_SpintEdit.Properties.IsFloatValue = False
        Socket_Tray_Input_No_SpintEdit.Properties.Mask.EditMask = "[0-8]"
        Socket_Tray_Input_No_SpintEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Socket_Tray_Input_No_SpintEdit.Properties.MaxValue = New Decimal(New Integer() {8, 0, 0, 0})
        Socket_Tray_Input_No_SpintEdit.StyleController = Socket_Tray_Test_LayoutControl
        ' 
        ' Socket_Tray_Test_LayoutControlGroup
        ' 
        Socket_Tray_Test_LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Socket_Tray_Test_LayoutControlGroup.GroupBordersVisible = False
        Socket_Tray_Test_LayoutControlGroup.Items.AddRange(New BaseLayoutItem() {Socket_Tray_Test_Input1_TextEdit_LayoutControlItem, Socket_Tray_Test_Input2_TextEdit_LayoutControlItem, Socket_Tray_Test_Input3_TextEdit_LayoutControlItem, Socket_Tray_Test_Input4_TextEdit_LayoutControlItem, Socket_Tray_Test_Input5_TextEdit_LayoutControlItem, Socket_Tray_Test_Input6_TextEdit_LayoutControlItem, Socket_Tray_Test_Input7_TextEdit_LayoutControlItem, Socket_Tray_Test_Input8_TextEdit_LayoutControlItem, Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem, Socket_Tray_Test_Input9_TextEdit_LayoutControlItem, Socket_Tray_Test_Input10_TextEdit_LayoutControlItem, Socket_Tray_Test_Input11_TextEdit_LayoutControlItem, Socket_Tray_Test_Input12_TextEdit_LayoutControlItem, Socket_Tray_Test_Input13_TextEdit_LayoutControlItem, Socket_Tray_Test_Input14_TextEdit_LayoutControlItem, Socket_Tray_Test_Input15_TextEdit_LayoutControlItem, Socket_Tray_Test_Input16_TextEdit_LayoutControlItem, Socket_Tray_Input_No_SpintEdit_LayoutControlItem})
        Socket_Tray_Test_LayoutControlGroup.Name = "Socket_Tray_Test_LayoutControlGroup"
        Socket_Tray_Test_LayoutControlGroup.Size = New Size(298, 341)
        Socket_Tray_Test_LayoutControlGroup.TextVisible = False
        ' 
        ' Socket_Tray_Test_Input1_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Socket_Tray_Test_Input1_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input1_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input1_TextEdit
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Location = New Point(0, 65)
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input1_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input2_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input2_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input2_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input2_TextEdit
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Location = New Point(0, 97)
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input2_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input3_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input3_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input3_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input3_TextEdit
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Location = New Point(0, 129)
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input3_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input4_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input4_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input4_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input4_TextEdit
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Location = New Point(0, 161)
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input4_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input5_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input5_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input5_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input5_TextEdit
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Location = New Point(0, 193)
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input5_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input6_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input6_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input6_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input6_TextEdit
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Location = New Point(0, 225)
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input6_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input7_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input7_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input7_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input7_TextEdit
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Location = New Point(0, 257)
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input7_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input8_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input8_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input8_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input8_TextEdit
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Location = New Point(0, 289)
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input8_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem, "Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Connect_Status_TextEdit
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.Location = New Point(0, 0)
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.Size = New Size(278, 32)
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input9_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input9_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input9_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input9_TextEdit
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Location = New Point(139, 65)
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input9_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input10_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input10_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input10_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input10_TextEdit
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Location = New Point(139, 97)
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input10_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input11_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input11_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input11_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input11_TextEdit
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Location = New Point(139, 129)
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input11_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input12_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input12_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input12_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input12_TextEdit
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Location = New Point(139, 161)
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input12_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input13_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input13_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input13_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input13_TextEdit
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Location = New Point(139, 193)
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input13_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input14_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input14_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input14_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input14_TextEdit
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Location = New Point(139, 225)
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input14_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input15_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input15_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input15_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input15_TextEdit
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Location = New Point(139, 257)
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input15_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test_Input16_TextEdit_LayoutControlItem
        ' 
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Test_Input16_TextEdit_LayoutControlItem, "Socket_Tray_Test_Input16_TextEdit_LayoutControlItem")
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Control = Socket_Tray_Test_Input16_TextEdit
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Enabled = False
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Location = New Point(139, 289)
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Name = "Socket_Tray_Test_Input16_TextEdit_LayoutControlItem"
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Size = New Size(139, 32)
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Input_No_SpintEdit_LayoutControlItem
        ' 
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 10F)
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        resources.ApplyResources(Socket_Tray_Input_No_SpintEdit_LayoutControlItem, "Socket_Tray_Input_No_SpintEdit_LayoutControlItem")
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.Control = Socket_Tray_Input_No_SpintEdit
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.Location = New Point(0, 32)
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.Name = "Socket_Tray_Input_No_SpintEdit_LayoutControlItem"
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 4)
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.Size = New Size(278, 33)
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.TextAlignMode = TextAlignModeItem.CustomSize
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.TextSize = New Size(70, 21)
        Socket_Tray_Input_No_SpintEdit_LayoutControlItem.TextToControlDistance = 15
        ' 
        ' Socket_Tray_Test
        ' 
        resources.ApplyResources(Me, "$this")
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(Socket_Tray_Test_LayoutControl)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "Socket_Tray_Test"
        CType(Socket_Tray_Test_LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Socket_Tray_Test_LayoutControl.ResumeLayout(False)
        CType(Socket_Tray_Test_Input1_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input2_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input3_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input4_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input5_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input6_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input7_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input8_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Connect_Status_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input9_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input10_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input11_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input12_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input13_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input14_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input15_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input16_TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Input_No_SpintEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input1_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input2_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input3_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input4_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input5_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input6_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input7_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input8_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Connect_Status_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input9_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input10_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input11_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input12_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input13_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input14_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input15_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Test_Input16_TextEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Socket_Tray_Input_No_SpintEdit_LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

End Class
