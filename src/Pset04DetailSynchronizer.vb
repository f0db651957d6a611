' Copies rows whose synced_to_sql_flag is 0 from the SQLite table returned_detail into the SQL
' Server table Pset04Detail, then flags them as synced in SQLite. SyncOnce runs three steps in a
' fixed order. First it loads a bounded batch of pending rows, each joined with the newest
' returned_summary row for its body_code. Next it bulk-inserts that batch inside one SQL Server
' transaction. Only after the commit does it set the flag to 1 for each loaded pkid. The DataTable
' from the first step is passed to both later steps, and its pkid column links each inserted row
' back to its SQLite source.
Imports System.Data.SQLite
Imports System.Data.SqlClient

''' <summary>
''' 將 SQLite 的 returned_detail 上傳到 SQL Server 的 Pset04Detail
''' 最小可行版：只實作「上傳新資料」，不處理刪除/修改同步
''' </summary>
Public Class Pset04DetailSynchronizer

    Private ReadOnly _sqliteConnStr As String
    Private ReadOnly _sqlServerConnStr As String

    Public Sub New(sqliteFilePath As String, sqlServerConnStr As String)
        ' Only the connection string is kept, and every method opens and disposes its own SQLite
        ' connection.
        _sqliteConnStr = $"Data Source={sqliteFilePath};Version=3;"
        _sqlServerConnStr = sqlServerConnStr
    End Sub

    ''' <summary>
    ''' 掃描 SQLite 中 synced_to_sql_flag = 0 的資料，批次寫入 SQL Server
    ''' 寫入成功後，將 synced_to_sql_flag 更新為 1
    ''' </summary>
    Public Sub SyncOnce(Optional maxCount As Integer = 1000)

        ' Step 1: 從 SQLite 取出待上傳資料
        Dim dtFromSqlite As DataTable = LoadPendingFromSqlite(maxCount)

        ' An empty batch returns before any SQL Server connection or transaction is opened, so
        ' nothing is written and no SQLite rows are updated.
        If dtFromSqlite Is Nothing OrElse dtFromSqlite.Rows.Count = 0 Then
            Return   ' 沒有待上傳資料，直接結束
        End If

        ' Step 2: 用 SqlBulkCopy 批次寫入 SQL Server
        Using sqlConn As New SqlClient.SqlConnection(_sqlServerConnStr)
            sqlConn.Open()
            Using tran = sqlConn.BeginTransaction()
                ' Any failure in the bulk copy rolls back and rethrows, so the marking step is
                ' never reached and the rows keep flag 0 for the next call.
                Try
                    InsertRowsToSqlServer_ByBulkCopy(dtFromSqlite, sqlConn, tran)
                    tran.Commit()
                Catch
                    tran.Rollback()
                    Throw
                End Try
            End Using
        End Using

        ' Step 3: SqlBulkCopy 全部成功後，更新 SQLite 的 synced_to_sql_flag
        MarkRowsUploadedInSqlite(dtFromSqlite)

    End Sub

    ''' <summary>
    ''' 從 SQLite 讀取尚未同步的資料（synced_to_sql_flag = 0），
    ''' 只取本次要上傳所需欄位，以 LIMIT 限制筆數
    ''' 欄位說明：
    '''   pkid      — SQLite 主鍵，上傳成功後以此對應回填
    '''   result    — detail 代碼（例：#NoDevice）
    '''   result0   — detail 描述（例：缺少設備）
    '''   createdAt — detail 時間，上傳時轉成 DateTime
    '''   slot      — detail Slot 編號
    '''   body_code — detail 的 body_code
    '''   result1   — summary 描述（例：缺少設備槽件）
    '''   serial    — summary 的 Serial 欄位
    ''' </summary>
    Private Function LoadPendingFromSqlite(Optional maxCount As Integer = 1000) As DataTable

        Dim dt As New DataTable()

        Using sqliteConn As New SQLiteConnection(_sqliteConnStr)

            sqliteConn.Open()

            ' For each body_code, the subquery keeps only the returned_summary row with the
            ' largest pkid. The LEFT JOIN keeps detail rows that have no summary, and their
            ' result1 and serial come back null. There is no ORDER BY, so when more than maxCount
            ' rows are pending, SQLite decides which rows fill the batch.
            Dim sql As String =
                "SELECT " &
                "    rd.pkid, " &          ' 必要欄位：同步完成後需要知道回填哪一筆
                "    rd.result, " &         ' detail 代碼，對應 SQL Server 的 result
                "    rd.result_chinese AS result0, " &     ' detail 描述，對應 SQL Server 的 result0
                "    rd.created_at AS createdAt, " &    ' detail 時間，對應 SQL Server 的 createdAt
                "    rd.slot, " &
                "    rd.body_code, " &
                "    sum.result_chinese AS result1, " &    ' summary 描述，對應 SQL Server 的 result1
                "    sum.serial " &        ' summary 的 Serial，對應 SQL Server 的 serial
                "FROM returned_detail AS rd " &
                "LEFT JOIN ( " &
                "    SELECT body_code, result_chinese, serial " &
                "    FROM returned_summary " &
                "    WHERE pkid = (SELECT MAX(pkid) FROM returned_summary AS s2 " &
                "                  WHERE s2.body_code = returned_summary.body_code) " &
                ") AS sum ON sum.body_code = rd.body_code " &
                "WHERE rd.synced_to_sql_flag = 0 " &
                $"LIMIT {maxCount}"

            Using cmd As New SQLiteCommand(sql, sqliteConn)

                Using adapter As New SQLiteDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using

            End Using

        End Using

        Return dt

    End Function

    ''' <summary>
    ''' Runs on the caller's connection and transaction, so the rows become permanent only when
    ''' SyncOnce commits. pkid is read but not copied to the destination.
    ''' </summary>
    Private Sub InsertRowsToSqlServer_ByBulkCopy(
    dtFromSqlite As DataTable,
    sqlConn As SqlConnection,
    tran As SqlTransaction)

        ' ========= 1. 準備符合 SQL Server Pset04Detail schema 的 DataTable =========

        Dim dtSql As New DataTable()

        ' 欄位型別要與 SQL Server 一致，或可相容
        dtSql.Columns.Add("result", GetType(String))
        dtSql.Columns.Add("createdAt", GetType(DateTime))
        dtSql.Columns.Add("result0", GetType(String))
        dtSql.Columns.Add("result1", GetType(String))
        dtSql.Columns.Add("serial", GetType(Integer))
        dtSql.Columns.Add("body_code", GetType(String))
        dtSql.Columns.Add("creator", GetType(String))
        dtSql.Columns.Add("slot", GetType(String))

        ' ========= 2. 把 SQLite 欄位轉成 Pset04Detail 的欄位 =========
        Dim rowSql As DataRow
        Dim tarTime As DateTime
        Dim tarStr As String
        For Each rowSqlite As DataRow In dtFromSqlite.Rows
            rowSql = dtSql.NewRow()

            ' Strings are cut to a fixed length. For example, a 60-character result keeps only its
            ' first 50 characters, and a null result becomes an empty string.
            rowSql("result") = GetStr(rowSqlite, "result", 50)
            ' A null or unparseable createdAt makes TryParse fail, so the row is stamped with the
            ' current local time instead.
            tarStr = If(Not rowSqlite.IsNull("createdAt"), CStr(rowSqlite("createdAt")), Nothing)
            If Not DateTime.TryParse(tarStr, tarTime) Then
                tarTime = Date.Now
            End If
            rowSql("createdAt") = tarTime
            rowSql("result0") = GetStr(rowSqlite, "result0", 50)
            rowSql("result1") = GetStr(rowSqlite, "result1", 200)
            ' A null or non-numeric serial, such as one from a detail row with no matching
            ' summary, is stored as 0.
            rowSql("serial") = ConvertToInt(rowSqlite, "serial")
            rowSql("body_code") = GetStr(rowSqlite, "body_code", 200)
            rowSql("creator") = "TELVIRIX"
            rowSql("slot") = GetStr(rowSqlite, "slot", 50)

            dtSql.Rows.Add(rowSql)
        Next

        ' ========= 3. 設定 SqlBulkCopy =========
        Using bulk As New SqlClient.SqlBulkCopy(
            sqlConn,
            SqlClient.SqlBulkCopyOptions.CheckConstraints,
            tran)

            ' The CheckConstraints option makes the server enforce table constraints during the
            ' insert, so one violating row fails the whole WriteToServer call.
            bulk.DestinationTableName = "Pset04Detail"

            ' 建議設定：每批大小，可依資料量與網路狀況調整
            bulk.BatchSize = 1000
            ' 逾時時間（秒），可依資料量與網路狀況調整
            bulk.BulkCopyTimeout = 10

            ' ========= 4. 明確定義欄位對應，避免欄位數變動造成問題 =========
            bulk.ColumnMappings.Add("result", "result")
            ' The columns are mapped by name, so the column order of dtSql does not need to match
            ' the column order of the destination table.
            bulk.ColumnMappings.Add("createdAt", "createdAt")
            bulk.ColumnMappings.Add("result0", "result0")
            bulk.ColumnMappings.Add("result1", "result1")
            bulk.ColumnMappings.Add("serial", "serial")
            bulk.ColumnMappings.Add("body_code", "body_code")
            bulk.ColumnMappings.Add("creator", "creator")
            bulk.ColumnMappings.Add("slot", "slot")

            ' ========= 5. 執行寫入 =========
            bulk.WriteToServer(dtSql)

        End Using

    End Sub

    ''' <summary>
    ''' SqlBulkCopy 完成後，將剛上傳的資料逐筆標記為已同步
    ''' </summary>
    Private Sub MarkRowsUploadedInSqlite(dt As DataTable)

        Using sqliteConn As New SQLiteConnection(_sqliteConnStr)
            sqliteConn.Open()

            Dim updateSql As String = "UPDATE returned_detail SET synced_to_sql_flag = 1 WHERE pkid = @Pkid"

            Using updateCmd As New SQLiteCommand(updateSql, sqliteConn)

                ' The parameter is created once and its value is reset for each row, which reuses
                ' a single command for the whole batch.
                updateCmd.Parameters.Add("@Pkid", DbType.Int64)

                For Each row As DataRow In dt.Rows

                    updateCmd.Parameters("@Pkid").Value =
                        CType(row("pkid"), Long)

                    updateCmd.ExecuteNonQuery()

                Next

            End Using

        End Using

    End Sub

    ' ===== Helper =====
    Private Function GetStr(row As DataRow, colName As String, maxLen As Integer) As String
        ' Starting from an empty string means a null column returns "" rather than Nothing.
        Dim s As String = ""
        If Not row.IsNull(colName) Then
            s = CStr(row(colName))
        End If
        If s.Length > maxLen Then
            s = s.Substring(0, maxLen)
        End If
        Return s
    End Function

    Private Function ConvertToInt(row As DataRow, colName As String) As Integer
        Dim v As Object
        Dim i As Integer
        Dim ok As Boolean
        If row.IsNull(colName) Then
            Return 0
        End If

        ' The value is parsed from its string form. An Int64 of 42 gives "42" and returns 42,
        ' while "12.0" or a value above Integer.MaxValue fails to parse and returns 0.
        v = row(colName)

        ' 用字串來 try-parse，最穩定
        ok = Integer.TryParse(v.ToString(), i)
        If ok Then
            Return i
        End If

        ' 不能 parse 就給 0
        Return 0
    End Function

End Class
