' Reads and updates the Socket_Data and Vision tables of the SQLite settings database at
' Settings_Path & Settings_DB for the runtime form. Each database method opens its own connection
' and runs one query, through Fill_Or_Dispose or ExecuteNonQuery. It then closes and disposes that
' connection before returning, so no connection is shared between calls. The Vision table is
' loaded once into a DataTable by Read_Vision_Data_From_DB. The two DT helpers then search that
' in-memory table by Name, or list its first column, without touching the database.
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraPrinting.Native.WebClientUIControl
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the Socket column of every Socket_Data row in table order. It returns Nothing when
    ''' the database file is missing, the connection cannot be opened, or the table has no rows, so
    ''' callers must check for Nothing rather than for an empty array.
    ''' </summary>
    Private Function Read_Socket_Data_From_DB() As String()

        Dim arr As String()
        Dim strSQL As String
        Dim connSQLite As SQLiteConnection

        Dim SQLConn As Boolean
        Dim Command As String

        Dim DB_Exist As Boolean

        Dim Table_Data As DataSet
        Dim MyNewAdapter As SQLiteDataAdapter
        Dim MyDataTable As DataTable

        Dim Count As Integer
        Dim Data_Check As Boolean

        ' DB_Exist is True when the file is absent, despite its name, so the branch below handles
        ' the missing-file case.
        DB_Exist = Not IO.File.Exists(Settings_Path & Settings_DB)

        If DB_Exist = True Then
            Show_Error_MSG(General.GL_Lang.ENG_text("Database Not Found!", "Database Not Found!"))
            Return Nothing
        End If

        strSQL = "Data Source = " & Settings_Path & Settings_DB
        connSQLite = New SQLiteConnection(strSQL)

        ' Open errors are swallowed here; the State check below is what decides whether to go on.
        Try
            connSQLite.Open()
        Catch ex As Exception
        End Try

        SQLConn = connSQLite.State() = ConnectionState.Open

        If SQLConn = False Then
            Return Nothing
        End If

        Command = "SELECT * FROM Socket_Data"
        Table_Data = New DataSet()
        MyNewAdapter = New SQLiteDataAdapter()
        MyNewAdapter.SelectCommand = New SQLiteCommand(Command, connSQLite)
        Fill_Or_Dispose(MyNewAdapter, Table_Data, connSQLite)
        ' The table is copied so its rows stay usable after the adapter and DataSet are disposed
        ' below.
        MyDataTable = Table_Data.Tables(0).Copy()
        MyNewAdapter.SelectCommand.Dispose()
        MyNewAdapter.Dispose()
        Table_Data.Dispose()

        Data_Check = MyDataTable.Rows.Count > 0

        If Data_Check = False Then
            Try
                connSQLite.Close()
                connSQLite.Dispose()
            Catch ex As Exception
            End Try
            Return Nothing
        End If

        ' With three rows the array gets indices 0 to 2, one entry per row.
        ReDim arr(MyDataTable.Rows.Count - 1)

        For Count = 0 To MyDataTable.Rows.Count - 1

            arr(Count) = MyDataTable.Rows(Count).Item("Socket").ToString()

        Next

        Try
            connSQLite.Close()
            connSQLite.Dispose()
        Catch ex As Exception
        End Try

        Return (arr)

    End Function
    ''' <summary>
    ''' Sets Use_Count for the row whose Socket equals Name and returns True when the UPDATE runs
    ''' without error. True does not mean a row matched: an unknown Name updates zero rows and still
    ''' returns True. A failed open or execute returns False.
    ''' </summary>
    Private Function Update_Socket_Use_Count_To_DB(Name As String, Count As Integer) As Boolean

        Dim connection_string As String
        Dim Command As String
        Dim connSQLite As SQLiteConnection

        Dim SQLConn As Boolean
        Dim SQLcmdSQLite As SQLiteCommand

        Dim Data_OK As Boolean

        Data_OK = False

        connection_string = "Data Source = " & Settings_Path & Settings_DB
        connSQLite = New SQLiteConnection(connection_string)

        Try
            connSQLite.Open()
        Catch ex As Exception
            Data_OK = False
        End Try

        Command = ""

        SQLConn = connSQLite.State() = ConnectionState.Open

        If SQLConn = True Then

            ' Named parameters keep Name and Count out of the SQL text, so quotes in a socket name
            ' need no escaping here, unlike the DataTable filter below.
            Command = "UPDATE Socket_Data SET Use_Count = @Use_Count WHERE Socket = @Socket"

            SQLcmdSQLite = New SQLiteCommand(Command, connSQLite)
            SQLcmdSQLite.Parameters.AddWithValue("@Use_Count", Count.ToString)
            SQLcmdSQLite.Parameters.AddWithValue("@Socket", Name)

            Try
                SQLcmdSQLite.ExecuteNonQuery()

                Data_OK = True

            Catch ex As Exception
                Data_OK = False
            End Try

            SQLcmdSQLite.Dispose()

        Else

            Data_OK = False

        End If

        Try
            connSQLite.Close()
            connSQLite.Dispose()
        Catch ex As Exception
        End Try

        Return (Data_OK)

    End Function
    ''' <summary>
    ''' Loads the whole Vision table into a DataTable. When the connection cannot be opened the
    ''' result is a new empty table, never Nothing, so callers can pass it straight to the DT
    ''' helpers below.
    ''' </summary>
    Private Function Read_Vision_Data_From_DB() As DataTable

        Dim Return_Data As DataTable
        Dim strSQL As String
        Dim Command As String
        Dim MyNewAdapter As SQLiteDataAdapter
        Dim connSQLite As SQLiteConnection
        Dim SQLConn As Boolean
        Dim Table_Data As DataSet

        Return_Data = New DataTable()

        strSQL = "Data Source = " & Settings_Path & Settings_DB

        connSQLite = New SQLiteConnection(strSQL)

        Try
            connSQLite.Open()
        Catch ex As Exception
        End Try

        SQLConn = connSQLite.State() = ConnectionState.Open

        If SQLConn = True Then

            Command = "SELECT * FROM Vision"

            Table_Data = New DataSet()
            MyNewAdapter = New SQLiteDataAdapter()
            MyNewAdapter.SelectCommand = New SQLiteCommand(Command, connSQLite)
            Fill_Or_Dispose(MyNewAdapter, Table_Data, connSQLite)
            ' The first table of the filled DataSet is returned with its columns in the Vision
            ' table's order, which sets the order of values returned by Read_Vision_Data_From_DT.
            Return_Data = Table_Data.Tables(0)
            MyNewAdapter.SelectCommand.Dispose()
            MyNewAdapter.Dispose()
            Table_Data.Dispose()

        End If

        Try
            connSQLite.Close()
            connSQLite.Dispose()
        Catch ex As Exception
        End Try

        Return (Return_Data)

    End Function
    ''' <summary>
    ''' Returns every value of the row whose Name equals Name, as text in column order, or "!" when
    ''' there is no single match.
    ''' </summary>
    Private Function Read_Vision_Data_From_DT(table As DataTable, Name As String) As String()

        Dim ret() As String
        Dim dataItem() As DataRow
        Dim one_val_in_data As Boolean
        Dim max As Integer
        Dim j As Integer
        Dim Data_Check As Boolean

        ' Apostrophes are dropped because Name goes inside a quoted literal in the Select filter
        ' below, so a name such as "A'1" is looked up as "A1".
        Data_Check = Name.Contains("'")

        If Data_Check = True Then

            Name = Name.Replace("'", "")

        End If

        ' The comparison follows the table's CaseSensitive setting, which is False by default for
        ' a DataTable.
        dataItem = table.Select("Name = '" & Name & "'")

        ' Zero matches and duplicate names both fall through to "!", so a name stored twice cannot
        ' be read.
        one_val_in_data = dataItem.Length = 1

        If one_val_in_data = True Then

            ' For a row with five columns, ret gets indices 0 to 4 and ret(0) holds the first
            ' column.
            ReDim ret(dataItem(0).ItemArray.Length - 1)
            max = dataItem(0).ItemArray.Length - 1

            For j = 0 To max

                ret(j) = dataItem(0).ItemArray(j).ToString()

            Next

        Else

            ReDim ret(0)
            ret(0) = "!"

        End If

        Return (ret)

    End Function
    ''' <summary>
    ''' Returns the first column of every row as text, or one empty entry (no camera) when the table
    ''' is empty.
    ''' </summary>
    Private Function Read_Vision_Name_From_DT(table As DataTable) As String()

        Dim ret() As String
        Dim dataItem() As DataRow
        Dim Data_Check As Boolean
        Dim max As Integer
        Dim j As Integer

        dataItem = table.Select()

        Data_Check = dataItem.Length > 0

        If Data_Check = True Then

            ReDim ret(dataItem.Length - 1)

            max = dataItem.Length - 1

            For j = 0 To max

                ' Column 0 is taken by position, not by the Name column used for lookup in
                ' Read_Vision_Data_From_DT.
                ret(j) = dataItem(j).ItemArray(0).ToString()

            Next

        Else

            ' An empty table still yields a one-element array, so callers get Length 1 holding ""
            ' instead of an empty array.
            ReDim ret(0)
            ret(0) = ""

        End If

        Return (ret)

    End Function
End Class
