''' <summary>
''' The names the Program module's structure checks use: settings database files (below
''' Settings_Path, "&lt;name&gt;.db") and their tables, the result databases (below
''' Data_Path\Result, "&lt;name&gt;.db") and their tables, and the switches of the checks.
''' </summary>
Partial Public Module Program

#Region "Templates"
    ''' <summary>
    ''' The folder of the empty settings databases that are copied to Settings_Path when missing.
    ''' </summary>
    Private ReadOnly MyProductPath As String = Application.StartupPath & "\Template"

    ''' <summary>
    ''' The shipped copy of the settings-backup database, below the start-up folder.
    ''' </summary>
    Private Const Optical_Inspection_Main_Program_Setting_Backup As String = "\Template\Settings.db"
#End Region

#Region "Settings databases (file names without .db)"
    ' Every settings kind lives in one file, Settings_Path\Settings.db (docs/DATA_LAYOUT.md section 2).
    Private Const Database_DeviceNet As String = "Settings"
    Private Const Database_PLC As String = "Settings"
    Private Const Database_Vision As String = "Settings"
    Private Const Database_Auto As String = "Settings"
    Private Const Database_General As String = "Settings"
    Private Const Database_Role_Management As String = "Settings"
    Private Const Database_Asd As String = "Settings"
    Private Const Database_Ping_IP As String = "Settings"
    Private Const Database_Ping_But As String = "Settings"
#End Region

#Region "Settings tables"
    Private Const Database_Station As String = "Station"
    Private Const Database_Product As String = "Product"
    Private Const Database_Mitsubishi As String = "Mitsubishi"
    Private Const Database_Position As String = "Position_Module"
    Private Const Database_IO_Module As String = "IO_Box"
    Private Const Database_General_Output_Serial As String = "General_Output_Serial"
    Private Const Database_General_Input_Serial As String = "General_Input_Serial"
    ''' <summary>The table the multi runtime reads the protocol modules from ("SELECT Name FROM Protocol").</summary>
    Private Const Database_Protocol_Module As String = "Protocol"
    Private Const Database_Card_Reader As String = "Card_Reader"
    Private Const Database_Device As String = "Device"
    Private Const Database_Audio As String = "Audio"
    Private Const Database_Job As String = "Job"
    Private Const Database_Widget As String = "Widget"
    Private Const Database_Hotspot As String = "Hotspot"
    Private Const Database_Socket_Tray As String = "Socket_Tray"
    Private Const Database_Step As String = "Step"
    Private Const Database_PSet As String = "Pset"
    Private Const Database_Tool As String = "Tool"
    Private Const Database_Calibration_Settings As String = "Calibration_Settings"
    Private Const Database_Plant As String = "Plant"
    Private Const Database_Plant_Step As String = "Plant_Step"
    Private Const Database_Local_DataBase As String = "Local_DataBase"
    Private Const Database_Remote_DataBase As String = "Remote_DataBase"
    Private Const Database_User As String = "Users"
    Private Const Database_Asd_Setting As String = "Asd_Setting"
    Private Const Database_Jig As String = "Jig"
    Private Const Database_Settings As String = "Settings"
    Private Const Database_Tower_Light As String = "Tower_Light"

    ''' <summary>The database file of the backup settings (below Settings_Path) and its table.</summary>
    Private Const Settings_Setting_Database_Name As String = "Settings.db"
    Private Const Settings_Setting_Backup_Database_Table_Name As String = "Backup_Settings"
    ''' <summary>The table of the multi-barcode rules.</summary>
    Private Const Multi_Barcode_Database_Name As String = "Multi_Barcode"

    ''' <summary>
    ''' False: add missing settings columns one by one. True: re-index the settings databases
    ''' instead.
    ''' </summary>
    Private Const INDEXING_DATABASE As Boolean = False

    ''' <summary>0: the local vision database (Local_DataBase.db3) is provided under Settings_Path.</summary>
    Private Const TELVIRIX_Vision_Inspection_For_Offline As Integer = 0
#End Region

#Region "Settings columns with no column list"
    ' No column list is known for these tables, so the checks add nothing to them.
    Private Widget_Data_Column_Name As String() = {}
    Private Widget_Data_Column_Type As String() = {}
    Private Mitsubishi_Setting_Data_Column_Name As String() = {}
    Private Mitsubishi_Setting_Data_Column_Type As String() = {}
    Private Jig_Data_Column_Name As String() = {}
    Private Jig_Data_Column_Type As String() = {}
    Private IP_Data_Column_Name As String() = {}
    Private IP_Data_Column_Type As String() = {}
    Private But_Data_Column_Name As String() = {}
    Private But_Data_Column_Type As String() = {}
    Private Product_Data_Column_Name As String() = {}
    Private Product_Data_Column_Type As String() = {}
    Private Asd_Setting_Data_Column_Name As String() = {}
    Private Asd_Setting_Data_Column_Type As String() = {}
#End Region

#Region "Result databases (below Data_Path\Result, names without .db)"
    Private Const Result_Database_Name_String As String = "Result"
    ''' <summary>The temporary result database: Data_Path\Result\Temp_Result.db.</summary>
    Private Const TempResultDatabasePath As String = "Temp_Result"
    ''' <summary>The curve data: its own database and table of the same name.</summary>
    Private Const Result_Database_Pset_Name_Data_Source_Name As String = "Curve_Data"

    Private Const Result_Database_Job_Process_Data_Source_Name As String = "Job_Process_Detail"
    Private Const Result_Database_Pset_01_Data_Source_Name As String = "Pset01_Detail_Data"
    Private Const Result_Database_Pset_02_Data_Source_Name As String = "Pset02_Detail_Data"
    Private Const Result_Database_Pset_03_Data_Source_Name As String = "Pset03_Detail_Data"
    Private Const Result_Database_Pset_04_Data_Source_Name As String = "Pset04_Detail_Data"
    Private Const Result_Database_Pset_05_Data_Source_Name As String = "Pset05_Detail_Data"
    Private Const Result_Database_Pset_06_Data_Source_Name As String = "Pset06_Detail_Data"
    ''' <summary>The table that Add_Pset07_Detail_Data_Table creates.</summary>
    Private Const Result_Database_Pset_07_Data_Source_Name As String = "PSET07_DETAIL"

    Private Const Result_Job_Process_Data_Database_TableName As String = Result_Database_Job_Process_Data_Source_Name
    Private Const Result_Pset01_Detail_Data_Database_TableName As String = Result_Database_Pset_01_Data_Source_Name
    Private Const Result_Pset02_Detail_Data_Database_TableName As String = Result_Database_Pset_02_Data_Source_Name
    Private Const Result_Pset03_Detail_Data_Database_TableName As String = Result_Database_Pset_03_Data_Source_Name
    Private Const Result_Pset04_Detail_Data_Database_TableName As String = Result_Database_Pset_04_Data_Source_Name
    Private Const Result_Pset05_Detail_Data_Database_TableName As String = Result_Database_Pset_05_Data_Source_Name
    Private Const Result_Pset06_Detail_Data_Database_TableName As String = Result_Database_Pset_06_Data_Source_Name
    Private Const Result_Pset07_Detail_Data_Database_TableName As String = Result_Database_Pset_07_Data_Source_Name

    ''' <summary>The temporary job-process database (Data_Path\&lt;name&gt;) and its table.</summary>
    Private Const Temp_Job_Process_Detail_Database_Name As String = "Temp_Job_Process_Detail.db"
    Private Const Job_Process_Detail_Database_Name As String = "Job_Process_Detail"

    ''' <summary>
    ''' The column of a structure row (PRAGMA table_info) that holds the column name.
    ''' </summary>
    Private Const Result_Database_Data_Source_Data_Column_Name_Field_Column_Name As String = "name"

    ''' <summary>The structure-row field the temporary result check filters on.</summary>
    Private Enum Job_Process_Data_Database_Column
        Result_Database_Table_Column_Name
    End Enum
#End Region

#Region "Columns that get a value when they are added"
    Private Const Barcode As String = "Barcode"
    ''' <summary>The barcode of result rows written before the barcode column existed.</summary>
    Private Const DEFAULT_BARCODE_VALUE As String = ""
    Private Const Spray_Gun_Rework As String = "Spray_Gun_Rework"

    ''' <summary>Values go into the SQL text as given, so a text value carries its own quotes.</summary>
    Private Const Result_Job_Process_Update_Column_Name As String = "JOB_CODE"
    Private Const Result_Job_Process_Update_Column_Value As String = "''"
    Private Const Result_Pset_01_Update_Column_Name As String = Spray_Gun_Rework
    Private Const Result_Pset_01_Update_Column_Value As String = "'0'"
#End Region

End Module
