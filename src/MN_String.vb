''' <summary>
''' The names and SQL pieces the settings screen uses for the device and user tables. They follow
''' the device table that the runtime screen reads (Controller.db, `Hardware Devices`, columns ID,
''' Comm (the device type) and Name) and the user rows (column 0 the numeric ID).
''' </summary>
Public NotInheritable Class MN_String

    Private Sub New()
    End Sub

#Region "Connection"
    Public Const MN_SQLIte_01 As String = "Data Source="
    Public Const MN_SQLIte_Database As String = "\Controller.db"
    Public Const MN_SQL_Command_Read_Device_All_Data As String = "SELECT * FROM `Hardware Devices`"
#End Region

#Region "Device table columns"
    Public Const MN_DB_IO_ID As String = "ID"
    Public Const MN_DB_IO_Device_Type As String = "Comm"
    Public Const MN_DB_IO_Device_Name As String = "Name"
    Public Const MN_Read_Device_TransferValue As String = "Name"
#End Region

#Region "Row filters (DataTable.Select)"
    ''' <summary>User row by numeric ID: MN_SQL_02 &amp; ID.</summary>
    Public Const MN_SQL_02 As String = "ID = "
    ''' <summary>Device row by name: MN_Read_Device_SQL &amp; name &amp; MN_SQL_Single_Mark.</summary>
    Public Const MN_Read_Device_SQL As String = "Name = '"
    ''' <summary>Device row by name, for the name check.</summary>
    Public Const MN_SQL_Read_Device_Type As String = "Name = '"
    ''' <summary>Device rows of one type: MN_Check_Device_Type &amp; type.</summary>
    Public Const MN_Check_Device_Type As String = "Comm = "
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
