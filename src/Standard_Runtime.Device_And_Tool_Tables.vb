' Loads the Device and Tool tables and a per-tool Hotspot lookup from the SQLite settings
' database, and searches tables already loaded in memory for tool rows and tool names. Each
' database reader opens its own connection built from Settings_Path and Settings_DB and ignores
' any error on open. It queries only when the connection is actually open, so a failed open gives
' an empty table or False. Results come from the first table of a DataSet filled through
' Fill_Or_Dispose. The command, adapter and DataSet are then disposed and the connection is
' closed.
Imports System.Data
Imports System.Data.SQLite
Imports System.Data.Common
Imports TELVIRIX_Logger
Imports MyHotspot
Imports System.Security.Cryptography
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Database"
    ' Reads the Code's, devices and commands that are stored in the DB. The devices are stored together with its Descriptions.
    ''' <summary>
    ''' Read Codes, devices and commands from the DB.
    ''' </summary>
    Private Function Read_Device_Data_From_DB() As DataTable
        ' Data starts as an empty table, so callers get zero rows rather than Nothing when the
        ' connection cannot be opened.
        Dim Data As New DataTable
        Dim connectionString As String = "Data Source=" & Settings_Path & Settings_DB
        Dim connect As New SQLiteConnection(connectionString)

        Dim _Query As String
        Dim _SQLDataAdapter As SQLiteDataAdapter
        Dim _DataSet As DataSet
        Dim Open As Boolean

        ' An exception on open is swallowed; the State check below decides whether any query runs.
        Try
            connect.Open()
        Catch ex As Exception
        End Try

        Open = connect.State = ConnectionState.Open

        If Open Then
            _Query = "SELECT * FROM Device"
            _DataSet = New DataSet
            _SQLDataAdapter = New SQLiteDataAdapter

            _SQLDataAdapter.SelectCommand = New SQLiteCommand(_Query, connect)
            Fill_Or_Dispose(_SQLDataAdapter, _DataSet, connect)

            ' Tables(0) is the single result table of the SELECT, with the Device columns in
            ' database order.
            Data = _DataSet.Tables(0)

            _SQLDataAdapter.SelectCommand.Dispose()
            _SQLDataAdapter.Dispose()

            _DataSet.Dispose()
        End If

        ' Close and Dispose run whether or not the open succeeded, and any error they raise is
        ' ignored.
        Try
            connect.Close()
            connect.Dispose()
        Catch ex As Exception
        End Try

        Return Data
    End Function

    Private Sub Create_Device_DataTable()
        Dim CreateTable As Boolean

        ' When a table already exists it is disposed before being replaced, so the field always
        ' ends as a fresh table with only the three columns and no rows.
        CreateTable = Not Device_DataTable Is Nothing
        'Datatable Iniziliaition for DB Write
        If CreateTable Then
            Device_DataTable.Dispose()
        End If
        Device_DataTable = New DataTable
        ' The Device columns of docs/DATA_LAYOUT.md 2.4.
        Device_DataTable.Columns.Add("Device_ID", GetType(Integer))
        Device_DataTable.Columns.Add("Device_Type", GetType(Integer))
        Device_DataTable.Columns.Add("Device_Name", GetType(String))

    End Sub


#End Region


    ''' <summary>
    ''' Follows the same open, fill and dispose steps as Read_Device_Data_From_DB but reads the Tool
    ''' table, returning an empty table when the connection does not open.
    ''' </summary>
    Private Function Read_Tool_Data_From_DB() As DataTable
        Dim Data As New DataTable
        Dim connectionString As String = "Data Source=" & Settings_Path & Settings_DB
        Dim connect As New SQLiteConnection(connectionString)

        Dim Open As Boolean
        Dim _SQLDataAdapter As SQLiteDataAdapter
        Dim _DataSet As DataSet
        Dim _Query As String

        Try
            connect.Open()
        Catch ex As Exception
        End Try

        Open = connect.State = ConnectionState.Open

        If Open Then
            _Query = "SELECT * FROM Tool"
            _DataSet = New DataSet
            _SQLDataAdapter = New SQLiteDataAdapter

            _SQLDataAdapter.SelectCommand = New SQLiteCommand(_Query, connect)
            Fill_Or_Dispose(_SQLDataAdapter, _DataSet, connect)

            Data = _DataSet.Tables(0)

            _SQLDataAdapter.SelectCommand.Dispose()
            _SQLDataAdapter.Dispose()

            _DataSet.Dispose()
        End If

        Try
            connect.Close()
            connect.Dispose()
        Catch ex As Exception
        End Try

        Return Data


    End Function


    Private Function Read_Tool_Data_From_DT(table As DataTable, Name As String) As String()
        Dim _Values() As String
        Dim Rows() As DataRow
        Dim QuotePresent As Boolean
        Dim Singletool As Boolean

        ' A quote would end the string literal in the Select filter, so apostrophes become colons;
        ' a name like A'B is searched as A:B and matches only a row stored with the colon.
        QuotePresent = Name.Contains("'")
        If QuotePresent Then
            Name = Name.Replace("'", ":")
        End If
        Rows = table.Select("Tool_Name = '" & Name & "'")

        ' Only an exact single match counts: zero rows, or duplicates such as two rows named X,
        ' both give the one-element result "No Data Present".
        Singletool = Rows.Length = 1

        If Singletool Then

            ReDim _Values(Rows(0).ItemArray.Length - 1)

            ' Each field is converted with ToString in column order, so a DBNull field becomes an
            ' empty string.
            For i = 0 To Rows(0).ItemArray.Length - 1 Step 1
                _Values(i) = Rows(0).ItemArray(i).ToString
            Next

        Else
            ReDim _Values(0)
            _Values(0) = "No Data Present"
        End If

        Return _Values


    End Function

    Private Function Read_Tool_Name_From_DT(table As DataTable) As String()
        Dim Values() As String
        Dim Rows() As DataRow
        Dim RowPresent As Boolean
        Dim RowsCountCol As Integer

        ' The tools are the devices of type 0 (docs/DATA_LAYOUT.md 2.4). When there is none, the
        ' result is a single empty entry, which Initial reads as no tool.
        Rows = table.Select("Device_Type = 0")
        RowPresent = Rows.Length > 0

        If RowPresent Then
            ReDim Values(Rows.Length - 1)
        Else
            ReDim Values(0)
            Values(0) = ""
            Return Values
        End If

        RowsCountCol = Rows.Length - 1

        ' Names come out in the order Select returns the matching rows; for example, three type-0
        ' devices give a three-element array.
        For i As Integer = 0 To RowsCountCol

            Values(i) = Rows(i)("Device_Name").ToString
        Next

        Return Values

    End Function
    'Controlla se nella Tabella tool è segnato come già lavorato
    Private Function Read_Tool_Work_From_DB(Name As String) As Boolean
        ' Starts False, so both a failed open and a name with no hotspot report the tool as not in
        ' work.
        Dim _Work As Boolean
        _Work = False
        Dim connectionString As String = "Data Source=" & Settings_Path & Settings_DB
        Dim connect As New SQLiteConnection(connectionString)

        Dim _Query As String
        Dim _SQLDataAdapter As SQLiteDataAdapter
        Dim _DataSet As DataSet
        Dim Open As Boolean
        Dim rowcount As Integer
        Dim Exists As Boolean

        Try
            connect.Open()
        Catch ex As Exception
        End Try

        Open = connect.State = ConnectionState.Open
        If Open Then
            ' The tool work table is written by nobody; a tool is in work when a hotspot names it
            ' (docs/DATA_LAYOUT.md 2.4). The value is bound as a parameter, so quotes in it need
            ' no replacing.
            _Query = "SELECT * FROM Hotspot WHERE Hotspot_Tool_Name = @Name"
            _DataSet = New DataSet
            _SQLDataAdapter = New SQLiteDataAdapter
            _SQLDataAdapter.SelectCommand = New SQLiteCommand(_Query, connect)
            _SQLDataAdapter.SelectCommand.Parameters.AddWithValue("@Name", Name)
            Fill_Or_Dispose(_SQLDataAdapter, _DataSet, connect)

            ' Any number of matching hotspot rows above zero marks the tool as in work.
            rowcount = _DataSet.Tables(0).Rows.Count

            Exists = rowcount > 0


            If Exists Then
                _Work = True
            Else
                _Work = False
            End If

            _SQLDataAdapter.SelectCommand.Dispose()
            _SQLDataAdapter.Dispose()
            _DataSet.Dispose()

        Else
            _Work = False
        End If

        Try
            connect.Close()
            connect.Dispose()
        Catch ex As Exception

        End Try

        Return _Work
    End Function


End Class
