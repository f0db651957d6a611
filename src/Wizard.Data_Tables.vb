' Builds and fills in-memory DataTables for station, remote database and local database settings,
' and updates rows in the user and settings tables. Each Create_ method assigns a new, empty table
' to a shared field, so it must run before the matching Add_ or Data_Transfer method. Add_ methods
' append one row with values in column order. Data_Transfer methods find an existing row and write
' each value by column ordinal, either directly through Item or through
' TELVIRIX.Communication_Feeback_Change. Data_Exist reports whether any row of a given table holds
' a given text value in a named column.
Imports DevExpress.XtraWizard
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Data.SQLite
Imports DevExpress.Tile.Properties

Partial Public Class Wizard
    Inherits XtraForm

    ''' <summary>
    ''' Writes one value into the column at ordinal index of the user row whose UID matches. Only
    ''' the first matching row is passed on, and when no row matches nothing changes.
    ''' </summary>
    Private Sub User_Single_Data_Transfer(UID As Integer, index As Integer, Change_Value As String)
        Dim User_DT As DataTable = User_DataTable
        ' The UID is put into the filter unquoted as a number, so UID 42 gives the expression "UID
        ' = 42".
        Dim Row_Result As DataRow() = User_DT.Select("UID = " & UID.ToString)
        If Row_Result.Length > 0 Then
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), index, Change_Value)
        End If
    End Sub
    ''' <summary>
    ''' Updates the user row with this UID, if one exists, by column ordinal. Columns 1, 2 and 5 are
    ''' assigned directly, and the rest go through TELVIRIX.Communication_Feeback_Change. The
    ''' ordinals 1 to 8 must match the column order of User_DataTable.
    ''' </summary>
    Private Sub User_Data_Transfer(UID As Integer, User_Name As String, User_Password As String, User_Card_No As String, User_Role As String, User_Level As Integer, User_CN_Name As String, User_Module_Enable As String, User_Module_Display As String)
        Dim User_DT As DataTable = User_DataTable
        Dim Row_Result As DataRow() = User_DT.Select("UID = " & UID.ToString)
        If Row_Result.Length > 0 Then
            Row_Result(0).Item(1) = User_Name
            Row_Result(0).Item(2) = User_Password
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 3, User_Card_No)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 4, User_Role)
            Row_Result(0).Item(5) = User_Level
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 6, User_CN_Name)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 7, User_Module_Enable)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 8, User_Module_Display)
        End If
    End Sub
    ''' <summary>
    ''' Replaces Station_DataTable with a new, empty table, dropping any rows it held. The column
    ''' order matters because Add_Station_Data_Transfer adds values by position and
    ''' Station_Data_Transfer writes by ordinal.
    ''' </summary>
    Private Sub Create_Station_DataTable()
        Station_DataTable = New DataTable
        With Station_DataTable
            .Columns.Add("ID", GetType(Short))
            .Columns.Add("Name", GetType(String))
            .Columns.Add("Station_Start_Select_Mode", GetType(Short))
            .Columns.Add("Station_Start_Select_Device", GetType(String))
            .Columns.Add("Station_Login_Mode", GetType(String))
            .Columns.Add("Station_Login_Device", GetType(String))
            .Columns.Add("Station_Barcode_Check_Mode", GetType(Short))
            .Columns.Add("Station_Order_Mode", GetType(Short))
            .Columns.Add("Station_Language_Type", GetType(Short))
            .Columns.Add("Station_Tower_Light_Properties", GetType(String))
            .Columns.Add("Station_Troubleshooting_Mode", GetType(Short))
            .Columns.Add("Station_Logo", GetType(String))
            .Columns.Add("Station_Login_Information_Reserve", GetType(Short))
            .Columns.Add("Station_Main_View", GetType(Short))
            .Columns.Add("Station_Job_Information_Reserve", GetType(Short))
            .Columns.Add("Station_Multi_User", GetType(Short))
            .Columns.Add("Default_Job", GetType(Short))
        End With
    End Sub
    ''' <summary>
    ''' Appends one station row with its values in the same order as the columns from
    ''' Create_Station_DataTable. Integer arguments go into Short columns and are converted on add,
    ''' so a value outside the Short range makes the add fail.
    ''' </summary>
    Private Sub Add_Station_Data_Transfer(ID As Integer, Station_Name As String, Station_Start_Select_Mode As Integer, Station_Start_Select_Device As String, Station_Login_Mode As Integer, Station_Login_Device As String, Station_Barcode_Check_Mode As Integer, Station_Order_Mode As Integer, Station_Language_Type As Integer, Station_Tower_Light_Properties As String, Station_Troubleshooting_Mode As Integer, Station_Logo As String, Station_Login_Information_Reserve As Integer, Station_Main_View As Integer, Station_Job_Information_Reserve As Integer, Station_Multi_User As Integer, Default_Job As Integer)
        Station_DataTable.Rows.Add(ID, Station_Name, Station_Start_Select_Mode, Station_Start_Select_Device, Station_Login_Mode, Station_Login_Device, Station_Barcode_Check_Mode, Station_Order_Mode, Station_Language_Type, Station_Tower_Light_Properties, Station_Troubleshooting_Mode, Station_Logo, Station_Login_Information_Reserve, Station_Main_View, Station_Job_Information_Reserve, Station_Multi_User, Default_Job)
    End Sub
    Private Sub Station_Data_Transfer(Station_Name As String, Station_Start_Select_Mode As Integer, Station_Start_Select_Device As String, Station_Login_Mode As String, Station_Login_Device As String, Station_Barcode_Check_Mode As Integer, Station_Order_Mode As Integer, Station_Job_Mode As Integer, Station_Tower_Light_Properties As String, Station_Troubleshooting_Mode As Integer, Station_Logo As String, Station_Login_Information_Reserve As Integer, Station_Main_View As Integer, Station_Job_Information_Reserve As Integer, Station_Multi_User As Integer, Default_Job As Integer)
        Dim Station_DT As DataTable = Station_DataTable
        ' Select with no filter returns every row. Only the first row is updated, so the table is
        ' used as if it held one station row. An empty table leaves everything unchanged.
        Dim Row_Result As DataRow() = Station_DT.Select()
        Dim Data_Exist As Boolean = Row_Result.Length > 0
        If Data_Exist Then
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 1, Station_Name)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 2, Station_Start_Select_Mode)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 3, Station_Start_Select_Device)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 4, Station_Login_Mode)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 5, Station_Login_Device)
            ' Ordinals 6, 8, 9 and 10 are assigned directly on the row, while the other columns go
            ' through TELVIRIX.Communication_Feeback_Change.
            Row_Result(0).Item(6) = Station_Barcode_Check_Mode
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 7, Station_Order_Mode)
            Row_Result(0).Item(8) = Station_Job_Mode
            Row_Result(0).Item(9) = Station_Tower_Light_Properties
            Row_Result(0).Item(10) = Station_Troubleshooting_Mode
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 11, Station_Logo)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 12, Station_Login_Information_Reserve)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 13, Station_Main_View)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 14, Station_Job_Information_Reserve)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 15, Station_Multi_User)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 16, Default_Job)
        End If
    End Sub
    ''' <summary>
    ''' Replaces Remote_DataBase_DataTable with a new, empty table.
    ''' Add_Remote_DataBase_Data_Transfer and Remote_DataBase_Data_Transfer depend on this column
    ''' order.
    ''' </summary>
    Private Sub Create_Remote_DataBase_DataTable()
        Remote_DataBase_DataTable = New DataTable
        With Remote_DataBase_DataTable
            .Columns.Add("ID", GetType(Short))
            .Columns.Add("DataBase_Type", GetType(String))
            .Columns.Add("DataSource", GetType(String))
            .Columns.Add("Initial_Catalog", GetType(String))
            .Columns.Add("User_ID", GetType(String))
            .Columns.Add("Password", GetType(String))
            .Columns.Add("Addition_Data", GetType(String))
            .Columns.Add("Web_Address", GetType(String))
        End With
    End Sub

    ''' <summary>
    ''' Appends one row in column order. DataBaseType is an Integer but its column is String, so it
    ''' is stored as text, for example 2 as "2".
    ''' </summary>
    Private Sub Add_Remote_DataBase_Data_Transfer(ID As Integer, DataBaseType As Integer, DataSource As String, InitialCatalog As String, UserID As String, Password As String, Addition_Data As String, WebAddress As String)
        Remote_DataBase_DataTable.Rows.Add(ID, DataBaseType, DataSource, InitialCatalog, UserID, Password, Addition_Data, WebAddress)
    End Sub

    Private Sub Remote_DataBase_Data_Transfer(ID As Integer, DataBaseType As Integer, DataSource As String, InitialCatalog As String, UserID As String, Password As String, Addition_Data As String, WebAddress As String)
        Dim Remote_DataBase_DT As DataTable = Remote_DataBase_DataTable
        ' Matches on ID, so ID 3 gives the filter "ID= 3". Only the first matching row is updated,
        ' and no match means no change.
        Dim Row_Result As DataRow() = Remote_DataBase_DT.Select("ID= " & ID.ToString)
        Dim Data_Exist As Boolean = Row_Result.Length > 0
        If Data_Exist Then
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 1, DataBaseType)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 2, DataSource)
            ' Column 3 is written directly, while columns 1, 2 and 4 to 7 go through
            ' TELVIRIX.Communication_Feeback_Change.
            Row_Result(0).Item(3) = InitialCatalog
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 4, UserID)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 5, Password)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 6, Addition_Data)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 7, WebAddress)
        End If
    End Sub


    ''' <summary>
    ''' Replaces Local_DataBase_DataTable with a new, empty table. Its seven columns end with
    ''' TableName instead of the remote table's Addition_Data and Web_Address.
    ''' </summary>
    Private Sub Create_Local_DataBase_DataTable()
        Local_DataBase_DataTable = New DataTable
        With Local_DataBase_DataTable
            .Columns.Add("ID", GetType(Short))
            .Columns.Add("DataBase_Type", GetType(String))
            .Columns.Add("DataSource", GetType(String))
            .Columns.Add("Initial_Catalog", GetType(String))
            .Columns.Add("User_ID", GetType(String))
            .Columns.Add("Password", GetType(String))
            .Columns.Add("TableName", GetType(String))
        End With
    End Sub

    ''' <summary>
    ''' Appends one row positionally. The integer DataBaseType is stored as text in a String column.
    ''' </summary>
    Private Sub Add_Local_DataBase_Data_Transfer(ID As Integer, DataBaseType As Integer, DataSource As String, InitialCatalog As String, UserID As String, Password As String, TableName As String)
        Local_DataBase_DataTable.Rows.Add(ID, DataBaseType, DataSource, InitialCatalog, UserID, Password, TableName)
    End Sub

    ''' <summary>
    ''' Updates the first row whose ID matches, writing ordinals 1 to 6 through
    ''' TELVIRIX.Communication_Feeback_Change. Nothing happens when no row has that ID.
    ''' </summary>
    Private Sub Local_DataBase_Data_Transfer(ID As Integer, DataBaseType As Integer, DataSource As String, InitialCatalog As String, UserID As String, Password As String, TableName As String)
        Dim Local_DataBase_DT As DataTable = Local_DataBase_DataTable
        Dim Row_Result As DataRow() = Local_DataBase_DT.Select("ID= " & ID.ToString)
        Dim Data_Exist As Boolean = Row_Result.Length > 0
        If Data_Exist Then
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 1, DataBaseType)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 2, DataSource)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 3, InitialCatalog)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 4, UserID)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 5, Password)
            Call TELVIRIX.Communication_Feeback_Change(Row_Result(0), 6, TableName)
        End If
    End Sub

    ''' <summary>
    '''  Existencia de datos en un data table
    ''' </summary>
    ''' <param name="table">Data table</param>
    ''' <param name="Variable_Name">Nombre del campo</param>
    ''' <param name="Variable_Value">Valor buscado</param>
    Private Function Data_Exist(table As DataTable, Variable_Name As String, Variable_Value As String) As Boolean
        ' Defaults to False, which is what the method returns when no row matches.
        Dim Exist As Boolean = False
        ' A table without that column holds no such row.
        If Not table.Columns.Contains(Variable_Name) Then Return False
        ' The value is always compared as a quoted string, and single quotes are doubled so the
        ' filter still parses. For example, O'Neil becomes 'O''Neil' in the expression.
        Dim Row_Result As DataRow() = table.Select(Variable_Name & " = " & "'" & Variable_Value.Replace("'", "''") & "'")
        ' True as soon as at least one row matches. Duplicate matches give the same result as a
        ' single match.
        If Row_Result.Length > 0 Then
            Exist = True
        Else
            Exist = False
        End If
        Return Exist
    End Function
End Class
