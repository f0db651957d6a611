' Copies rows flagged pending_upload=1 from a local SQLite table into the SQL Server table of the
' same name, then clears their flag. SyncOnce drives the sequence: it loads up to maxCount pending
' rows together with their rowid, reshapes them into typed columns, and bulk-inserts them inside
' one SQL Server transaction. Only after that commit does it update the SQLite flags one row at a
' time by rowid. The two connection strings are the only shared state, and each step opens and
' closes its own connection.
Imports System.Data.SQLite
Imports System.Data.SqlClient

Public Class Pset06DetailSynchronizer

    ''' <summary>
    ''' Built from the file path in the constructor and used by both the load step and the
    ''' flag-clearing step.
    ''' </summary>
    Private ReadOnly _sqliteConnStr As String
    Private ReadOnly _sqlServerConnStr As String

    ''' <summary>
    ''' 建構子：傳入 SQLite 檔案路徑 + SQL Server 連線字串
    ''' </summary>
    Public Sub New(sqliteFilePath As String, sqlServerConnStr As String)
        _sqliteConnStr = $"Data Source={sqliteFilePath}" ' 適用 System.Data.SQLite
        _sqlServerConnStr = sqlServerConnStr
    End Sub

    ''' <summary>
    ''' 對外 public 方法：同步一次，最多處理 maxCount 筆。
    ''' </summary>
    Public Sub SyncOnce(Optional maxCount As Integer = 1000)
        '1) 從 SQLite 拉 pending_upload=1 的資料
        Dim dtFromSqlite As DataTable = LoadPendingFromSqlite(maxCount)
        ' An empty batch returns before any SQL Server connection is opened.
        If dtFromSqlite Is Nothing OrElse dtFromSqlite.Rows.Count = 0 Then
            ' 沒有資料
            Exit Sub
        End If
        '2) 直接用 DataTable → SQL Server (BulkCopy)
        Using sqlConn As New SqlConnection(_sqlServerConnStr)
            sqlConn.Open()
            ' 開啟交易（可選，但建議讓一批同步要嘛成功要嘛失敗）
            Dim tran As SqlTransaction = sqlConn.BeginTransaction()
            ' If the bulk copy fails, the rollback undoes the whole batch and Throw rethrows the
            ' original exception. MarkRowsUploadedInSqlite is then never reached, so the rows stay
            ' pending for the next call.
            Try
                ' 3) 執行 BulkCopy，傳入 DataTable
                InsertRowsToSqlServer_ByBulkCopy(dtFromSqlite, sqlConn, tran)

                ' 4) Insert 成功就 Commit
                tran.Commit()
            Catch ex As Exception
                tran.Rollback()
                Throw
            Finally
                If tran IsNot Nothing Then tran.Dispose()
            End Try
        End Using

        '5) 將 SQLite 那些 rows 更新為 pending_upload=0
        MarkRowsUploadedInSqlite(dtFromSqlite)
    End Sub

    ''' <summary>
    ''' 從 SQLite 拉 pending_upload=1 的前 N 筆資料，回傳 DataTable
    ''' </summary>
    Private Function LoadPendingFromSqlite(Optional maxCount As Integer = 1000) As DataTable
        Dim dt As New DataTable()

        Using conn2 As New SQLiteConnection(_sqliteConnStr)
            conn2.Open()

            ' 編寫 select，SQLite beta 版或新版都有支援 UPDATE...RETURNING，
            ' 為了兼容舊版 System.Data.SQLite，可以先用 Select + Update 分兩步做。
            ' 這裡示範 Select：
            Dim sql As String = $"
            SELECT rowid, *
            FROM Pset_06_Detail_A
            WHERE pending_upload=1
            LIMIT {maxCount}
            "
            ' rowid is selected alongside every column so the later UPDATE can target exactly
            ' these rows. maxCount is an Integer placed into the text, so the default gives LIMIT
            ' 1000.
            Using cmd2 As New SQLiteCommand(sql, conn2)
                Using adapter As New SQLiteDataAdapter(cmd2)
                    adapter.Fill(dt)
                End Using
            End Using
        End Using

        Return dt
    End Function

    ''' <summary>
    ''' 利用 SqlBulkCopy 將 DataTable (dtFromSqlite) 的資料直接寫入 SQL Server
    ''' </summary>
    Private Sub InsertRowsToSqlServer_ByBulkCopy(dtFromSqlite As DataTable, sqlConn As SqlConnection, tran As SqlTransaction)

        ' The upload table fixes one .NET type per destination column, so values read from SQLite
        ' are converted here rather than passed through as read.
        Dim dtForUpload As New DataTable()

        ' 1) 在 dtForUpload 中建立 column
        ' 考慮到 SQL Server 目的表(Pset_06_Detail_A)的欄位型態，例如 int/datetime/nvarchar
        dtForUpload.Columns.Add("Barcode", GetType(String))
        dtForUpload.Columns.Add("CreateTime", GetType(DateTime))
        dtForUpload.Columns.Add("Pset_06_Detail_Id", GetType(String))
        dtForUpload.Columns.Add("Pset_06_Id", GetType(String))
        dtForUpload.Columns.Add("Total_Degree", GetType(Integer))
        dtForUpload.Columns.Add("Remark", GetType(String))
        dtForUpload.Columns.Add("Source", GetType(String))
        dtForUpload.Columns.Add("Pitch", GetType(String))

        ' 2) 將 dtFromSqlite 資料逐行複製到 dtForUpload
        For Each row As DataRow In dtFromSqlite.Rows
            Dim newRow = dtForUpload.NewRow()

            ' 對照表：SQLite -> SQL Server
            ' 可以自行決定是否做必要的資料轉換或驗證
            newRow("Barcode") = GetStr(row, "Barcode", 50)

            ' A null becomes Nothing, which TryParse rejects. So a null or unparsable CreateTime,
            ' such as "abc", is replaced by the current local time.
            Dim tmp As String = If(row.IsNull("CreateTime"), Nothing, CStr(row("CreateTime")))
            Dim dt As DateTime
            If Not DateTime.TryParse(tmp, dt) Then
                dt = DateTime.Now
            End If
            newRow("CreateTime") = dt

            newRow("Pset_06_Detail_Id") = GetStr(row, "Pset_06_Detail_Id", 50)
            newRow("Pset_06_Id") = GetStr(row, "Pset_06_Id", 200)
            newRow("Total_Degree") = ConvertToInt(row, "Total_Degree")
            newRow("Remark") = GetStr(row, "Remark", 200)
            ' Source is a constant written on every row, not a value copied from SQLite.
            newRow("Source") = "SQLite"
            newRow("Pitch") = GetStr(row, "Pitch", 50)

            dtForUpload.Rows.Add(newRow)
        Next

        ' 3) 用 SqlBulkCopy，將 dtForUpload 寫入 SQL Server
        Using bulk As New SqlBulkCopy(sqlConn,
                SqlBulkCopyOptions.CheckConstraints, tran)

            ' 設置目標表
            bulk.DestinationTableName = "Pset_06_Detail_A"
            ' BatchSize equals the default maxCount, so a default-sized load goes to the server in
            ' one batch. Larger loads are split into batches but still share the same external
            ' transaction. The timeout is in seconds for the whole write.
            bulk.BatchSize = 1000
            bulk.BulkCopyTimeout = 10 ' 逾時秒數

            ' 若 SQL Server 欄位名稱與 dtForUpload 欄位名稱一致，可以直接 BulkCopy
            ' 但安全起見，通常做欄位對應( mapping )最保險
            bulk.ColumnMappings.Add("Barcode", "Barcode")
            ' Mappings pair columns by name. With CheckConstraints, the destination table's
            ' constraints are enforced during the insert, so a violating row makes WriteToServer
            ' throw.
            bulk.ColumnMappings.Add("CreateTime", "CreateTime")
            bulk.ColumnMappings.Add("Pset_06_Detail_Id", "Pset_06_Detail_Id")
            bulk.ColumnMappings.Add("Pset_06_Id", "Pset_06_Id")
            bulk.ColumnMappings.Add("Total_Degree", "Total_Degree")
            bulk.ColumnMappings.Add("Remark", "Remark")
            bulk.ColumnMappings.Add("Source", "Source")
            bulk.ColumnMappings.Add("Pitch", "Pitch")

            ' 執行寫入
            bulk.WriteToServer(dtForUpload)
        End Using

    End Sub

    ''' <summary>
    ''' DataTable(dtFromSqlite) 的資料成功上傳後，把 SQLite 對應的 pending_upload=0
    ''' </summary>
    Private Sub MarkRowsUploadedInSqlite(dt As DataTable)
        Using conn2 As New SQLiteConnection(_sqliteConnStr)
            conn2.Open()
            ' 若只依據 rowid 來更新
            Dim sql As String = "UPDATE Pset_06_Detail_A SET pending_upload=0 WHERE rowid=@rid"
            Using cmd2 As New SQLiteCommand(sql, conn2)
                ' The parameter is created once and its value is replaced for each row. Each
                ' ExecuteNonQuery runs without a transaction, so each update stands on its own.
                cmd2.Parameters.Add("@rid", DbType.Int64)
                For Each row As DataRow In dt.Rows
                    ' The rowid column selected in LoadPendingFromSqlite is converted to Long to
                    ' match the Int64 parameter.
                    cmd2.Parameters("@rid").Value = CLng(row("rowid"))
                    cmd2.ExecuteNonQuery()
                Next
            End Using
        End Using
    End Sub

#Region "資料型態轉換"
    ''' <summary>
    ''' A DB null becomes an empty string, and text longer than maxLen is cut. For example, a
    ''' 60-character Barcode with maxLen 50 keeps its first 50 characters.
    ''' </summary>
    Private Function GetStr(row As DataRow, colName As String, maxLen As Integer) As String
        Dim result As String = "" ' 預設為空字串

        ' 若欄位為 DB NULL，就保持空字串
        If Not row.IsNull(colName) Then
            result = CStr(row(colName))
        End If

        ' 若長度超過 maxLen，就截斷
        If result.Length > maxLen Then
            result = result.Substring(0, maxLen)
        End If

        Return result
    End Function

    ''' <summary>
    ''' A null value gives 0. Other values are parsed from their ToString text, so "12" gives 12,
    ''' while "12.5" or a number beyond the Int32 range also gives 0.
    ''' </summary>
    Private Function ConvertToInt(row As DataRow, colName As String) As Integer
        If row.IsNull(colName) Then
            Return 0
        End If

        Dim value As Object = row(colName)

        Dim num As Integer
        If Integer.TryParse(value.ToString(), num) Then
            Return num
        Else
            ' 無法轉換的話，就傳回預設值，例如 0
            Return 0
        End If
    End Function
#End Region

End Class
