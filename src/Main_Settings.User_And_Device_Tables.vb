' Helpers on the settings form that edit in-memory user and device DataTables and load device
' records from the settings SQLite database. User rows are found with a filter made of
' MN_String.MN_SQL_02 followed by the numeric ID, then removed, renumbered or overwritten in
' place. Device lookups escape MN_SQL_Single_Mark in names before building a filter, and the read
' helpers return string arrays whose fallback is MN_String.MN_Name_Default_Name.
' Read_Device_Data_From_DB opens its own connection on each call and closes it before returning.
Imports System.Data.SQLite

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Removes the row only when exactly one row has this ID; with no match or duplicate IDs the
    ''' table is left unchanged.
    ''' </summary>
    Private Sub Delete_User_Data(table As DataTable, User_ID As Integer)
        Dim Search_row() As DataRow = table.Select(MN_String.MN_SQL_02 & User_ID.ToString)
        Dim Search_Exist As Boolean = (Search_row.Length = 1)

        If Search_Exist Then
            table.Rows.Remove(Search_row(0))
        End If
    End Sub

    ''' <summary>
    ''' Renumbers column 0 of the rows returned by Select to 1, 2, 3 … in that order, so IDs 2, 5, 9
    ''' become 1, 2, 3; the loop bound comes from Rows.Count rather than from the Select result.
    ''' </summary>
    Private Sub User_ID_Check()
        Dim table As DataTable = Settings_User_DataTable
        Dim User_ID_Row() As DataRow
        Dim Current_ID_Max As Integer = table.Rows.Count
        Dim Read_Start As Integer
        Dim Steps As Integer
        Dim Is_Data_Exist As Boolean


        User_ID_Row = table.Select
        Is_Data_Exist = (User_ID_Row.Length > 0)

        If Is_Data_Exist Then
            Read_Start = Current_ID_Max - 1
            For Steps = 0 To Read_Start
                User_ID_Row(Steps)(0) = Steps + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Tries the suffixes 1 to 100 in turn and returns the first name that Read_User_Name_Exist
    ''' reports as absent; if all 100 are taken, the empty initial Result is returned.
    ''' </summary>
    Private Function Copy_User_Name_Check(User_Name As String) As String
        Dim Copy_Count As Integer
        Dim Check_Result As Boolean
        Dim New_Name As String
        Dim Result As String

        Result = ""
        Copy_Count = 1
        Do While (Copy_Count <= 100)

            New_Name = User_Name & MN_String.MN_Copy_Name_Mark & Copy_Count.ToString
            ' A True result means the name is already in use, so the loop moves on to the next
            ' number.
            Check_Result = Read_User_Name_Exist(Settings_User_DataTable, New_Name)

            If Not Check_Result Then
                Result = New_Name
                Exit Do
            Else
                Copy_Count = Copy_Count + 1
            End If

        Loop

        Return Result
    End Function

    ''' <summary>
    ''' Writes Change_Value into column index of the first row with this ID; if no row matches,
    ''' nothing changes.
    ''' </summary>
    Private Sub User_Single_Data_Transfer(UID As Integer, index As Integer, Change_Value As String)
        Dim table As DataTable = Settings_User_DataTable
        Dim Search_row() As DataRow
        Dim Search_Exist As Boolean

        Search_row = table.Select(MN_String.MN_SQL_02 & UID.ToString)
        Search_Exist = (Search_row.Length > 0)

        If Search_Exist Then
            Search_row(0)(index) = Change_Value
        End If

    End Sub

    ''' <summary>
    ''' Overwrites columns 1 to 8 of the first row with this ID in a fixed order; column 0, the ID
    ''' used for the lookup, is never changed, and a missing ID changes nothing.
    ''' </summary>
    Private Sub User_Data_Transfer(UID As Integer, User_Name As String, User_Password As String, User_Card_No As String, User_Role As String, User_Level As Integer, User_CN_Name As String, User_Module_Enable As String, User_Module_Display As String)
        Dim table As DataTable = Settings_User_DataTable
        Dim Search_row() As DataRow
        Dim Search_Exist As Boolean

        Search_row = table.Select(MN_String.MN_SQL_02 & UID.ToString)
        Search_Exist = (Search_row.Length > 0)

        If Search_Exist Then
            Search_row(0)(1) = User_Name
            Search_row(0)(2) = User_Password
            Search_row(0)(3) = User_Card_No
            Search_row(0)(4) = User_Role
            Search_row(0)(5) = User_Level
            Search_row(0)(6) = User_CN_Name
            Search_row(0)(7) = User_Module_Enable
            Search_row(0)(8) = User_Module_Display
        End If

    End Sub

    ''' <summary>
    ''' Returns an empty new DataTable when the connection cannot be opened, so callers get a table
    ''' in either case.
    ''' </summary>
    Private Function Read_Device_Data_From_DB() As DataTable
        Dim result_IsOpen As Boolean
        Dim IO_DataTable As DataTable
        Dim fillData As DataSet
        Dim SQLite_DataAdapter As SQLiteDataAdapter
        Dim SQLite_Command As String
        Dim SQLiteDB_Connetion_Setting As String
        Dim SQLite_DB_Connection As SQLiteConnection
        IO_DataTable = New DataTable

        ' The connection string is a fixed prefix, then Settings_Path, then the database file
        ' name.
        SQLiteDB_Connetion_Setting = MN_String.MN_SQLIte_01 & Settings_Path & MN_String.MN_SQLIte_Database
        SQLite_DB_Connection = New SQLiteConnection(SQLiteDB_Connetion_Setting)

        ' Open errors are swallowed; the State check below decides whether to query.
        Try
            SQLite_DB_Connection.Open()
        Catch ex As Exception
        End Try
        result_IsOpen = (SQLite_DB_Connection.State = ConnectionState.Open)

        If result_IsOpen Then
            SQLite_Command = MN_String.MN_SQL_Command_Read_Device_All_Data
            fillData = New DataSet
            SQLite_DataAdapter = New SQLiteDataAdapter
            SQLite_DataAdapter.SelectCommand = New SQLiteCommand(SQLite_Command, SQLite_DB_Connection)
            Fill_Or_Dispose(SQLite_DataAdapter, fillData, SQLite_DB_Connection)
            ' Only the first table of the filled DataSet is kept and returned.
            IO_DataTable = fillData.Tables(0)

            SQLite_DataAdapter.SelectCommand.Dispose()
            SQLite_DataAdapter.Dispose()
            fillData.Dispose()
        End If

        ' Runs whether or not the query ran, and errors on close or dispose are ignored.
        Try
            SQLite_DB_Connection.Close()
            SQLite_DB_Connection.Dispose()
        Catch ex As Exception
        End Try

        Return IO_DataTable
    End Function

    ''' <summary>
    ''' Returns every column of the single matching row as strings, or a one-element array holding
    ''' the default name.
    ''' </summary>
    Private Function Read_Device_Data_From_DT(table As DataTable, Name As String) As String()
        Dim IsError As Boolean
        Dim error_Row() As DataRow
        Dim Error_Exist As Boolean
        Dim result As String()
        Dim col_end As Integer
        Dim steps As Integer

        IsError = Name.Contains(MN_String.MN_SQL_Single_Mark)
        If IsError Then
            Name = Name.Replace(MN_String.MN_SQL_Single_Mark, MN_String.MN_SQL_double_Mark)
        End If

        ' Each MN_SQL_Single_Mark in the name was replaced by MN_SQL_double_Mark above, because
        ' the name is placed inside a filter that also ends with MN_SQL_Single_Mark.
        ' The device-type tables are keyed by Name; the tool table by its first column, Tool_Name.
        If table.Columns.Contains("Name") Then
            error_Row = table.Select(MN_String.MN_Read_Device_SQL & Name & MN_String.MN_SQL_Single_Mark)
        Else
            error_Row = table.Select("[" & table.Columns(0).ColumnName & "] = '" & Name & MN_String.MN_SQL_Single_Mark)
        End If
        ' Exactly one match is required; duplicate names fall back to the default name just like a
        ' missing name.
        Error_Exist = (error_Row.Length = 1)
        If Error_Exist Then
            ' The result has one entry per column, so the array length follows the table's schema.
            ReDim result(error_Row(0).ItemArray.Length - 1)
            col_end = error_Row(0).ItemArray.Length - 1
            For steps = 0 To col_end
                result(steps) = error_Row(0).ItemArray(steps).ToString
            Next
        Else
            ReDim result(0)
            result(0) = MN_String.MN_Name_Default_Name
        End If

        Return result
    End Function

    ''' <summary>
    ''' Builds a name list for selection: index 0 is always the default name, and the rows follow
    ''' from index 1, so 2 rows give an array of 3.
    ''' </summary>
    Private Function Read_Device_Name(table As DataTable) As String()
        Dim dt_Row_Total() As DataRow
        Dim Result() As String
        Dim dt_Total_Exist As Boolean
        Dim fanuc_Dt_Max As Integer
        Dim Common_Steps As Integer

        dt_Row_Total = table.Select
        dt_Total_Exist = (dt_Row_Total.Length > 0)


        If dt_Total_Exist Then

            ReDim Result(dt_Row_Total.Length)
            Result(0) = MN_String.MN_Name_Default_Name

            fanuc_Dt_Max = dt_Row_Total.Length - 1
            For Common_Steps = 0 To fanuc_Dt_Max
                ' The name is taken from the MN_Read_Device_TransferValue column when the table
                ' has one, otherwise from its first column.
                Result(Common_Steps + 1) = dt_Row_Total(Common_Steps).Item(If(table.Columns.Contains(MN_String.MN_Read_Device_TransferValue), MN_String.MN_Read_Device_TransferValue, table.Columns(0).ColumnName)).ToString
            Next

            Return Result
        Else
            ReDim Result(0)
            Result(0) = MN_String.MN_Name_Default_Name
            Return Result
        End If

    End Function

    ''' <summary>
    ''' Discards any previous table and rebuilds an empty one with ID and device type as Short and
    ''' device name as String.
    ''' </summary>
    Private Sub Create_Device_DataTable()
        Dim Exist As Boolean
        Exist = Device_DataTable IsNot Nothing
        If Exist Then
            Device_DataTable.Dispose()
        End If

        Device_DataTable = New DataTable

        Device_DataTable.Columns.Add(MN_String.MN_DB_IO_ID, GetType(Short))
        Device_DataTable.Columns.Add(MN_String.MN_DB_IO_Device_Type, GetType(Short))
        Device_DataTable.Columns.Add(MN_String.MN_DB_IO_Device_Name, GetType(String))

    End Sub

    ''' <summary>
    ''' Values are added by position, so Settings_Device_DataTable must have its columns in ID,
    ''' type, name order.
    ''' </summary>
    Private Sub Add_Device_Data_Transfer(ID As Integer, Device_Type As Integer, Device_Name As String)
        Dim temp() As Object

        temp = New Object() {ID, Device_Type, Device_Name}
        Settings_Device_DataTable.Rows.Add(temp)

    End Sub

    ''' <summary>
    ''' Returns True when at least one row matches the escaped name; any exception from the filter
    ''' gives False.
    ''' </summary>
    Private Function Check_Device_Name(table As DataTable, Device_Name As String) As Boolean
        Dim Search_row() As DataRow
        Dim Search_Exist As Boolean
        Dim Is_QouteMark As Boolean
        Dim result As Boolean

        result = False
        ' Each MN_SQL_Single_Mark is doubled because the name sits inside a filter that ends with
        ' that mark.
        Is_QouteMark = Device_Name.Contains(MN_String.MN_SQL_Single_Mark)
        If Is_QouteMark Then
            Device_Name = Device_Name.Replace(MN_String.MN_SQL_Single_Mark, MN_String.MN_SQL_double_Mark)
        End If

        Try
            Search_row = table.Select(MN_String.MN_SQL_Read_Device_Type & Device_Name & MN_String.MN_SQL_Single_Mark)
            Search_Exist = Search_row.Length > 0

            If Search_Exist Then
                result = True
            Else
                result = False
            End If

        Catch ex As Exception
            result = False
        End Try


        Return result
    End Function

    ''' <summary>
    ''' Counts the rows whose device type equals Device_Type; an exception from Select makes the
    ''' count 0 instead of propagating.
    ''' </summary>
    Private Function Check_Device_Count(table As DataTable, Device_Type As Integer) As Integer
        Dim Result As Integer
        Dim Search_row() As DataRow

        Result = 0

        Try
            Search_row = table.Select(MN_String.MN_Check_Device_Type & Device_Type.ToString)

            Result = Search_row.Length

        Catch ex As Exception
            Result = 0
        End Try

        Return Result

    End Function

End Class
