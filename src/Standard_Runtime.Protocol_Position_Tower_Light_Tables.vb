' Loads the Position_Module and Tower_Light tables from the SQLite settings database into
' DataTables. It also builds empty in-memory tables for protocol and position modules and looks up
' single rows by name as string arrays. Each _From_DB function opens its own connection, copies
' the whole table through a data adapter and closes the connection again, so no connection is kept
' between calls. The _From_DT lookups filter a given table on its Name column and turn exactly one
' matching row into an array of its cell texts, in column order. Any other result gives a
' one-element marker array: "Module Not Found" for protocol and position modules, and an empty
' string for tower lights.
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    Private Function Read_Protocol_Module_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim foundRows() As DataRow
        Dim ReturnStringArray As String()
        Dim count As Integer
        Dim indexer As Integer

        ' Single quotes are doubled so the name stays inside the quoted literal of the Select
        ' filter; for example A'1 becomes the filter Name = 'A''1'.
        If Name.Contains("'") Then Name = Name.Replace("'", "''")

        foundRows = table.Select("Name = '" & Name & "'")

        ' Only a single match is accepted, so zero matches and duplicate names both fall through
        ' to the marker result.
        If foundRows.Length = 1 Then
            ' The array has one slot per column, so its order follows the table's column order,
            ' and ToString turns DBNull cells into empty strings.
            ReDim ReturnStringArray(0 To foundRows(0).ItemArray.Length - 1)

            count = foundRows(0).ItemArray.Length - 1

            For indexer = 0 To count
                ReturnStringArray(indexer) = foundRows(0).ItemArray(indexer).ToString
            Next
        Else
            ReDim ReturnStringArray(0)
            ReturnStringArray(0) = "Module Not Found"

        End If
        Return ReturnStringArray
    End Function
    Private Sub Create_Protocol_Module_DataTable()
        Dim HasDataTable As Boolean

        HasDataTable = Protocol_Module_DataTable IsNot Nothing
        ' Any earlier table is disposed and replaced, so references taken before this call no
        ' longer match the field.
        If HasDataTable Then Protocol_Module_DataTable.Dispose()
        Protocol_Module_DataTable = New DataTable()
        ' All four columns are typed String, unlike the position module table, which keeps Type
        ' and the counts as Integer.
        Protocol_Module_DataTable.Columns.Add("Name", GetType(String))
        Protocol_Module_DataTable.Columns.Add("Type", GetType(String))
        Protocol_Module_DataTable.Columns.Add("Communication_Parameter", GetType(String))
        Protocol_Module_DataTable.Columns.Add("Properties", GetType(String))
    End Sub
    Private Function Read_Position_Module_Data_From_DB() As DataTable
        Dim dbconnectionstr As String
        Dim conn As SQLiteConnection
        Dim Query As String
        Dim ds As DataSet
        Dim dt As DataTable
        Dim adapter As SQLiteDataAdapter
        Dim HasDataTable As Boolean

        ' dt starts as an empty table, so a database that cannot be opened yields an empty,
        ' column-less table rather than Nothing.
        dt = New DataTable()
        ' The settings file follows the connection start of the settings.
        dbconnectionstr = My.Settings.Open_Connection & Settings_Path & Settings_DB
        conn = New SQLiteConnection(dbconnectionstr)
        ' An open failure is swallowed here, and the State check below decides whether any query
        ' runs.
        Try
            conn.Open()
        Catch ex As Exception
        End Try

        HasDataTable = conn.State = ConnectionState.Open

        If HasDataTable Then
            Query = "SELECT * FROM Position_Module"

            ds = New DataSet()
            adapter = New SQLiteDataAdapter()
            adapter.SelectCommand = New SQLiteCommand(Query, conn)
            Fill_Or_Dispose(adapter, ds, conn)
            ' The first table filled into the DataSet is the one returned, and dt keeps its own
            ' reference to it.
            dt = ds.Tables(0)

            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            ds.Dispose()
        End If

        ' Close and disposal errors are ignored, so a table that has already been read is still
        ' returned.
        Try
            conn.Close()
            Call Dispose_SQL_Connection(conn)
        Catch ex As Exception
        End Try

        Return dt
    End Function
    Private Function Read_Position_Module_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim foundRows() As DataRow
        Dim ReturnStringArray As String()
        Dim count As Integer
        Dim indexer As Integer

        If Name.Contains("'") Then Name = Name.Replace("'", "''")

        foundRows = table.Select("Name = '" & Name & "'")

        ' This uses the same one-match rule as the protocol lookup, and a miss returns the marker
        ' "Module Not Found".
        If foundRows.Length = 1 Then
            ReDim ReturnStringArray(0 To foundRows(0).ItemArray.Length - 1)

            count = foundRows(0).ItemArray.Length - 1

            For indexer = 0 To count
                ReturnStringArray(indexer) = foundRows(0).ItemArray(indexer).ToString
            Next
        Else
            ReDim ReturnStringArray(0)
            ReturnStringArray(0) = "Module Not Found"

        End If
        Return ReturnStringArray
    End Function
    ''' <summary>
    ''' Collects the first column of every row, which is Name in the layout built by
    ''' Create_Position_Module_DataTable; rows named A and B give {"A", "B"}.
    ''' </summary>
    Private Function Read_Position_Module_Name_From_DT(ByVal table As DataTable) As String()
        Dim foundRows() As DataRow
        Dim Found_Module As Boolean
        Dim ReturnStringArray As String()
        Dim count As Integer
        Dim indexer As Integer

        ' Select with no filter returns every row in table order.
        foundRows = table.Select()
        ' An empty table returns a single empty entry, which Initial reads as no module.
        Found_Module = foundRows.Length > 0
        If Found_Module Then
            ReDim ReturnStringArray(0 To foundRows.Length - 1)

            count = (foundRows.Length) - 1

            For indexer = 0 To count
                ReturnStringArray(indexer) = foundRows(indexer).ItemArray(0).ToString
            Next
        Else
            ReDim ReturnStringArray(0)
            ReturnStringArray(0) = ""

        End If
        Return ReturnStringArray
    End Function
    Private Sub Create_Position_Module_DataTable()
        Dim HasDataTable As Boolean

        HasDataTable = Position_Module_DataTable IsNot Nothing
        If HasDataTable Then Position_Module_DataTable.Dispose()
        Position_Module_DataTable = New DataTable()

        ' The Position_Module columns of docs/DATA_LAYOUT.md 2.4, in the order Initial reads them.
        Position_Module_DataTable.Columns.Add("Name", GetType(String))
        ' Type, Sensor_Count and Display_Sensor_Data are Integer columns, so rows added to them
        ' must hold numbers or DBNull.
        Position_Module_DataTable.Columns.Add("Type", GetType(Integer))
        Position_Module_DataTable.Columns.Add("Communication_Parameter", GetType(String))
        Position_Module_DataTable.Columns.Add("Sensor_Count", GetType(Integer))
        Position_Module_DataTable.Columns.Add("Display_Sensor_Data", GetType(Integer))
        Position_Module_DataTable.Columns.Add("Properties", GetType(String))
        Position_Module_DataTable.Columns.Add("Zero_Data", GetType(String))

    End Sub
    Private Function Read_Tower_Light_Data_From_DB() As DataTable
        Dim dbconnectionstr As String
        Dim conn As SQLiteConnection
        Dim Query As String
        Dim ds As DataSet
        Dim dt As DataTable
        Dim adapter As SQLiteDataAdapter
        Dim HasDataTable As Boolean

        dt = New DataTable()
        ' This uses the same connection string as the position module read, so both tables come
        ' from one settings database file.
        dbconnectionstr = My.Settings.Open_Connection & Settings_Path & Settings_DB
        conn = New SQLiteConnection(dbconnectionstr)
        Try
            conn.Open()
        Catch ex As Exception
        End Try

        HasDataTable = conn.State = ConnectionState.Open

        If HasDataTable Then
            Query = "SELECT * FROM Tower_Light"

            ds = New DataSet()
            adapter = New SQLiteDataAdapter()
            adapter.SelectCommand = New SQLiteCommand(Query, conn)
            Fill_Or_Dispose(adapter, ds, conn)
            dt = ds.Tables(0)

            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            ds.Dispose()
        End If

        Try
            conn.Close()
            Call Dispose_SQL_Connection(conn)
        Catch ex As Exception
        End Try

        Return dt
    End Function
    Private Function Read_Tower_Light_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim foundRows() As DataRow
        Dim ReturnStringArray As String()
        Dim count As Integer
        Dim indexer As Integer

        If Name.Contains("'") Then Name = Name.Replace("'", "''")

        ' The quote doubling above keeps names that contain apostrophes from ending the filter
        ' literal early.
        foundRows = table.Select("Name = '" & Name & "'")

        ' No match or duplicates give a single empty entry, which Initial reads as no tower light.

        If foundRows.Length = 1 Then
            ReDim ReturnStringArray(0 To foundRows(0).ItemArray.Length - 1)

            count = foundRows(0).ItemArray.Length - 1

            For indexer = 0 To count

                ReturnStringArray(indexer) = foundRows(0).ItemArray(indexer).ToString
            Next

        Else
            ReDim ReturnStringArray(0)
            ReturnStringArray(0) = ""

        End If
        Return ReturnStringArray
    End Function

End Class
