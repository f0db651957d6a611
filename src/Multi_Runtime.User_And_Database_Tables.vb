' Loads user rows and database-connection rows from SQLite and turns them into in-memory tables
' and string arrays. Each Read_..._From_DB method builds a connection string from AGStr,
' Settings_Path and a per-table suffix, then opens it with open errors swallowed. It runs a fixed
' query through a data adapter via Fill_Or_Dispose and returns the first resulting table, or an
' empty DataTable when the connection did not open. The matching Read_..._From_DT methods flatten
' exactly one row of such a table into strings, so the DB readers must run first. The Create_...
' methods rebuild the User_DataTable and Local_DataBase_DataTable fields with fixed column
' schemas, disposing any previous instance.
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"


#End Region




#Region "DataBase"

#Region "User Table"

    ''' <summary>
    ''' When the connection fails to open, callers get a new DataTable with no rows instead of an
    ''' exception.
    ''' </summary>
    Private Function Read_User_Data_From_DB() As DataTable
        Dim res As DataTable
        Dim Connection_String As String
        Dim SqLite_Con As SQLite.SQLiteConnection
        Dim Data_Set As DataSet
        Dim Data_Adapter As SQLite.SQLiteDataAdapter
        Dim Query As String
        Dim State As Boolean

        res = New DataTable
        Connection_String = AGStr + Settings_Path + AGStr2
        SqLite_Con = New SQLite.SQLiteConnection(Connection_String)
        ' Open failures are swallowed on purpose, and the State check below decides whether any
        ' query runs.
        Try
            SqLite_Con.Open()
        Catch ex As Exception
        End Try

        State = SqLite_Con.State = ConnectionState.Open
        If State Then
            Query = AGStr3
            Data_Set = New DataSet
            Data_Adapter = New SQLite.SQLiteDataAdapter
            Data_Adapter.SelectCommand = New SQLite.SQLiteCommand(Query, SqLite_Con)
            Fill_Or_Dispose(Data_Adapter, Data_Set, SqLite_Con)
            ' Reading Tables(0) assumes the fill produced at least one table.
            res = Data_Set.Tables(0)

            ' The adapter, its command and the DataSet are released here, while res keeps its
            ' reference to the filled table.
            Data_Adapter.SelectCommand.Dispose()
            Data_Adapter.Dispose()
            Data_Set.Dispose()
        End If

        ' Close and Dispose run whether or not Open succeeded, and any error they raise is
        ' ignored, so res is always returned.
        Try
            SqLite_Con.Close()
            SqLite_Con.Dispose()
        Catch ex As Exception
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Filters with AGStr4 followed by the user id, so User_ID 7 gives AGStr4 + "7". Exactly one
    ''' match returns every column as text. Zero or several matches return a one-element array
    ''' holding empty, so callers cannot tell "no user" from "duplicate user".
    ''' </summary>
    Private Function Read_User_Data_From_DT(table As DataTable, User_ID As Integer) As String()
        Dim [out](), data() As String
        Dim rows() As DataRow
        Dim Single_Row As Boolean
        Dim i As Integer

        ReDim data(0)
        data(0) = empty
        rows = table.Select(AGStr4 + User_ID.ToString)
        Single_Row = rows.Length = 1
        If Single_Row Then
            ' The output length equals the row's column count, and each value passes through
            ' ToString, so DBNull values become empty strings.
            ReDim [out](rows(0).ItemArray.Length - 1)
            For i = 0 To rows(0).ItemArray.Length - 1
                [out](i) = rows(0).ItemArray(i).ToString
            Next
        Else
            [out] = data
        End If
        Return [out]
    End Function

    ''' <summary>
    ''' Disposes the old table first, then installs a fresh nine-column schema. The column order
    ''' here is the order in which ItemArray values appear in the From_DT readers.
    ''' </summary>
    Private Sub Create_User_DataTable()
        If User_DataTable IsNot Nothing Then
            User_DataTable.Dispose()
        End If

        User_DataTable = New DataTable

        ' Two columns are typed Short and the other seven String, so rows added later must match
        ' these types.
        User_DataTable.Columns.Add(AGStr6, GetType(Short))
        User_DataTable.Columns.Add(AGStr11, GetType(String))
        User_DataTable.Columns.Add(AGStr8, GetType(String))
        User_DataTable.Columns.Add(AGStr14, GetType(String))
        User_DataTable.Columns.Add(AGStr15, GetType(String))
        User_DataTable.Columns.Add(AGStr7, GetType(Short))
        User_DataTable.Columns.Add(AGStr5, GetType(String))
        User_DataTable.Columns.Add(AGStr9, GetType(String))
        User_DataTable.Columns.Add(AGStr10, GetType(String))
    End Sub


#End Region

#Region "Local Database Table"

    ''' <summary>
    ''' Follows the same open, fill and cleanup steps as the user reader, but with suffix AGStr13
    ''' and query AGStr12.
    ''' </summary>
    Private Function Read_Local_Database_Data_From_DB() As DataTable
        Dim res As DataTable
        Dim Connection_String As String
        Dim SqLite_Con As SQLite.SQLiteConnection
        Dim Data_Set As DataSet
        Dim Data_Adapter As SQLite.SQLiteDataAdapter
        Dim Query As String
        Dim State As Boolean

        res = New DataTable
        Connection_String = AGStr + Settings_Path + AGStr13
        SqLite_Con = New SQLite.SQLiteConnection(Connection_String)
        Try
            SqLite_Con.Open()
        Catch ex As Exception
        End Try

        State = SqLite_Con.State = ConnectionState.Open
        If State Then
            Query = AGStr12
            Data_Set = New DataSet
            Data_Adapter = New SQLite.SQLiteDataAdapter
            Data_Adapter.SelectCommand = New SQLite.SQLiteCommand(Query, SqLite_Con)
            Fill_Or_Dispose(Data_Adapter, Data_Set, SqLite_Con)
            res = Data_Set.Tables(0)
            Dim Columns_Count As Integer = Data_Set.Tables(0).Columns.Count

            Data_Adapter.SelectCommand.Dispose()
            Data_Adapter.Dispose()
            Data_Set.Dispose()
        End If

        Try
            SqLite_Con.Close()
            SqLite_Con.Dispose()
        Catch ex As Exception
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Unlike the user lookup, this reads all rows with no filter. A table with two rows therefore
    ''' returns the one-element empty array rather than either row.
    ''' </summary>
    Private Function Read_Local_Database_Data_From_DT(table As DataTable) As String()
        Dim [out](), data() As String
        Dim rows() As DataRow
        Dim Single_Row As Boolean
        Dim i As Integer

        ReDim data(0)
        data(0) = empty
        rows = table.Select()
        Single_Row = rows.Length = 1
        ' Returning early skips the copy loop when the row count is not exactly one.
        If Not Single_Row Then Return data

        ReDim [out](rows(0).ItemArray.Length - 1)
        For i = 0 To rows(0).ItemArray.Length - 1
            [out](i) = rows(0).ItemArray(i).ToString
        Next
        Return [out]
    End Function

    ''' <summary>
    ''' Six columns, with only the first typed Short.
    ''' </summary>
    Private Sub Create_Local_Database_DataTable()
        If Local_DataBase_DataTable IsNot Nothing Then
            Local_DataBase_DataTable.Dispose()
        End If

        Local_DataBase_DataTable = New DataTable

        Local_DataBase_DataTable.Columns.Add(AGStr21, GetType(Short))
        Local_DataBase_DataTable.Columns.Add(AGStr16, GetType(String))
        Local_DataBase_DataTable.Columns.Add(AGStr17, GetType(String))
        Local_DataBase_DataTable.Columns.Add(AGStr18, GetType(String))
        Local_DataBase_DataTable.Columns.Add(AGStr19, GetType(String))
        Local_DataBase_DataTable.Columns.Add(AGStr20, GetType(String))
    End Sub


#End Region

#Region "Remote DataBase Table"

    ''' <summary>
    ''' Uses the same connection suffix AGStr13 as the local reader, so both open the same
    ''' connection string and differ only in the query AGStr22.
    ''' </summary>
    Private Function Read_Remote_Database_Data_From_DB() As DataTable
        Dim res As DataTable
        Dim Connection_String As String
        Dim SqLite_Con As SQLite.SQLiteConnection
        Dim Data_Set As DataSet
        Dim Data_Adapter As SQLite.SQLiteDataAdapter
        Dim Query As String
        Dim State As Boolean
        Dim Columns_Count As Integer

        res = New DataTable
        Connection_String = AGStr + Settings_Path + AGStr13
        SqLite_Con = New SQLite.SQLiteConnection(Connection_String)
        Try
            SqLite_Con.Open()
        Catch ex As Exception
        End Try

        State = SqLite_Con.State = ConnectionState.Open
        If State Then
            Query = AGStr22
            Data_Set = New DataSet
            Data_Adapter = New SQLite.SQLiteDataAdapter
            Data_Adapter.SelectCommand = New SQLite.SQLiteCommand(Query, SqLite_Con)
            Fill_Or_Dispose(Data_Adapter, Data_Set, SqLite_Con)
            ' The first filled table is returned as is, or the initial empty DataTable stays in
            ' place if the connection never opened.
            res = Data_Set.Tables(0)
            Columns_Count = Data_Set.Tables(0).Columns.Count

            Data_Adapter.SelectCommand.Dispose()
            Data_Adapter.Dispose()
            Data_Set.Dispose()
        End If

        Try
            SqLite_Con.Close()
            SqLite_Con.Dispose()
        Catch ex As Exception
        End Try
        Return res
    End Function


#End Region

#End Region


End Class
