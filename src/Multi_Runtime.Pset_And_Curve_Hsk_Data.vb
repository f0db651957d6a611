' Reads and updates pset and curve records in the SQLite database file in Data_Path for this
' form's station. Each read fills a named DataTable and keeps the Rowid of its last row in a form
' field (Pset01_Data_Rowid or Curve_Data_Rowid). The matching update then targets only that rowid,
' so a read must run before its update, or the update uses whatever value the field already held.
' Every method opens its own connection, ignores open failures, and closes the connection before
' returning.
Imports System.Net.Sockets
Imports DevExpress.Charts.Annotation
Imports DevExpress.Utils.Drawing.Helpers
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraPdfViewer

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "--- Declarations ---"

#End Region
#Region "--- Methods ---"

#Region "--- PSET DATA And Hsk ---"

    ''' <summary>
    ''' Returns the Measured_Data rows whose station and pset type both match. If the database
    ''' cannot be opened, it returns an empty table and leaves Pset01_Data_Rowid unchanged. The
    ''' table is named in both cases; for example, Pset_Type "3" gives "PSET 3 DATA".
    ''' </summary>
    Private Function Read_Pset_Data_N_HSK_From_DB(Pset_Type As String) As DataTable

        Dim connected As Boolean

        Dim strSelectQuery As String
        Dim ds As DataSet
        Dim dapt As SQLite.SQLiteDataAdapter
        Dim dtt As DataTable

        dtt = New DataTable

        ' 1. Define Connection to database and open it
        Dim strConnectionString As String = "Data Source=" + Data_Path + "\telvirix_db.sqlite;Version=3;"
        Dim conn As New SQLite.SQLiteConnection(strConnectionString)

        Try
            conn.Open()
        Catch ex As Exception
        End Try
        ' An open failure is swallowed above, so the connection state alone decides whether a
        ' query runs.
        connected = (conn.State = ConnectionState.Open)

        If connected Then
            ' 2. Create query to get records from the Tables
            ' Open Table and Select Last result
            strSelectQuery = "SELECT * FROM " & "Measured_Data" & " WHERE 1=1 " &
                              " AND " & "Station_Name" & " = @Station_Name" &
                              " AND " & "Pset_Type" & " = @Pset_Type"

            ds = New DataSet
            dapt = New SQLite.SQLiteDataAdapter
            dapt.SelectCommand = New SQLite.SQLiteCommand(strSelectQuery, conn)
            ' A Nothing station name or pset type is bound as an empty string. It then matches
            ' only rows that store an empty string, never rows that store NULL.
            dapt.SelectCommand.Parameters.AddWithValue("@Station_Name", If(Me.Station_Name, ""))
            dapt.SelectCommand.Parameters.AddWithValue("@Pset_Type", If(Pset_Type, ""))
            Fill_Or_Dispose(dapt, ds, conn)

            ' Takes the first table that the fill placed in the DataSet; the caller receives this
            ' table.
            dtt = ds.Tables(0)
            dapt.SelectCommand.Dispose()
            dapt.Dispose()
            ds.Dispose()
        End If

        Try
            conn.Close()
            ' Close and Dispose sit in their own Try, so a failure here cannot stop the table from
            ' being returned.
            conn.Dispose()    ' Close any exist connection before setup new one
        Catch ex As Exception
        End Try

        dtt.TableName = "PSET " & Pset_Type & " DATA"

        ' The last row in result order is treated as the one to update later. With three rows, the
        ' Rowid of row index 2 is stored.
        If dtt.Rows.Count > 0 Then
            'Get Last index rowid
            Pset01_Data_Rowid = dtt.Rows(dtt.Rows.Count - 1)("Rowid")

        End If
        ' 3. Return Datatable with all records from Tables
        Return dtt

    End Function

    ''' <summary>
    ''' Sets Pset_Type on the one Measured_Data row whose rowid was saved by the last read. It
    ''' returns True whenever the statement runs without throwing, even if no row matched that
    ''' rowid. It returns False if the open or the execution fails.
    ''' </summary>
    Private Function Update_Pset_Data_N_HSK_From_DB(Pset_Type As String) As Boolean

        Dim result As Boolean = False
        Dim connected As Boolean

        Dim strSelectQuery As String
        Dim SQLite_Command As SQLite.SQLiteCommand

        ' 1. Define Connection to database and open it
        Dim strConnectionString As String = "Data Source=" + Data_Path + "\telvirix_db.sqlite;Version=3;"
        Dim conn As New SQLite.SQLiteConnection(strConnectionString)

        Try
            conn.Open()
        Catch ex As Exception
            result = False
        End Try
        strSelectQuery = ""
        connected = (conn.State = ConnectionState.Open)

        If connected Then
            ':: UPDATE MEASURED_DATA
            strSelectQuery =
            "UPDATE " & "Measured_Data" &
            " SET " &
            "Pset_Type" & " = @Pset_Type" &
            " WHERE " &
            "rowid" & " = " & Pset01_Data_Rowid.ToString

            ' The rowid is written into the SQL text as a number, while the pset type goes in as a
            ' parameter.
            SQLite_Command = New SQLite.SQLiteCommand(strSelectQuery, conn)
            SQLite_Command.Parameters.AddWithValue("@Pset_Type", If(Pset_Type, ""))
            Try
                SQLite_Command.ExecuteNonQuery()

                result = True
            Catch ex As Exception
                result = False
            End Try
            SQLite_Command.Dispose()
        Else
            result = False
        End If

        ' Close failures are ignored, so they never change the result already decided.
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try
        Return result

    End Function

#End Region

#Region "--- Curve Data And Hsk ---"

    ''' <summary>
    ''' Reads every Curve_Data row with no filter and keeps the last row's Rowid in
    ''' Curve_Data_Rowid. On an open failure it returns an empty table named "CURVE DATA".
    ''' </summary>
    Private Function Read_Curve_Data_N_HSK_From_DB() As DataTable

        Dim dtt As DataTable
        dtt = New DataTable

        ' 1. Define Connection to database and open it
        Dim strConnectionString = "Data Source=" + Data_Path & "\telvirix_db.sqlite;Version=3;"
        Dim strSelectQuery As String
        Dim ds As DataSet
        Dim dapt As SQLite.SQLiteDataAdapter
        Dim connected As Boolean

        Dim connection As New SQLite.SQLiteConnection(strConnectionString)
        Try
            connection.Open()
        Catch ex As Exception
        End Try
        connected = (connection.State = ConnectionState.Open)

        If connected Then
            ' 2. Create query to get records from the Tables
            ' Open Table and Select Last result
            strSelectQuery = "SELECT * FROM Curve_Data "
            ds = New DataSet
            dapt = New SQLite.SQLiteDataAdapter
            dapt.SelectCommand = New SQLite.SQLiteCommand(strSelectQuery, connection)
            Fill_Or_Dispose(dapt, ds, connection)

            dtt = ds.Tables(0)
            dapt.SelectCommand.Dispose()
            dapt.Dispose()
            ds.Dispose()
        End If

        Try
            connection.Close()
            connection.Dispose()    ' Close any exist connection before setup new one
        Catch ex As Exception
        End Try

        dtt.TableName = "CURVE DATA"

        If dtt.Rows.Count > 0 Then
            'Get Last index rowid
            Curve_Data_Rowid = dtt.Rows(dtt.Rows.Count - 1)("Rowid")
        End If
        ' 3. Return Datatable with all records from Tables
        Return dtt

    End Function

    ''' <summary>
    ''' Clears the Data column of the Curve_Data row saved by the last curve read, setting it to an
    ''' empty string. As with the pset update, success means only that execution did not throw.
    ''' </summary>
    Private Function Update_Curve_Data_N_HSK_From_DB() As Boolean

        Dim result As Boolean = False
        Dim connected As Boolean

        Dim strSelectQuery As String
        Dim SQLite_Command As SQLite.SQLiteCommand

        ' 1. Define Connection to database and open it
        Dim strConnectionString As String = "Data Source=" + Data_Path + "\telvirix_db.sqlite;Version=3;"
        Dim conn As New SQLite.SQLiteConnection(strConnectionString)

        Try
            conn.Open()
        Catch ex As Exception
            result = False
        End Try
        strSelectQuery = ""
        connected = (conn.State = ConnectionState.Open)

        If connected Then
            ':: UPDATE CURVE_DATA
            strSelectQuery =
            "UPDATE " & "Curve_Data" &
            " SET " &
            "Data" & " = ''" &
            " WHERE " &
            "rowid" & " = " & Curve_Data_Rowid.ToString

            ' The statement has no parameters; the empty value is a literal in the SQL text.
            SQLite_Command = New SQLite.SQLiteCommand(strSelectQuery, conn)
            Try
                SQLite_Command.ExecuteNonQuery()

                result = True
            Catch ex As Exception
                result = False
            End Try
            SQLite_Command.Dispose()
        Else
            result = False
        End If

        ' Closing happens whatever the outcome, and errors here do not affect the returned flag.
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try
        Return result

    End Function

#End Region

#End Region

End Class
