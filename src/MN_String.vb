''' <summary>
''' The names and SQL pieces the settings screen uses for the device and user tables: the device list
''' of Settings.db (table Device: Device_ID, Device_Type, Device_Name, docs/DATA_LAYOUT.md 2.4; the
''' screen's Settings_Path ends in "\"), the device-type tables' Name column and the users' User_ID.
''' </summary>
Public NotInheritable Class MN_String

    Private Sub New()
    End Sub

#Region "Connection"
    Public Const MN_SQLIte_01 As String = "Data Source="
    Public Const MN_SQLIte_Database As String = "Settings.db"
    Public Const MN_SQL_Command_Read_Device_All_Data As String = "SELECT * FROM Device"
#End Region

#Region "Device table columns"
    Public Const MN_DB_IO_ID As String = "Device_ID"
    Public Const MN_DB_IO_Device_Type As String = "Device_Type"
    Public Const MN_DB_IO_Device_Name As String = "Device_Name"
    Public Const MN_Read_Device_TransferValue As String = "Name"
#End Region

#Region "Row filters (DataTable.Select)"
    ''' <summary>User row by numeric ID: MN_SQL_02 &amp; ID.</summary>
    Public Const MN_SQL_02 As String = "User_ID = "
    ''' <summary>Device row by name: MN_Read_Device_SQL &amp; name &amp; MN_SQL_Single_Mark.</summary>
    Public Const MN_Read_Device_SQL As String = "Name = '"
    ''' <summary>Device row by name in the Device table, for the name check.</summary>
    Public Const MN_SQL_Read_Device_Type As String = "Device_Name = '"
    ''' <summary>Device rows of one type: MN_Check_Device_Type &amp; type.</summary>
    Public Const MN_Check_Device_Type As String = "Device_Type = "
    Public Const MN_SQL_Single_Mark As String = "'"
    Public Const MN_SQL_double_Mark As String = "''"
#End Region

#Region "Names"
    ''' <summary>The first entry of a device name list, meaning no device.</summary>
    Public Const MN_Name_Default_Name As String = "None"
    ''' <summary>Between a copied user's name and its copy number.</summary>
    Public Const MN_Copy_Name_Mark As String = "_"
#End Region

End Class
