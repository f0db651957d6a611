' Reads the settings SQLite database found through Settings_Path and Settings_DB, for the runtime
' form's vision and audio setup. Two checks query the Hotspot table by tool name and report
' whether any matching row exists. One reader loads the whole Audio table into a DataTable, which
' two helpers then search in memory by name or list by first column. Every reader opens its own
' connection, swallows open errors, tests the connection state and jumps to a shared close step,
' so a missing database gives False or an empty table rather than an exception. Two builders reset
' the Vision_DataTable and Audio_DataTable fields to empty three-column tables.
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports TELVIRIX_Logger.TELVIRIXLogger
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports TELVIRIX.Standard.Vision_Inspection
Imports DevExpress.XtraPrinting
Imports InTheHand.Net.Sockets
Imports System.IO.Ports
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Settings Database"

    'Audio Database

    'Vision Database

#End Region

#Region "Read Audio Work from DB"

    ''' <summary>
    ''' Returns True only when the database opens and a hotspot names the camera.
    ''' </summary>
    Private Function Read_Vision_Work_From_DB(ByVal Name As String) As Boolean
        'Check Settings Database Condition
        Dim Database_Trigger As Boolean = False
        Dim Query As String, Database_Connection_String As String
        Dim Database_connection As SQLiteConnection
        Dim Database_isOpen As Boolean
        Dim Database_Adapter As SQLiteDataAdapter
        Dim Database_DataSet As DataSet
        Dim Database_Record_Count As Integer
        Dim Database_has_Record As Boolean

        ' The folder and file name are joined with nothing between them, so Settings_Path is
        ' expected to end with its own separator.
        Database_Connection_String = "Data Source=" & Settings_Path & Settings_DB & ";"
        Database_connection = New SQLiteConnection(Database_Connection_String)
        Try
            ' Any failure to open is swallowed here, so the state test below decides whether the
            ' query runs.
            Database_connection.Open()
        Catch ex As Exception
        End Try

        Database_isOpen = (Database_connection.State = ConnectionState.Open)
        If Not Database_isOpen Then
            Database_Trigger = False
            ' Skips the query and its disposals but still reaches the close step, leaving the
            ' result False.
            GoTo Loop_Forever
        End If

        ' The vision work tables are written by nobody; a camera is in work when a hotspot names
        ' it (docs/DATA_LAYOUT.md 2.4).
        Query = "SELECT * FROM Hotspot WHERE Hotspot_Tool_Name = @Name"

        Database_DataSet = New DataSet()

        Database_Adapter = New SQLiteDataAdapter()
        Database_Adapter.SelectCommand = New SQLiteCommand(Query, Database_connection)
        ' The name is bound as a parameter, so quotes in it are sent unchanged, unlike the
        ' in-memory lookup further down.
        Database_Adapter.SelectCommand.Parameters.AddWithValue("@Name", Name)

        Fill_Or_Dispose(Database_Adapter, Database_DataSet, Database_connection)

        '_________________Get Selected Rows Table______________________
        Database_Record_Count = Database_DataSet.Tables(0).Rows.Count
        ' Any count above zero counts as in work, so two hotspots naming the same tool give True
        ' just as one does.
        Database_has_Record = (Database_Record_Count > 0)
        If Not Database_has_Record Then
            Database_Trigger = False
        Else
            Database_Trigger = True
        End If
        Database_Adapter.SelectCommand.Dispose()
        Database_Adapter.Dispose()
        Database_DataSet.Dispose()

' Both the failure jump and the normal path end here, so the connection is closed and disposed
' once either way.
Loop_Forever:
        'Close Database
        Try
            Database_connection.Close()
            Database_connection.Dispose()
        Catch ex As Exception
        End Try

        Return Database_Trigger
    End Function

    Private Sub Create_Vision_DataTable()
        'Reset Vision_DataTable
        Dim IsColumnsLoaded As Boolean

        IsColumnsLoaded = (Vision_DataTable IsNot Nothing)

        ' The field is given a new object rather than being cleared, so code that still holds the
        ' old reference does not see the new table.
        If IsColumnsLoaded Then Vision_DataTable.Dispose()
        Vision_DataTable = New DataTable

        'Add [Name] COLUMs
        Vision_DataTable.Columns.Add("Name", GetType(String))
        ' Columns hold a name, an integer type code and a properties string, and the new table
        ' starts with no rows.
        Vision_DataTable.Columns.Add("Type", GetType(Integer))
        Vision_DataTable.Columns.Add("Properties", GetType(String))
    End Sub

#End Region

#Region "Read Database"

#Region "Read Audio Work from DB"

    Private Function Read_Audio_Data_From_DB() As DataTable
        Dim Query As String, Database_Connection_String As String
        Dim Database_connection As SQLiteConnection
        Dim Database_isOpen As Boolean
        Dim Database_Adapter As SQLiteDataAdapter
        Dim Database_DataSet As DataSet
        Dim ReturnTable As DataTable

        ' Created up front so that a failed open returns an empty table with no columns instead of
        ' Nothing.
        ReturnTable = New DataTable

        ' Unlike the hotspot checks, this connection string also sets Version=3.
        Database_Connection_String = "Data Source=" & Settings_Path & Settings_DB & ";Version=3;"
        Database_connection = New SQLiteConnection(Database_Connection_String)
        Try
            Database_connection.Open()
        Catch ex As Exception
        End Try

        Database_isOpen = (Database_connection.State = ConnectionState.Open)
        If Not Database_isOpen Then
            GoTo Loop_Forever
        End If

        'Create Audio Work DataRows in DataTable
        Query = "Select * from Audio"

        Database_DataSet = New DataSet()

        Database_Adapter = New SQLiteDataAdapter()
        Database_Adapter.SelectCommand = New SQLiteCommand(Query, Database_connection)

        Fill_Or_Dispose(Database_Adapter, Database_DataSet, Database_connection)

        '_________________Get Selected Rows Table______________________
        ReturnTable = Database_DataSet.Tables(0)
        Database_Adapter.SelectCommand.Dispose()
        Database_Adapter.Dispose()
        Database_DataSet.Dispose()

Loop_Forever:
        'Close Database
        Try
            Database_connection.Close()
            Database_connection.Dispose()
        Catch ex As Exception
        End Try

        Return ReturnTable
    End Function

    Private Function Read_Audio_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Data_Rows() As DataRow
        Dim ReturnValue() As String
        Dim isSingleRecord As Boolean
        Dim hasQuote As Boolean

        'Remove quotes from the Name
        hasQuote = Name.Contains("'")
        If hasQuote Then
            Name = Name.Replace("'", "")
        End If

        ' Quotes are stripped rather than doubled so the filter text stays well formed, which
        ' means a name holding a quote is looked up without it.
        Data_Rows = table.Select("Name='" & Name & "'")
        ' Zero matches and duplicate names both go to the not-found branch, so a name stored twice
        ' is never read.
        isSingleRecord = (Data_Rows.Length = 1)
        If Not isSingleRecord Then
            ReDim ReturnValue(0)
            ' Callers can only tell this case apart by comparing the first element with this text,
            ' because a found row returns its fields instead.
            ReturnValue(0) = "Record Not Found!"
        Else
            ReDim ReturnValue(Data_Rows(0).ItemArray.Length - 1)
            For RowLoop As Integer = 0 To Data_Rows(0).ItemArray.Length - 1
                ' Each field becomes text in column order; a row holding "Mic", 2 and "x" gives
                ' {"Mic", "2", "x"}, and a null field gives an empty string.
                ReturnValue(RowLoop) = Data_Rows(0).ItemArray(RowLoop).ToString
            Next
        End If

        Return ReturnValue
    End Function

    Private Function Read_Audio_Name_From_DT(ByVal table As DataTable) As String()
        Dim Data_Rows() As DataRow
        Dim ReturnValue() As String
        Dim DataRow_Available As Boolean

        ' Select with no filter returns every row in the table's own order.
        Data_Rows = table.Select
        DataRow_Available = (Data_Rows.Length > 0)
        ' An empty table, including the one returned when the database failed to open, yields one
        ' empty entry, which Initial reads as no audio device.
        If Not DataRow_Available Then
            ReDim ReturnValue(0)
            ReturnValue(0) = ""
            GoTo End_Sub
        End If

        ReDim ReturnValue(Data_Rows.Length - 1)
        For RowLoop As Integer = 0 To Data_Rows.Length - 1
            ' Only the first column of each row is read, so three rows give a three-element array
            ' in row order.
            ReturnValue(RowLoop) = Data_Rows(RowLoop).ItemArray(0).ToString
        Next

End_Sub:
        Return ReturnValue
    End Function

#End Region

    ''' <summary>
    ''' Same as the vision check, for an audio device; True only for an open database and at least
    ''' one hotspot.
    ''' </summary>
    Private Function Read_Audio_Work_From_DB(ByVal Name As String) As Boolean
        'Check Settings Database Condition
        Dim Database_Trigger As Boolean = False
        Dim Query As String, Database_Connection_String As String
        Dim Database_connection As SQLiteConnection
        Dim Database_isOpen As Boolean
        Dim Database_Adapter As SQLiteDataAdapter
        Dim Database_DataSet As DataSet
        Dim Database_Record_Count As Integer
        Dim Database_has_Record As Boolean

        Database_Connection_String = "Data Source=" & Settings_Path & Settings_DB & ";"
        Database_connection = New SQLiteConnection(Database_Connection_String)
        Try
            Database_connection.Open()
        Catch ex As Exception
        End Try

        Database_isOpen = (Database_connection.State = ConnectionState.Open)
        If Not Database_isOpen Then
            Database_Trigger = False
            ' As in the vision check, the query and its disposals are skipped while the connection
            ' is still closed at the label.
            GoTo Loop_Forever
        End If

        ' The audio work tables are written by nobody; an audio device is in work when a hotspot
        ' names it (docs/DATA_LAYOUT.md 2.4).
        Query = "SELECT * FROM Hotspot WHERE Hotspot_Tool_Name = @Name"

        Database_DataSet = New DataSet()

        Database_Adapter = New SQLiteDataAdapter()
        Database_Adapter.SelectCommand = New SQLiteCommand(Query, Database_connection)
        ' Same query and parameter as the vision check, so a tool name used by both a camera and
        ' an audio device gives the same answer from either function.
        Database_Adapter.SelectCommand.Parameters.AddWithValue("@Name", Name)

        Fill_Or_Dispose(Database_Adapter, Database_DataSet, Database_connection)

        '_________________Get Selected Rows Table______________________
        Database_Record_Count = Database_DataSet.Tables(0).Rows.Count
        ' More than one matching hotspot still gives True; only an empty result gives False.
        Database_has_Record = (Database_Record_Count > 0)
        If Not Database_has_Record Then
            Database_Trigger = False
        Else
            Database_Trigger = True
        End If
        Database_Adapter.SelectCommand.Dispose()
        Database_Adapter.Dispose()
        Database_DataSet.Dispose()

' Reached from both the open failure and the normal path, so the close runs exactly once.
Loop_Forever:
        'Close Database
        Try
            Database_connection.Close()
            Database_connection.Dispose()
        Catch ex As Exception
        End Try

        Return Database_Trigger
    End Function

    Private Sub Create_Audio_DataTable()
        'Reset Audio_DataTable
        Dim IsColumnsLoaded As Boolean

        IsColumnsLoaded = (Audio_DataTable IsNot Nothing)

        If IsColumnsLoaded Then Audio_DataTable.Dispose()
        ' Like the vision builder, the old table is disposed and a new object is put in the field
        ' rather than the old one being emptied.
        Audio_DataTable = New DataTable

        ' The same three columns as Vision_DataTable, so both working tables share one layout.
        Audio_DataTable.Columns.Add("Name", GetType(String))
        Audio_DataTable.Columns.Add("Type", GetType(Integer))
        Audio_DataTable.Columns.Add("Properties", GetType(String))
    End Sub
#End Region

End Class
