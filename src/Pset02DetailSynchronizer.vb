' Copies pending rows from the local SQLite table WarehouseOccupied into a SQL Server table, one
' round per SyncOnce call. A round loads rows whose UploadedAt is NULL and reshapes them into a
' typed DataTable. It then bulk-inserts them inside a SQL Server transaction and, only after that
' commits, stamps UploadedAt on the same SQLite rows. Rows that fail to insert stay unstamped, so
' the next round picks them up again.
Imports System.Data.SqlClient
Imports System.Data.SQLite

Public Class Pset02DetailSynchronizer
    Private ReadOnly _sqliteConnStr As String
    Private ReadOnly _sqlServerConnStr As String
    Public Sub New(sqliteFilePath As String, sqlServerConnStr As String)
        ' The file path is placed directly into the SQLite connection string, and Version=3
        ' selects the SQLite 3 format.
        _sqliteConnStr = $"Data Source={sqliteFilePath};Version=3;"
        _sqlServerConnStr = sqlServerConnStr
    End Sub

    ''' <summary>
    ''' 一轮同步：读SQLite(未上传) -> 批量insert到SQL Server -> 成功后回写UploadedAt
    ''' </summary>
    Public Sub SyncOnce(Optional maxCount As Integer = 1000)
        Dim dtPending As DataTable = LoadPendingFromSqlite(maxCount)
        ' With nothing pending, the round ends before any SQL Server connection is opened.
        If dtPending Is Nothing OrElse dtPending.Rows.Count = 0 Then Exit Sub

        Using conn As New SqlConnection(_sqlServerConnStr)
            Try
                conn.Open()
            Catch ex As Exception
                Throw
            End Try
            Using tran = conn.BeginTransaction()
                Try
                    ' The bulk copy is bound to this transaction, so on any exception the Rollback
                    ' undoes the whole batch and the rethrow skips the SQLite stamping below.
                    InsertRowsToSqlServer_ByBulkCopy(dtPending, conn, tran)
                    tran.Commit()
                Catch
                    tran.Rollback()
                    Throw
                End Try
            End Using
        End Using

        ' This is reached only after Commit succeeds; if stamping fails here, the committed rows
        ' remain unstamped and a later round sends them again.
        MarkRowsUploadedInSqlite(dtPending)
    End Sub

    ''' <summary>
    ''' 读取SQLite未上传记录到DataTable
    ''' </summary>
    Private Function LoadPendingFromSqlite(Optional maxCount As Integer = 1000) As DataTable
        Dim dt As New DataTable

        Using sqliteConn As New SQLiteConnection(_sqliteConnStr)
            sqliteConn.Open()

            ' Because maxCount is an Integer, only digits reach the LIMIT clause; the default 1000
            ' gives LIMIT 1000.
            Dim sql = String.Format("
SELECT * 
FROM WarehouseOccupied
WHERE UploadedAt IS NULL
ORDER BY UploadedAt
LIMIT {0}
", maxCount)
            Using cmd As New SQLiteCommand(sql, sqliteConn)
                Using da As New SQLiteDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
        End Using

        Return dt
    End Function

    ''' <summary>
    ''' 用 SqlBulkCopy 插入到 SQL Server
    ''' </summary>
    Private Sub InsertRowsToSqlServer_ByBulkCopy(dtFromSqlite As DataTable, sqlConn As SqlConnection, tran As SqlTransaction)
        ' 1) 构建一个和 SQL Server 目标表结构一致的 DataTable
        '    这里和 SQL Server 主表字段一致
        Dim dtBulk As New DataTable()

        ' Column names and types here must match the ColumnMappings below, which map each column
        ' to a destination column of the same name.
        dtBulk.Columns.Add(GetText(262050), GetType(String))
        dtBulk.Columns.Add(GetText(262148), GetType(Date))
        dtBulk.Columns.Add(GetText(254814), GetType(String))
        dtBulk.Columns.Add(GetText(263418), GetType(String))
        dtBulk.Columns.Add(GetText(265904), GetType(Integer))
        dtBulk.Columns.Add(GetText(266014), GetType(String))
        dtBulk.Columns.Add(GetText(265042), GetType(String))
        dtBulk.Columns.Add(GetText(265132), GetType(String))

        ' 把 SQLite 行拷到 bulk 表中
        For Each row As DataRow In dtFromSqlite.Rows
            Dim r = dtBulk.NewRow()

            r(GetText(262050)) = GetStr(row, GetText(262050), 50)

            ' UploadedAt
            Dim uploadedAtStr As String = If(row.IsNull(GetText(262148)), Nothing, CStr(row(GetText(262148))))
            Dim uploadedAt As DateTime
            ' If the source value is NULL or text that DateTime cannot parse, the current local
            ' time is used instead.
            If Not DateTime.TryParse(uploadedAtStr, uploadedAt) Then uploadedAt = DateTime.Now
            r(GetText(262148)) = uploadedAt

            ' 下面各字段：按你的主表需求来
            r(GetText(254814)) = GetStr(row, GetText(254814), 50)
            r(GetText(263418)) = GetStr(row, GetText(263418), 200)
            r(GetText(265904)) = ConvertToInt(row, GetText(265904))
            r(GetText(266014)) = GetStr(row, GetText(266014), 50)
            ' Every row gets the same fixed text from GetText(269468) rather than a value from
            ' SQLite.
            r(GetText(265042)) = GetText(269468)
            r(GetText(265132)) = GetStr(row, GetText(265132), 50)

            dtBulk.Rows.Add(r)
        Next

        ' CheckConstraints makes SQL Server enforce table constraints during the insert, so a
        ' violating row fails the whole call.
        Using bulk As New SqlBulkCopy(sqlConn, SqlBulkCopyOptions.CheckConstraints, tran)
            bulk.DestinationTableName = GetText(1166630)

            bulk.BatchSize = 1000
            ' BulkCopyTimeout is in seconds, and each batch sends up to 1000 rows.
            bulk.BulkCopyTimeout = 10

            bulk.ColumnMappings.Add(GetText(262050), GetText(262050))
            bulk.ColumnMappings.Add(GetText(262148), GetText(262148))
            bulk.ColumnMappings.Add(GetText(254814), GetText(254814))
            bulk.ColumnMappings.Add(GetText(263418), GetText(263418))
            bulk.ColumnMappings.Add(GetText(265904), GetText(265904))
            bulk.ColumnMappings.Add(GetText(266014), GetText(266014))
            bulk.ColumnMappings.Add(GetText(265042), GetText(265042))
            bulk.ColumnMappings.Add(GetText(265132), GetText(265132))

            bulk.WriteToServer(dtBulk)
        End Using
    End Sub

    ''' <summary>
    ''' 上传成功后，回写 UploadedAt
    ''' </summary>

    Private Sub MarkRowsUploadedInSqlite(dt As DataTable)

        Using sqliteConn As New SQLiteConnection(_sqliteConnStr)
            sqliteConn.Open()

            Dim upd = "
UPDATE WarehouseOccupied
SET UploadedAt = @upTime
WHERE SetBoxBarcode = @SetBoxBarcode
"
            Using cmd As New SQLiteCommand(upd, sqliteConn)
                ' The parameters are added once and reused; only the key value changes per row.
                cmd.Parameters.Add(GetText(1162276), DbType.Int64)
                ' One timestamp is taken before the loop, so every row stamped in this round gets
                ' the same UploadedAt.
                cmd.Parameters.Add("@upTime", DbType.DateTime).Value = DateTime.Now

                For Each row As DataRow In dt.Rows
                    ' The key is converted with CLng, so a NULL or non-numeric key throws and
                    ' stops the loop partway.
                    cmd.Parameters(GetText(1162276)).Value = CLng(row(GetText(1162292)))
                    cmd.ExecuteNonQuery()
                Next
            End Using

        End Using
    End Sub

    '========== 工具函数 ==========

    Private Function GetStr(row As DataRow, colName As String, maxLen As Integer) As String
        ' IsNull is True for a NULL value, which is then turned into an empty string.
        Dim hasCol = row.IsNull(colName)
        Dim s As String = ""
        If Not hasCol Then
            s = CStr(row(colName))
        End If

        Dim tooLong = (s.Length > maxLen)
        If tooLong Then
            ' Values are cut rather than rejected; for example, a 60-character value with maxLen
            ' 50 keeps its first 50 characters.
            s = s.Substring(0, maxLen)
        End If

        Return s
    End Function

    Private Function ConvertToInt(row As DataRow, colName As String) As Integer
        Dim hasCol = row.IsNull(colName)
        If hasCol Then Return 0

        Dim tmp As Object = row(colName)

        Dim n As Integer
        ' The value is parsed from its text form, so "12" gives 12, while "12.5" or "abc" give 0.
        Dim ok = Integer.TryParse(tmp.ToString(), n)
        If ok Then Return n

        Return 0
    End Function

    Private Shared Function GetText(id As Integer) As String
        ' CStr turns whatever the shared lookup returns for this id into a String.
        Return CStr(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(id))
    End Function

End Class
