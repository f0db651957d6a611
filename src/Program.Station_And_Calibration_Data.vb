' Reads the station row and the calibration settings row from Settings.db into string arrays,
' updates the calibration Next_Time value, and checks whether a named .s3db database has a row
' with ID '0'. Each function opens its own SQLite connection and ignores a failed open, then
' branches on the connection state. A missing or unopenable database therefore gives a fallback
' result instead of an exception. Reads pass the adapter, dataset and connection to
' Fill_Or_Dispose before reading Tables(0). When nothing is read, the readers return a one-element
' array holding an empty string.
Imports System.IO
Imports System.Data.SQLite

Partial Public Module Program
#Region "Read and write json file "

#Region "Station Setup"

    ''' <summary>
    ''' Returns every column of the first Station row as a string, in table column order; a
    ''' three-column table yields ret(0) to ret(2). Any further rows are ignored, and a DBNull value
    ''' becomes an empty string through ToString.
    ''' </summary>
    Friend Function Read_Station_Data_From_DB() As String()

        Dim ret() As String

        Dim DB_Path As String
        ' The station row lives in Settings_Path\Settings.db, table Station (docs/DATA_LAYOUT.md 2.2).
        If Not File.Exists(Settings_Path & "\Settings.db") Then

            ' Without a settings file the caller gets the same one-element empty result as for an
            ' empty table, so it cannot tell the two cases apart.
            ReDim ret(0)
            ret(0) = ""

            Return ret
        End If

        DB_Path = "Data Source=" & Settings_Path & "\Settings.db"

        Dim SQLiteConn As SQLiteConnection
        Dim Connection_State As Boolean

        Dim SQLQuery As String
        Dim ds As DataSet
        Dim da As SQLiteDataAdapter
        Dim row_count As Integer
        Dim col_count As Integer
        Dim i As Integer

        SQLiteConn = New SQLiteConnection(DB_Path)
        Try
            SQLiteConn.Open()
        Catch ex As Exception

        End Try

        ' An exception from Open is swallowed above, so this state check alone decides whether the
        ' query runs.
        Connection_State = (SQLiteConn.State = ConnectionState.Open)

        If Connection_State = True Then

            SQLQuery = "SELECT * FROM Station"

            ds = New DataSet
            da = New SQLiteDataAdapter

            da.SelectCommand = New SQLiteCommand(SQLQuery, SQLiteConn)
            Fill_Or_Dispose(da, ds, SQLiteConn)

            row_count = ds.Tables(0).Rows.Count
            col_count = ds.Tables(0).Columns.Count

            If row_count > 0 Then

                ' The upper bound of col_count - 1 gives the array exactly one slot per column.
                ReDim ret(col_count - 1)

                For i = 0 To col_count - 1
                    ret(i) = ds.Tables(0).Rows(0).ItemArray(i).ToString
                Next

            Else
                ReDim ret(0)
                ret(0) = ""
            End If

        Else
            ReDim ret(0)
            ret(0) = ""
        End If

        ' Errors from Close or Dispose are ignored, so the result built above is still returned.
        Try
            SQLiteConn.Close()
            SQLiteConn.Dispose()
        Catch ex As Exception

        End Try

        Return ret

    End Function

#End Region

#Region "Calibration"

    ''' <summary>
    ''' Next_Time is untyped and is converted with CStr. The result is True only when the UPDATE
    ''' runs without throwing.
    ''' </summary>
    Private Function Save_Calibration_Settings(Next_Time) As Boolean

        Dim DB_Path As String

        Dim Sqlitecon As SQLiteConnection
        Dim Connection_State As Boolean
        Dim SQL_Query As String
        Dim SaveCommand As SQLiteCommand

        ' Every failure path leaves this False. Only a completed ExecuteNonQuery sets True.
        Save_Calibration_Settings = False

        DB_Path = "Data Source=" & Settings_Path & "\Settings.db"

        Sqlitecon = New SQLiteConnection(DB_Path)
        Try
            Sqlitecon.Open()
        Catch ex As Exception
            Save_Calibration_Settings = False
        End Try

        SQL_Query = ""

        Connection_State = (Sqlitecon.State = ConnectionState.Open)

        If Connection_State = True Then

            ' No WHERE clause, so every row gets the new value. If the table is empty, nothing changes
            ' and the function still returns True.
            SQL_Query = "UPDATE Calibration_Settings SET Next_Time = @Next_Time"
            SaveCommand = New SQLiteCommand(SQL_Query, Sqlitecon)
            ' CStr of Nothing yields Nothing, so the If operator stores an empty string instead.
            ' The value is bound as a parameter rather than joined into the SQL text.
            SaveCommand.Parameters.AddWithValue("@Next_Time", If(CStr(Next_Time), ""))

            Try
                SaveCommand.ExecuteNonQuery()
                Save_Calibration_Settings = True
            Catch ex As Exception
                Save_Calibration_Settings = False
            End Try

            ' The command is disposed whether the update succeeded or threw.
            SaveCommand.Dispose()
        Else
            Save_Calibration_Settings = False
        End If

        Try
            Sqlitecon.Close()
            Sqlitecon.Dispose()
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Works like the station reader, returning the first Calibration_Settings row column by column
    ''' or a one-element empty array. There is no File.Exists check before opening.
    ''' </summary>
    Private Function Read_Calibration_Settings_From_DB() As String()
        Dim ret() As String

        Dim DB_Path As String
        ' The reminder settings are a table of Settings.db (docs/DATA_LAYOUT.md 2.12).
        DB_Path = "Data Source=" & Settings_Path & "\Settings.db"

        Dim Sqlitecon As SQLiteConnection
        Dim Connection_State As Boolean
        Dim SQL_Query As String
        Dim SqliteDr As SQLiteDataAdapter
        Dim ds As DataSet
        Dim row_count, col_count As Integer

        Sqlitecon = New SQLiteConnection(DB_Path)
        Try
            Sqlitecon.Open()
        Catch ex As Exception

        End Try
        Connection_State = (Sqlitecon.State = ConnectionState.Open)

        If Connection_State = True Then

            SQL_Query = "SELECT * FROM Calibration_Settings"

            ds = New DataSet
            SqliteDr = New SQLiteDataAdapter

            SqliteDr.SelectCommand = New SQLiteCommand(SQL_Query, Sqlitecon)
            ' As in the station reader, Tables(0) is read right after this call.
            Fill_Or_Dispose(SqliteDr, ds, Sqlitecon)

            row_count = ds.Tables(0).Rows.Count
            col_count = ds.Tables(0).Columns.Count

            If row_count > 0 Then

                ReDim ret(col_count - 1)

                For i = 0 To col_count - 1
                    ret(i) = ds.Tables(0).Rows(0).ItemArray(i).ToString
                Next

            Else
                ReDim ret(0)
                ret(0) = ""
            End If

        Else
            ReDim ret(0)
            ret(0) = ""
        End If

        Try
            Sqlitecon.Close()
            Sqlitecon.Dispose()
        Catch ex As Exception

        End Try

        Return ret
    End Function

#End Region

#Region "Data Exists"

    ''' <summary>
    ''' Looks in Settings_Path\Db_Name.s3db rather than Settings.db. Returns True only when
    ''' Table_Name has at least one row whose ID matches '0'. A missing file, a failed open or no
    ''' match all give False.
    ''' </summary>
    Private Function Data_Exist(Db_Name, Table_Name) As Boolean

        Data_Exist = False

        Dim DB_Path As String
        If Not File.Exists(Settings_Path & "\" & Db_Name & ".s3db") Then
            Return False
        End If

        DB_Path = "Data Source=" & Settings_Path & "\" & Db_Name & ".s3db"

        Dim Sqlitecon As SQLiteConnection
        Dim Connection_State As Boolean
        Dim SQLQuery As String

        Dim ds As DataSet
        Dim da As SQLiteDataAdapter

        Dim rows_count As Integer

        Sqlitecon = New SQLiteConnection(DB_Path)
        Try
            Sqlitecon.Open()
        Catch ex As Exception

        End Try
        Connection_State = (Sqlitecon.State = ConnectionState.Open)

        If Connection_State = True Then

            ' The table name cannot be a parameter, so it is wrapped in brackets and each closing
            ' bracket is doubled. For example, a]b becomes [a]]b] and stays one identifier.
            SQLQuery = "Select * From [" & Replace(CStr(Table_Name), "]", "]]") & "] Where ID = '0'"

            ds = New DataSet
            da = New SQLiteDataAdapter

            da.SelectCommand = New SQLiteCommand(SQLQuery, Sqlitecon)
            Fill_Or_Dispose(da, ds, Sqlitecon)

            rows_count = ds.Tables(0).Rows.Count

            ' Only whether a row exists matters here, not its contents.
            If rows_count > 0 Then
                Data_Exist = True
            Else
                Data_Exist = False
            End If

        End If

        ' The connection is closed here even when the open failed, and errors from that are
        ' ignored.
        Try
            Sqlitecon.Close()
            Sqlitecon.Dispose()
        Catch ex As Exception

        End Try

    End Function


#End Region

#End Region
End Module
