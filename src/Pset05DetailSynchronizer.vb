' Moves pending rows of a local SQLite table into a SQL Server table in batches. SyncOnce reads up
' to maxCount rows whose UPLOADYN is 0, oldest INPUTDATE first. It copies them with one
' SqlBulkCopy inside a SQL Server transaction. Only after that commit does it set UPLOADYN to 1 on
' the same local rows, found by their rowid. If the copy throws, the transaction is rolled back
' and the exception rethrown, so the local rows stay pending for the next call. Each method opens
' its own connection, and the two connection strings are the only shared state.
Imports System.Data.SQLite
Imports System.Data.SqlClient

Public Class Pset05DetailSynchronizer


    Private ReadOnly _sqliteConnStr As String
    Private ReadOnly _sqlServerConnStr As String

    Public Sub New(sqliteFilePath As String, sqlServerConnStr As String)
        _sqliteConnStr = $"Data Source={sqliteFilePath};Version=3;"
        _sqlServerConnStr = sqlServerConnStr
    End Sub


    ''' <summary>
    ''' maxCount caps one pass; with the default, a backlog of 2500 rows needs three calls (1000,
    ''' 1000, 500).
    ''' </summary>
    Public Sub SyncOnce(Optional maxCount As Integer = 1000)
        Dim dtPending As DataTable = LoadPendingFromSqlite(maxCount)
        ' An empty batch returns before any SQL Server connection is opened.
        If dtPending Is Nothing OrElse dtPending.Rows.Count = 0 Then Exit Sub

        Using sqlConn As New SqlConnection(_sqlServerConnStr)
            sqlConn.Open()
            Dim tran As SqlTransaction = sqlConn.BeginTransaction()
            Try
                InsertRowsToSqlServer_ByBulkCopy(dtPending, sqlConn, tran)

                tran.Commit()
            Catch
                ' Rollback undoes the whole batch, and Throw rethrows the original exception, so
                ' MarkRowsUploadedInSqlite is not reached.
                tran.Rollback()
                Throw
            Finally
                If tran IsNot Nothing Then tran.Dispose()
            End Try
        End Using

        ' Runs only after Commit succeeded, using the SYNC_ROWID values loaded with this batch.
        MarkRowsUploadedInSqlite(dtPending)
    End Sub


    Private Function LoadPendingFromSqlite(Optional maxCount As Integer = 1000) As DataTable
        Dim dt As New DataTable()
        Using sqliteConn As New SQLiteConnection(_sqliteConnStr)
            sqliteConn.Open()

            ' maxCount is interpolated into LIMIT as an Integer. rowid is aliased SYNC_ROWID so
            ' the update step can find each row again after the copy.
            Dim selectSql As String = $"
           SELECT 
             ASSYCODE,
             LOTNO,
             TRAYNO,
             MEMO,
             INSPECDATE,
             DELETEYN,
             rowid AS SYNC_ROWID,
             ASSYFLAG,
             INPUTDATE 
           FROM tbmst_psetdetail_set05
           WHERE UPLOADYN=0
           ORDER BY INPUTDATE
           LIMIT {maxCount}
        "

            Using cmd As New SQLiteCommand(selectSql, sqliteConn)
                Using da As New SQLiteDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
        End Using
        Return dt
    End Function


    Private Sub InsertRowsToSqlServer_ByBulkCopy(dtFromSqlite As DataTable,
                                             sqlConn As SqlConnection,
                                             tran As SqlTransaction)
        ' The staging table fixes the column types that SqlBulkCopy sends: INSPECDATE becomes a
        ' DateTime, while INPUTDATE stays a string.
        Dim dtForSqlServer As New DataTable()
        dtForSqlServer.Columns.Add("ASSYCODE", GetType(String))
        dtForSqlServer.Columns.Add("INSPECDATE", GetType(DateTime))
        dtForSqlServer.Columns.Add("LOTNO", GetType(String))
        dtForSqlServer.Columns.Add("TRAYNO", GetType(String))
        dtForSqlServer.Columns.Add("DELETEYN", GetType(Integer))
        dtForSqlServer.Columns.Add("MEMO", GetType(String))
        dtForSqlServer.Columns.Add("ASSYFLAG", GetType(String))
        dtForSqlServer.Columns.Add("INPUTDATE", GetType(String))

        For Each row As DataRow In dtFromSqlite.Rows
            Dim newRow = dtForSqlServer.NewRow()
            newRow("ASSYCODE") = GetStr(row, "ASSYCODE", 50)

            ' A null or unparseable INSPECDATE makes TryParse fail, and the current local time is
            ' used instead; parsing follows the current culture.
            Dim dateStr As String = If(row.IsNull("INSPECDATE"), Nothing, CStr(row("INSPECDATE")))
            Dim parsedDate As Date
            Dim dateFailed As Boolean = Not Date.TryParse(dateStr, parsedDate)
            If dateFailed Then
                parsedDate = Date.Now
            End If

            newRow("INSPECDATE") = parsedDate
            newRow("LOTNO") = GetStr(row, "LOTNO", 50)
            newRow("TRAYNO") = GetStr(row, "TRAYNO", 200)
            newRow("DELETEYN") = ConvertToInt(row, "DELETEYN")
            newRow("MEMO") = GetStr(row, "MEMO", 200)
            ' ASSYFLAG is set to "DEL" for every row, and the ASSYFLAG value loaded from SQLite is
            ' not used.
            newRow("ASSYFLAG") = "DEL"
            newRow("INPUTDATE") = GetStr(row, "INPUTDATE", 50)

            dtForSqlServer.Rows.Add(newRow)
        Next

        ' CheckConstraints makes the server enforce check constraints during the copy. Passing
        ' tran enlists the copy in the caller's transaction, so it commits or rolls back with it.
        Using bulkCopy As New SqlBulkCopy(sqlConn, SqlBulkCopyOptions.CheckConstraints, tran)
            bulkCopy.DestinationTableName = "TBTRANS_PSETDETAIL_SET05"
            bulkCopy.BatchSize = 1000
            bulkCopy.BulkCopyTimeout = 10

            ' Columns are mapped by name, so the order of the staging columns need not match the
            ' destination.
            bulkCopy.ColumnMappings.Add("ASSYCODE", "ASSYCODE")
            bulkCopy.ColumnMappings.Add("INSPECDATE", "INSPECDATE")
            bulkCopy.ColumnMappings.Add("LOTNO", "LOTNO")
            bulkCopy.ColumnMappings.Add("TRAYNO", "TRAYNO")
            bulkCopy.ColumnMappings.Add("DELETEYN", "DELETEYN")
            bulkCopy.ColumnMappings.Add("MEMO", "MEMO")
            bulkCopy.ColumnMappings.Add("ASSYFLAG", "ASSYFLAG")
            bulkCopy.ColumnMappings.Add("INPUTDATE", "INPUTDATE")


            bulkCopy.WriteToServer(dtForSqlServer)
        End Using
    End Sub

    Private Sub MarkRowsUploadedInSqlite(dt As DataTable)
        Using sqliteConn As New SQLiteConnection(_sqliteConnStr)
            sqliteConn.Open()


            Dim sql As String = "UPDATE tbmst_psetdetail_set05 
                        SET UPLOADYN=1 
                        WHERE rowid=@uptime"
            Using cmd As New SQLiteCommand(sql, sqliteConn)
                ' The command and its parameter are created once, and only the value changes per
                ' row, so N rows run as N single-row updates on one connection.
                cmd.Parameters.Add("@uptime", DbType.Int64)

                For Each row As DataRow In dt.Rows
                    ' The local rowid fetched with the batch is the match key here, read as Int64;
                    ' only that row is set to uploaded.
                    cmd.Parameters("@uptime").Value = CLng(row("SYNC_ROWID"))
                    cmd.ExecuteNonQuery()
                Next
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' A null value becomes an empty string, and a longer value is cut to maxLen characters; a
    ''' 230-character TRAYNO with maxLen 200 keeps its first 200.
    ''' </summary>
    Private Function GetStr(row As DataRow, colName As String, maxLen As Integer) As String
        Dim val As String = ""
        Dim isNull As Boolean = row.IsNull(colName)

        If Not isNull Then
            val = CStr(row(colName))
        End If

        Dim tooLong As Boolean = val.Length > maxLen

        If tooLong Then
            val = val.Substring(0, maxLen)
        End If

        Return val
    End Function

    ''' <summary>
    ''' Null and any text that Integer.TryParse rejects both give 0; "1" gives 1, while "1.0" or "Y"
    ''' gives 0.
    ''' </summary>
    Private Function ConvertToInt(row As DataRow, colName As String) As Integer
        Dim result As Integer
        Dim val As Object
        Dim intOk As Boolean

        Dim nullCheck As Boolean = row.IsNull(colName)

        If Not nullCheck Then
            val = row(colName)
            intOk = Integer.TryParse(val.ToString(), result)
            If Not intOk Then
                Return 0
            End If

            Return result
        End If
        Return 0
    End Function
End Class
