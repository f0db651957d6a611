' Reads tool, hotspot, barcode scanner and card reader settings from the SQLite settings database,
' and builds the empty in-memory tables that hold tool and scanner data. Each database reader
' opens its own connection from the resource data-source text plus Settings_Path, ignores a failed
' Open, and runs its query only if the connection state is Open. It then releases the command,
' adapter and data set, and closes the connection whatever happened.
' Read_Barcode_Scanner_Data_From_DT works on the table that Read_Barcode_Scanner_Data_From_DB
' returns, turning the row for one tool into a string array. The Create_ methods replace the
' form's shared DataTable fields, disposing any earlier instance first.
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True when at least one Hotspot row names this tool. If the connection does not open
    ''' or the query fails, it returns False instead of throwing.
    ''' </summary>
    Private Function Read_Hotspot_Tool_Work_From_DB(ByVal Name As String) As Boolean
        Dim Result As Boolean = False
        Dim sql_Connection As SQLiteConnection

        Dim sql_Connection_String As String = My.Resources.Data_Source & Settings_Path & My.Resources.DB_File_Name
        sql_Connection = New SQLiteConnection(sql_Connection_String)
        Try
            ' An error from Open is ignored here; the State check below decides whether any query
            ' runs.
            sql_Connection.Open()
        Catch ex As Exception
        End Try
        Dim b_IsConnOpen As Boolean = (sql_Connection.State = ConnectionState.Open)
        If b_IsConnOpen Then
            Dim DB_DataSet As DataSet
            Dim DB_DataAdapter As SQLiteDataAdapter
            Dim SqlCommandString As String
            Dim SqlCommand As SQLiteCommand

            ' The hotspot work table is written by nobody; the hotspots name their tool
            ' (docs/DATA_LAYOUT.md 2.4). The name is bound as a parameter.
            SqlCommandString = "SELECT * FROM Hotspot WHERE Hotspot_Tool_Name = @Name"

            DB_DataSet = New DataSet()
            DB_DataAdapter = New SQLiteDataAdapter()

            SqlCommand = New SQLiteCommand(SqlCommandString, sql_Connection)
            ' Because the name is bound, a tool name with a quote, e.g. A'B, is matched literally
            ' and does not change the SQL text.
            SqlCommand.Parameters.AddWithValue("@Name", Name)
            DB_DataAdapter.SelectCommand = SqlCommand
            Try
                DB_DataAdapter.Fill(DB_DataSet)

                ' A SELECT that returns no rows still fills Tables(0) with a schema, so an unknown
                ' name gives a row count of 0, not an index error.
                Dim rowCount As Integer = DB_DataSet.Tables(0).Rows.Count

                Dim Has_Record As Boolean = (rowCount > 0)

                If Has_Record Then
                    Result = True
                Else
                    Result = False
                End If
            Catch ex As Exception
                ' A query that fails, e.g. without the Hotspot table, reads as no record.
                Result = False
            Finally
                ' This Finally runs after success and failure alike, so the command, adapter and
                ' data set are released before the connection is closed below.
                DB_DataAdapter.SelectCommand.Dispose()
                DB_DataAdapter.Dispose()
                DB_DataSet.Dispose()
            End Try
        Else
            Result = False
        End If

        ' Close and Dispose are tried whether or not Open succeeded. Any error is discarded, so
        ' the Result already computed is still returned.
        Try
            sql_Connection.Close()
            sql_Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Replaces the shared Tool_DataTable with an empty table of eleven typed columns. The old
    ''' table is disposed first, so no caller should keep using a reference to it.
    ''' </summary>
    Private Sub Create_Tool_DataTable()
        Dim b_Tool_DataTable_Exists As Boolean = (Not Tool_DataTable Is Nothing)
        If b_Tool_DataTable_Exists Then Tool_DataTable.Dispose()
        Tool_DataTable = New DataTable()
        ' The Tool columns of docs/DATA_LAYOUT.md 2.4, in the order Initial reads them.
        Tool_DataTable.Columns.Add("Tool_Name", GetType(String))
        ' Tool_ID and the three mode columns are Integer. Text such as "12" converts when stored
        ' in them, but non-numeric text raises an error when a row is added.
        Tool_DataTable.Columns.Add("Tool_ID", GetType(Integer))
        Tool_DataTable.Columns.Add("Tool_Type", GetType(String))
        Tool_DataTable.Columns.Add("Tool_Serial", GetType(String))
        Tool_DataTable.Columns.Add("Tool_Communication_Parameter", GetType(String))
        Tool_DataTable.Columns.Add("Tool_Tightening_Mode", GetType(Integer))
        Tool_DataTable.Columns.Add("Tool_Torque_Curve_Mode", GetType(Integer))
        Tool_DataTable.Columns.Add("Tool_Enable_Mode", GetType(Integer))
        Tool_DataTable.Columns.Add("Tool_Starting_Conditions", GetType(String))
        Tool_DataTable.Columns.Add("Tool_Last_Tightening_ID", GetType(String))
        Tool_DataTable.Columns.Add("Tool_Inpos_Properties", GetType(String))

    End Sub

    ''' <summary>
    ''' Returns the barcode scanner work table read by the resource query. If the connection cannot
    ''' open, the result is a new DataTable with no columns and no rows.
    ''' </summary>
    Private Function Read_Barcode_Scanner_Data_From_DB() As DataTable
        Dim Result As New DataTable
        Dim SQL_String As String

        Dim sql_Connection_String As String = My.Resources.Data_Source & Settings_Path & My.Resources.DB_File_Name
        Dim sql_Connection As New SQLiteConnection(sql_Connection_String)
        Try
            sql_Connection.Open()
        Catch ex As Exception
        End Try
        Dim b_IsConnOpen As Boolean = (sql_Connection.State = ConnectionState.Open)
        If b_IsConnOpen Then
            SQL_String = My.Resources.SELECT_Barcode_Scanner_Output_Work_Table

            Dim DB_DataSet As New DataSet
            Dim DB_DataAdapter As SQLiteDataAdapter

            DB_DataAdapter = New SQLiteDataAdapter()

            Dim SqlCommand As New SQLiteCommand(SQL_String, sql_Connection)
            DB_DataAdapter.SelectCommand = SqlCommand
            Fill_Or_Dispose(DB_DataAdapter, DB_DataSet, sql_Connection)

            ' The table is taken out of the data set before the data set is disposed, and the
            ' table is what the caller receives.
            Result = DB_DataSet.Tables(0)

            DB_DataAdapter.SelectCommand.Dispose()
            DB_DataAdapter.Dispose()
            DB_DataSet.Dispose()
        End If

        Try
            sql_Connection.Close()
            sql_Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Looks up one tool's row in the given table, normally the one from
    ''' Read_Barcode_Scanner_Data_From_DB, and returns that row's values as strings in column order.
    ''' </summary>
    Private Function Read_Barcode_Scanner_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Result As String()

        Dim row_array As DataRow()
        Dim b_Is_only_One_Row As Boolean

        Dim Column_Count As Integer
        Dim Counter As Integer
        ' The filter built below appends the SELECT_by_Name text. A Name that already contains
        ' that text is first passed to DeleteRowData together with it and CR.
        If Name.Contains(My.Resources.SELECT_by_Name) Then
            Name = DeleteRowData(Name, My.Resources.SELECT_by_Name, My.Resources.CR)
        End If
        row_array = table.Select(My.Resources.Select_Name_Filter & Name & My.Resources.SELECT_by_Name)

        ' Settings are returned only when exactly one row matches; zero or several matches give a
        ' one-element empty array, which Initial reads as no scanner.
        b_Is_only_One_Row = (row_array.Length = 1)
        If b_Is_only_One_Row Then
            ' For a row with 11 columns, ReDim to index 10 gives 11 slots and the loop runs
            ' Counter from 0 to 10. A DBNull value becomes "" through ToString.
            ReDim Result(row_array(0).ItemArray.Length - 1)
            Column_Count = row_array(0).ItemArray.Length - 1
            For Counter = 0 To Column_Count Step 1
                Result(Counter) = row_array(0).ItemArray(Counter).ToString()
            Next
        Else
            ReDim Result(0)
            Result(0) = ""
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Rebuilds the shared Barcode_Scanner_DataTable with eleven columns named from resources,
    ''' disposing any earlier instance. Top_Index is Short; every other column, Barcode_Length
    ''' included, is String.
    ''' </summary>
    Private Sub Create_Barcode_Scanner_DataTable()

        Dim b_Barcode_Scanner_DataTable_Exists As Boolean = (Not Barcode_Scanner_DataTable Is Nothing)
        If b_Barcode_Scanner_DataTable_Exists Then Barcode_Scanner_DataTable.Dispose()
        Barcode_Scanner_DataTable = New DataTable()

        Barcode_Scanner_DataTable.Columns.Add(My.Resources.Tool_Name, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(My.Resources.Top_Index, GetType(Short))
        Barcode_Scanner_DataTable.Columns.Add(My.Resources.Parameter_Value, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(My.Resources.Parameter_Name, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(My.Resources.New_line_Char_Includes, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(My.Resources.Column_Name, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(My.Resources.Property_Name, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(My.Resources.Barcode_Prefix, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(My.Resources.Barcode_Suffix, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(My.Resources.Barcode_Length, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(My.Resources.Barcode_Comments, GetType(String))

    End Sub

    ''' <summary>
    ''' Follows the same open, query and dispose pattern as the barcode reader, but uses the
    ''' SELECT_Query resource. If the connection cannot open, the result is an empty DataTable.
    ''' </summary>
    Private Function Read_Card_Reader_Data_From_DB() As DataTable
        Dim Result As New DataTable

        Dim sql_Connection_String As String = My.Resources.Data_Source & Settings_Path & My.Resources.DB_File_Name
        Dim sql_Connection As New SQLiteConnection(sql_Connection_String)

        Try
            sql_Connection.Open()
        Catch ex As Exception
        End Try
        Dim b_IsConnOpen As Boolean = (sql_Connection.State = ConnectionState.Open)

        If b_IsConnOpen Then
            Dim DB_DataSet As DataSet
            Dim DB_DataAdapter As SQLiteDataAdapter
            Dim SqlCommandString As String
            Dim SqlCommand As SQLiteCommand

            SqlCommandString = My.Resources.SELECT_Query
            DB_DataSet = New DataSet()

            DB_DataAdapter = New SQLiteDataAdapter()
            SqlCommand = New SQLiteCommand(SqlCommandString, sql_Connection)
            DB_DataAdapter.SelectCommand = SqlCommand
            Fill_Or_Dispose(DB_DataAdapter, DB_DataSet, sql_Connection)

            ' Only the first result table is returned, so any further result sets from the query
            ' are ignored.
            Result = DB_DataSet.Tables(0)
            DB_DataAdapter.SelectCommand.Dispose()
            DB_DataAdapter.Dispose()
            DB_DataSet.Dispose()
        End If

        ' As in the other readers, errors from Close and Dispose are discarded so the table is
        ' still returned.
        Try
            sql_Connection.Close()
            sql_Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Result
    End Function

End Class
