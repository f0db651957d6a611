' Loads card reader and I/O box settings from a SQLite settings database into DataTables, builds
' empty tables for barcode scanner and card reader data, and looks up one device's row by name.
' Both DB readers open a connection, run SQL text taken from Resources and hand back the first
' table of the filled DataSet. The three From_DT lookups share one rule: spaces are removed from
' the device name, the table is filtered for "<name> -", and a single match is flattened into a
' string array. Any other match count gives a one-element array holding NumberDisplayName, so
' callers must tell that marker apart from a real row.
Imports TELVIRIX.APIs
Imports System.Data.SQLite

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Device Detail"
    ''' <summary>
    ''' Returns one string per column of the matching row, so the array length follows the table's
    ''' column count rather than a fixed layout.
    ''' </summary>
    Private Function Read_Barcode_Scanner_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Rows As DataRow()
        Dim Valid, Contain As Boolean
        Dim Data As String()
        Dim i, Length As Integer

        ' Every space is removed, not just leading or trailing ones. For example, "Scanner 1"
        ' becomes "Scanner1".
        Contain = Name.Contains(" ") = True
        If Contain Then
            Name = Name.Replace(" ", "")
        End If
        ' The pattern has no wildcard, so LIKE acts as an equality test on the Name column. With
        ' "Scanner1" the filter is Name like 'Scanner1 -', which matches only a row whose Name is
        ' exactly "Scanner1 -".
        Rows = table.Select("Name like '" & Name & " " & "-" & "'")

        ' Data is returned only when exactly one row matches. Zero or several matches both give
        ' the single-element NumberDisplayName marker.
        Valid = Rows.Length = 1
        If Valid Then
            ' ReDim sizes the array to the upper bound, which is one less than the column count,
            ' so it holds exactly one slot per column.
            ReDim Data(Rows(0).ItemArray.Length - 1)
            Length = Rows(0).ItemArray.Length - 1
            For i = 0 To Length
                ' ToString turns a DBNull cell into an empty string, so missing values come back
                ' as "" and never as Nothing.
                Data(i) = Rows(0).ItemArray(i).ToString
            Next
        Else
            ReDim Data(0)
            Data(0) = NumberDisplayName
        End If

        Return Data
    End Function
    ''' <summary>
    ''' Builds a fresh eight-column table with the same layout as Create_Card_Reader_DataTable. Log
    ''' is the only column that is not typed as String; it is a Short.
    ''' </summary>
    Private Sub Create_Barcode_Scanner_DataTable()
        Dim Valid As Boolean

        Valid = Barcode_Scanner_DataTable IsNot Nothing
        If Valid Then
            Erase_Memory(Barcode_Scanner_DataTable)
        End If
        ' The new instance replaces the field whether or not an old table existed, so any earlier
        ' rows are dropped.
        Barcode_Scanner_DataTable = New DataTable()
        Barcode_Scanner_DataTable.Columns.Add(Resources.Names, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(Resources.Values, GetType(String))
        Barcode_Scanner_DataTable.Columns.Add("Meta_Data", GetType(String))
        Barcode_Scanner_DataTable.Columns.Add("Edit", GetType(String))
        Barcode_Scanner_DataTable.Columns.Add("Show", GetType(String))
        Barcode_Scanner_DataTable.Columns.Add("UI", GetType(String))
        Barcode_Scanner_DataTable.Columns.Add("Log", GetType(Short))
        Barcode_Scanner_DataTable.Columns.Add("Description", GetType(String))

    End Sub
    Private Function Read_Card_Reader_Data_From_DB() As DataTable
        Dim table As New DataTable
        Dim sSQLCmd, S As String
        Dim ConDB As SQLiteConnection
        Dim Open As Boolean
        Dim oSQLAdapter As SQLiteDataAdapter
        Dim ds As DataSet

        ' Card reader and I/O box settings are both read from Settings.db under Settings_Path.
        S = "Data Source = " & Settings_Path & "\Settings.db; Version = 3;"
        ConDB = New SQLiteConnection(S)
        ' An open failure is swallowed here. The state check below decides whether to query, so an
        ' unreachable database gives an empty table with no columns instead of an exception.
        Try
            ConDB.Open()
        Catch ex As Exception
        End Try

        Open = ConDB.State = ConnectionState.Open
        If Open Then
            sSQLCmd = Resources.Card_Reader_Data
            ds = New DataSet()
            oSQLAdapter = New SQLiteDataAdapter()
            oSQLAdapter.SelectCommand = New SQLiteCommand(sSQLCmd, ConDB)

            ' Fill the DataTable.
            Fill_Or_Dispose(oSQLAdapter, ds, ConDB)
            ' Only the first result table is kept; any further tables from the SQL text are
            ' ignored.
            table = ds.Tables(0)

            ' The command and adapter are disposed before the connection is closed below, so they
            ' are released in the reverse order of creation.
            oSQLAdapter.SelectCommand.Dispose()
            oSQLAdapter.Dispose()
            Erase_Memory(ds)
        End If

        ' Close and Dispose run even when Open failed, and any error they raise is ignored so the
        ' method still returns.
        Try
            ConDB.Close()
            ConDB.Dispose()
        Catch ex As Exception
        End Try

        Return table
    End Function

    ''' <summary>
    ''' Same matching rule as the barcode scanner: an exact "&lt;name without spaces&gt; -" match on
    ''' a single row, otherwise NumberDisplayName.
    ''' </summary>
    Private Function Read_Card_Reader_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Rows As DataRow()
        Dim Valid, Contain As Boolean
        Dim Data As String()
        Dim i, Length As Integer

        Contain = Name.Contains(" ") = True
        If Contain Then
            Name = Name.Replace(" ", "")
        End If
        ' The filter is built the same way as in the barcode lookup, so "Reader 2" searches for a
        ' Name of exactly "Reader2 -".
        Rows = table.Select("Name like '" & Name & " " & "-" & "'")

        Valid = Rows.Length = 1
        If Valid Then
            ReDim Data(Rows(0).ItemArray.Length - 1)
            Length = Rows(0).ItemArray.Length - 1
            For i = 0 To Length
                Data(i) = Rows(0).ItemArray(i).ToString
            Next
        Else
            ReDim Data(0)
            Data(0) = NumberDisplayName
        End If

        Return Data
    End Function
    ''' <summary>
    ''' Each call discards the previous table, so rows added earlier to Card_Reader_DataTable do not
    ''' survive a rebuild.
    ''' </summary>
    Private Sub Create_Card_Reader_DataTable()
        Dim Valid As Boolean

        Valid = Card_Reader_DataTable IsNot Nothing
        If Valid Then
            Erase_Memory(Card_Reader_DataTable)
        End If
        Card_Reader_DataTable = New DataTable()
        Card_Reader_DataTable.Columns.Add(Resources.Names, GetType(String))
        Card_Reader_DataTable.Columns.Add(Resources.Values, GetType(String))
        Card_Reader_DataTable.Columns.Add("Meta_Data", GetType(String))
        Card_Reader_DataTable.Columns.Add("Edit", GetType(String))
        Card_Reader_DataTable.Columns.Add("Show", GetType(String))
        Card_Reader_DataTable.Columns.Add("UI", GetType(String))
        Card_Reader_DataTable.Columns.Add("Log", GetType(Short))
        Card_Reader_DataTable.Columns.Add("Description", GetType(String))

    End Sub
    ''' <summary>
    ''' Works like Read_Card_Reader_Data_From_DB and differs only in the SQL text taken from
    ''' Resources.IO_Box_Data.
    ''' </summary>
    Private Function Read_IO_Box_Data_From_DB() As DataTable
        Dim table As New DataTable
        Dim sSQLCmd, S As String
        Dim ConDB As SQLiteConnection
        Dim Open As Boolean
        Dim oSQLAdapter As SQLiteDataAdapter
        Dim ds As DataSet

        S = "Data Source = " & Settings_Path & "\Settings.db; Version = 3;"
        ConDB = New SQLiteConnection(S)
        Try
            ConDB.Open()
        Catch ex As Exception
        End Try

        ' When the connection is closed, the initial empty DataTable is what the method returns.
        Open = ConDB.State = ConnectionState.Open
        If Open Then
            sSQLCmd = Resources.IO_Box_Data
            ds = New DataSet()
            oSQLAdapter = New SQLiteDataAdapter()
            oSQLAdapter.SelectCommand = New SQLiteCommand(sSQLCmd, ConDB)

            ' Fill the DataTable.
            Fill_Or_Dispose(oSQLAdapter, ds, ConDB)
            table = ds.Tables(0)

            oSQLAdapter.SelectCommand.Dispose()
            oSQLAdapter.Dispose()
            Erase_Memory(ds)
        End If

        Try
            ConDB.Close()
            ConDB.Dispose()
        Catch ex As Exception
        End Try

        Return table
    End Function

    ''' <summary>
    ''' Uses the same match rule as the other lookups. If two rows share the name "Box1 -", the
    ''' result is the NumberDisplayName marker, just as it is when no row matches.
    ''' </summary>
    Private Function Read_IO_Box_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Rows As DataRow()
        Dim Valid, Contain As Boolean
        Dim Data As String()
        Dim i, Length As Integer

        Contain = Name.Contains(" ") = True
        If Contain Then
            Name = Name.Replace(" ", "")
        End If
        Rows = table.Select("Name like '" & Name & " " & "-" & "'")

        Valid = Rows.Length = 1
        If Valid Then
            ReDim Data(Rows(0).ItemArray.Length - 1)
            Length = Rows(0).ItemArray.Length - 1
            For i = 0 To Length
                Data(i) = Rows(0).ItemArray(i).ToString
            Next
        Else
            ReDim Data(0)
            Data(0) = NumberDisplayName
        End If

        Return Data
    End Function

#End Region

End Class
