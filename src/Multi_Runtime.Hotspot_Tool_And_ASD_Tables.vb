' Reads settings from the SQLite Settings.db file under Settings_Path, and builds the empty
' in-memory tables that the Tool_DataTable and ASD_DataTable fields hold. The three database
' readers follow one sequence. Each opens its own connection and ignores an open failure. It
' checks the connection state to decide whether to query at all, then closes and disposes the
' connection before returning. The two _DT functions search a DataTable that is already in memory,
' not the database, and both return the single string "Value Not Available" when nothing usable is
' found.
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Hotspot Tools Settings"

#Region "Read From DB"
    ''' <summary>
    ''' Returns True only when at least one Hotspot row names this tool; a database that
    ''' cannot be opened also gives False.
    ''' </summary>
    Private Function Read_Hotspot_Tool_Work_From_DB(Name As String) As Boolean
        Dim ret As Boolean = False
        Dim TELVIRIX_Lite_database As String
        Dim dataSet As DataSet
        Dim dataAdapter As SQLite.SQLiteDataAdapter
        Dim rowCount As Integer
        Dim resultExists As Boolean
        Dim SQLite_Com As String
        Dim Barcode_Connection As SQLite.SQLiteConnection
        Dim InTrans As Boolean
        ' A tool works when a hotspot (Settings.db Hotspot) names it.
        TELVIRIX_Lite_database = "Data Source  = " & Settings_Path & "\Settings.db"
        ' An Open failure, such as a missing folder or a locked file, is swallowed here, so the
        ' state test below decides the result instead of an exception.
        Barcode_Connection = New SQLite.SQLiteConnection(TELVIRIX_Lite_database)
        Try
            Barcode_Connection.Open()
        Catch openException As Exception
        End Try

        InTrans = (Barcode_Connection.State = ConnectionState.Open)

        If (InTrans) Then
            SQLite_Com = "SELECT * FROM Hotspot WHERE Hotspot_Tool_Name = @Name"
            dataSet = New DataSet()
            dataAdapter = New SQLite.SQLiteDataAdapter()
            dataAdapter.SelectCommand = New SQLite.SQLiteCommand(SQLite_Com, Barcode_Connection)
            ' The name is bound as a parameter, so quotes in it are compared literally and do not
            ' end the SQL string.
            dataAdapter.SelectCommand.Parameters.AddWithValue("@Name", Name)
            Try
                dataAdapter.Fill(dataSet)
                ' Only the row count matters: two Hotspot rows naming the same tool still give
                ' True.
                rowCount = dataSet.Tables(0).Rows.Count()
                resultExists = (rowCount > 0)
                If (resultExists) Then
                    ret = True
                Else
                    ret = False
                End If
            Catch ex As Exception
                ' A query that fails, e.g. without the Hotspot table, reads as no record.
                ret = False
            Finally
                ' Finally releases the command, adapter and DataSet whether the fill succeeded or
                ' threw.
                dataAdapter.SelectCommand.Dispose()
                dataAdapter.Dispose()
                dataSet.Dispose()
            End Try
        Else
            ret = False
        End If

        ' Closing runs on both paths, including after a failed Open; errors from Close or Dispose
        ' are ignored and cannot change ret.
        Try
            Barcode_Connection.Close()
            Barcode_Connection.Dispose()
        Catch closeException As Exception
        End Try
        Return ret
    End Function
#End Region

#Region "Create Data Table"
    ''' <summary>
    ''' Disposes any previous Tool_DataTable and replaces it with an empty table of eleven fixed
    ''' columns, so any rows it held are gone.
    ''' </summary>
    Private Sub Create_Tool_DataTable()
        If Tool_DataTable IsNot Nothing Then
            Tool_DataTable.Dispose()
        End If
        Tool_DataTable = New DataTable
        With Tool_DataTable
            .Columns.Add("Name", GetType(String))
            .Columns.Add("Settings", GetType(Int16))
            .Columns.Add("Type", GetType(String))
            .Columns.Add("Work_ID", GetType(String))
            .Columns.Add("Part", GetType(String))
            .Columns.Add("ASDData", GetType(Int16))
            .Columns.Add("Setting_Version", GetType(Int16))
            .Columns.Add("Column8", GetType(Int16))
            .Columns.Add("Column9", GetType(String))
            .Columns.Add("Column10", GetType(String))
            .Columns.Add("Column11", GetType(String))
        End With
    End Sub
#End Region

#Region "Read ASD Data from DB and Datatable"
    Private Function Read_ASD_Data_From_DB() As DataTable
        Dim barcodeTable As DataTable
        Dim Barcode_Connection As SQLite.SQLiteConnection
        Dim InTrans As Boolean
        Dim SQLite_Com As String
        Dim dataAdapter As SQLite.SQLiteDataAdapter
        Dim dataSet As DataSet
        Dim TELVIRIX_Lite_database As String
        ' Starts as an empty table with no columns, which is what the caller gets back when the
        ' database cannot be opened.
        barcodeTable = New DataTable
        TELVIRIX_Lite_database = "Data Source  = " & Settings_Path & "\Settings.db"
        Barcode_Connection = New SQLite.SQLiteConnection(TELVIRIX_Lite_database)

        Try
            Barcode_Connection.Open()
        Catch Err As Exception
        End Try

        InTrans = (Barcode_Connection.State = ConnectionState.Open)

        If (InTrans) Then
            SQLite_Com = "SELECT * FROM ASD"
            dataSet = New DataSet()
            dataAdapter = New SQLite.SQLiteDataAdapter()
            dataAdapter.SelectCommand = New SQLite.SQLiteCommand(SQLite_Com, Barcode_Connection)
            ' The first table of the filled DataSet becomes the result, with whatever columns the
            ' ASD table has.
            Fill_Or_Dispose(dataAdapter, dataSet, Barcode_Connection)
            barcodeTable = dataSet.Tables(0)
            dataAdapter.SelectCommand.Dispose()
            dataAdapter.Dispose()
            dataSet.Dispose()
        End If
        ' The connection is closed before returning, so later reads of the returned table do not
        ' reach the database.
        Try
            Barcode_Connection.Close()
            Barcode_Connection.Dispose()
        Catch err As Exception
        End Try
        Return barcodeTable
    End Function

    ''' <summary>
    ''' Returns every field of the one row whose Name contains the given text, each converted with
    ''' ToString. For example, "Temp" against rows "Temp1" and "Temp2" matches two rows and yields
    ''' the single item "Value Not Available", as does no match.
    ''' </summary>
    Private Function Read_ASD_Data_From_DT(table As DataTable, Name As String) As String()
        Dim dataRows() As DataRow
        Dim Value_array() As String
        Dim Val_Length As Integer
        Dim Index As Integer
        ' Any "*'" sequence in the name is replaced with "#" before the name goes inside the
        ' quoted LIKE pattern.
        If (Name.Contains("*'")) Then
            Name = Name.Replace("*'", "#")
        End If
        ' The name is wrapped in * wildcards, so any Name containing it matches, not only an exact
        ' one.
        dataRows = table.Select("Name LIKE '*" + Name + "*'")
        If (dataRows.Length = 1) Then
            ' The array is sized from the row's column count, so its order follows the table's
            ' columns.
            ReDim Value_array(dataRows(0).ItemArray.Length() - 1)
        Else
            ReDim Value_array(0)
            Value_array(0) = "Value Not Available"
            Return Value_array
        End If
        Val_Length = dataRows(0).ItemArray.Length() - 1
        For Index = 0 To Val_Length
            Value_array(Index) = dataRows(0).ItemArray(Index).ToString()
        Next
        Return Value_array
    End Function

    ''' <summary>
    ''' Lists the first-column value of every row, in the order Select returns them; an empty table
    ''' yields only "Value Not Available".
    ''' </summary>
    Private Function Read_ASD_Name_From_DT(table As DataTable) As String()
        Dim Value_array() As String
        Dim dataRows() As DataRow
        Dim Index As Integer
        Dim Val_Length As Integer
        dataRows = table.Select()
        If (dataRows.Length > 0) Then
            ReDim Value_array(dataRows.Length() - 1)
        Else
            ReDim Value_array(0)
            Value_array(0) = "Value Not Available"
            Return Value_array
        End If
        Val_Length = dataRows.Length() - 1
        For Index = 0 To Val_Length
            Value_array(Index) = dataRows(Index).ItemArray(0).ToString()
        Next
        Return Value_array
    End Function
#End Region

#Region "Create ASD Data Table"
    ''' <summary>
    ''' Uses the same replace-then-rebuild pattern as Create_Tool_DataTable, with the three columns
    ''' Name, Index and Val.
    ''' </summary>
    Private Sub Create_ASD_DataTable()
        If ASD_DataTable IsNot Nothing Then
            ASD_DataTable.Dispose()
        End If
        ASD_DataTable = New DataTable
        With ASD_DataTable
            .Columns.Add("Name", GetType(String))
            .Columns.Add("Index", GetType(Int16))
            .Columns.Add("Val", GetType(String))
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Repeats the open, query and close sequence of Read_ASD_Data_From_DB against the
    ''' Barcode_Scanner table; a database that cannot be opened gives an empty table with no
    ''' columns.
    ''' </summary>
    Private Function Read_Barcode_Scanner_Data_From_DB() As DataTable
        Dim barcodeTable As DataTable
        Dim Barcode_Connection As SQLite.SQLiteConnection
        Dim InTrans As Boolean
        Dim SQLite_Com As String
        Dim dataAdapter As SQLite.SQLiteDataAdapter
        Dim dataSet As DataSet
        Dim TELVIRIX_Lite_database As String
        barcodeTable = New DataTable
        TELVIRIX_Lite_database = "Data Source  = " & Settings_Path & "\Settings.db"
        Barcode_Connection = New SQLite.SQLiteConnection(TELVIRIX_Lite_database)

        Try
            Barcode_Connection.Open()
        Catch Err As Exception
        End Try

        InTrans = (Barcode_Connection.State = ConnectionState.Open)

        If (InTrans) Then
            SQLite_Com = "SELECT * FROM Barcode_Scanner"
            dataSet = New DataSet()
            dataAdapter = New SQLite.SQLiteDataAdapter()
            dataAdapter.SelectCommand = New SQLite.SQLiteCommand(SQLite_Com, Barcode_Connection)
            Fill_Or_Dispose(dataAdapter, dataSet, Barcode_Connection)
            barcodeTable = dataSet.Tables(0)
            dataAdapter.SelectCommand.Dispose()
            dataAdapter.Dispose()
            dataSet.Dispose()
        End If
        Try
            Barcode_Connection.Close()
            Barcode_Connection.Dispose()
        Catch closeException As Exception
        End Try
        Return barcodeTable
    End Function
#End Region

End Class
