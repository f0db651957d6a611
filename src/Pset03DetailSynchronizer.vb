' Copies rows not yet uploaded from the local SQLite table Pset03Detail into a SQL Server staging
' table, then flags them as uploaded locally. SyncOnce drives the flow: it loads pending rows into
' a DataTable, reshapes them into the staging columns, and bulk-copies them inside one SQL Server
' transaction. Only after that commit does it reopen SQLite and mark each sent row by its Number
' and Day pair. If the copy fails, the transaction rolls back and the exception propagates before
' any marking, so those rows stay pending for the next call.
Imports System.Data.SQLite
Imports System.Data.SqlClient

Public Class Pset03DetailSynchronizer
    Private ReadOnly _sqliteConnStr As String
    Private ReadOnly _sqlServerConnStr As String

    Public Sub New(ByVal sqliteFilePath As String, ByVal sqlServerConnStr As String)
        ' Each method opens and disposes its own SQLite connection from this string, so no
        ' connection is held between calls.
        _sqliteConnStr = $"Data Source={sqliteFilePath};Version=3;"
        _sqlServerConnStr = sqlServerConnStr
    End Sub

    Public Sub SyncOnce(Optional maxCount As Integer = 1000)
        Dim dt = LoadPendingFromSqlite(maxCount)
        ' With Nothing or zero rows the method returns without ever opening a SQL Server
        ' connection.
        Dim noData = (dt Is Nothing OrElse dt.Rows.Count = 0)

        If noData Then
            Return
        End If

        ' ② 連 SQL Server (Stage)
        Using conn As New SqlConnection(_sqlServerConnStr)
            Try
                conn.Open()
            Catch ex As Exception
                Throw
            End Try

            ' The transaction is handed to the bulk copy, so all rows written to the stage table
            ' commit or roll back together.
            Using tran As SqlTransaction = conn.BeginTransaction()
                Try
                    ' 呼叫重構好的新方法
                    InsertRowsToSqlServer_ByBulkCopy(dt, conn, tran)
                    tran.Commit()
                Catch
                    ' Rollback and rethrow skip MarkRowsUploadedInSqlite, leaving every loaded row
                    ' at IsUploaded = 0.
                    tran.Rollback()
                    Throw
                End Try
            End Using
        End Using

        ' ③ 成功後，回到 SQLite 把這幾筆標記為 IsUploaded = 1
        MarkRowsUploadedInSqlite(dt)
    End Sub


    ' ========== ① 從 SQLite 載入待同步資料 → DataTable ==========
    Private Function LoadPendingFromSqlite(Optional maxCount As Integer = 1000) As DataTable
        ' Fill builds this table's columns from the SELECT, so it has no Extra1 column.
        Dim dt As New DataTable()

        Using sqliteConn As New SQLiteConnection(_sqliteConnStr)
            sqliteConn.Open()

            Dim sql As String =
            String.Format(
            "
SELECT
    Number,
    Day,
    operatedtime,
    ProductCode,
    ProductName,
    Quantity,
    Lot
FROM Pset03Detail
WHERE IsUploaded = 0
",
            maxCount
            )

            Using cmd As New SQLiteCommand(sql, sqliteConn)
                Using da As New SQLiteDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
        End Using

        Return dt
    End Function


    ' ========== ② 把資料一次塞到 SQL Server ==========

    Private Sub InsertRowsToSqlServer_ByBulkCopy(ByVal dtFromSqlite As DataTable, ByVal sqlConn As SqlConnection, ByVal tran As SqlTransaction)

        ' ① 準備 CONS_Pset03Detail_Stage 的 Schema (非常重要)
        Dim dtStage As New DataTable()
        ' These names must match the ColumnMappings below, and the column types decide how each
        ' assigned value is converted.
        dtStage.Columns.Add("Number", GetType(String))
        dtStage.Columns.Add("operatedtime", GetType(DateTime))
        dtStage.Columns.Add("ProductCode", GetType(String))
        dtStage.Columns.Add("ProductName", GetType(String))
        dtStage.Columns.Add("Quantity", GetType(Integer))
        dtStage.Columns.Add("Lot", GetType(String))
        dtStage.Columns.Add("Extra1", GetType(String))
        dtStage.Columns.Add("Extra2", GetType(String))
        dtStage.Columns.Add("Day", GetType(String))
        Dim dr As DataRow

        ' ② 將從 SQLite 讀出來的資料填入 Stage 的 DataTable
        For Each rowSource As DataRow In dtFromSqlite.Rows
            dr = dtStage.NewRow()
            dr("Number") = GetStr(rowSource, "Number", 50)
            ' A NULL time becomes Nothing here, which TryParse then rejects.
            Dim rawListed As String = If(Not rowSource.IsNull("operatedtime"), CStr(rowSource("operatedtime")), Nothing)
            Dim wantDate As New DateTime
            Dim badListed As Boolean = Not (DateTime.TryParse(rawListed, wantDate))

            If badListed Then
                ' A missing or unparseable time, such as "abc", is stored as the current local
                ' time rather than failing the row.
                wantDate = DateTime.Now '或設成某預設值, 或 NullValue
            End If

            dr("operatedtime") = wantDate
            dr("ProductCode") = GetStr(rowSource, "ProductCode", 50)
            dr("ProductName") = GetStr(rowSource, "ProductName", 200)
            dr("Quantity") = ConvertToInt(rowSource, "Quantity")
            dr("Lot") = GetStr(rowSource, "Lot", 50)
            ' Extra1 is not among the loaded columns, so GetStr returns "" for every row.
            dr("Extra1") = GetStr(rowSource, "Extra1", 200)
            dr("Extra2") = "Default"
            dr("Day") = GetStr(rowSource, "Day", 50)
            dtStage.Rows.Add(dr)
        Next

        ' ③ 準備 SqlBulkCopy
        Using bulk As New SqlBulkCopy(
        sqlConn,
        SqlBulkCopyOptions.CheckConstraints,
        tran
    )
            ' The copy runs inside the caller's transaction with constraint checking on, sends
            ' 1000 rows per batch, and allows 10 seconds before timing out.
            bulk.DestinationTableName = "WS_Pset03Detail_Stage"
            bulk.BatchSize = 1000
            bulk.BulkCopyTimeout = 10

            ' ④ 欄位對應
            bulk.ColumnMappings.Add("Number", "Number")
            bulk.ColumnMappings.Add("operatedtime", "operatedtime")
            bulk.ColumnMappings.Add("ProductCode", "ProductCode")
            bulk.ColumnMappings.Add("ProductName", "ProductName")
            bulk.ColumnMappings.Add("Quantity", "Quantity")
            bulk.ColumnMappings.Add("Lot", "Lot")
            bulk.ColumnMappings.Add("Extra1", "Extra1")
            bulk.ColumnMappings.Add("Extra2", "Extra2")
            bulk.ColumnMappings.Add("Day", "Day")

            ' ⑤ 寫入資料
            bulk.WriteToServer(dtStage)
        End Using
    End Sub


    ' ========== ③ 成功後把 SQLite 那幾筆標記為已上傳 ==========
    Private Sub MarkRowsUploadedInSqlite(dt As DataTable)
        Using sqliteConn As New SQLiteConnection(_sqliteConnStr)
            sqliteConn.Open()
            Dim sql As String
            ' A row is matched by its Number and Day pair, so every local row sharing that pair
            ' gets flagged.
            sql = "UPDATE Pset03Detail
SET IsUploaded = 1
WHERE Number = @Number AND Day = @Day" '@對抗sql注入

            Using cmd As New SQLiteCommand(sql, sqliteConn)
                ' Both parameters are created once and reused, with only their values replaced on
                ' each loop pass.
                cmd.Parameters.Add("@Number", DbType.String)
                cmd.Parameters.Add("@Day", DbType.String)


                For Each rowSource As DataRow In dt.Rows
                    cmd.Parameters("@Number").Value = rowSource("Number")
                    cmd.Parameters("@Day").Value = rowSource("Day")
                    ' Each update commits on its own because no SQLite transaction wraps them, so
                    ' a failure midway leaves earlier rows already flagged.
                    cmd.ExecuteNonQuery()
                Next
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns "" for NULL or a missing column and never returns Nothing, so callers can use Length safely.
    ''' </summary>
    Private Function GetStr(row As DataRow, colName As String, maxLen As Integer) As String
        Dim s As String = ""
        If row.Table.Columns.Contains(colName) AndAlso Not row.IsNull(colName) Then
            s = row(colName)
        End If

        ' Values are cut to maxLen characters; for example, a 60-character string with maxLen 50
        ' keeps its first 50 characters.
        If s.Length > maxLen Then
            s = s.Substring(0, maxLen)
        End If
        Return s
    End Function

    ''' <summary>
    ''' NULL yields 0, and any other value is turned to text and parsed as an integer. For example,
    ''' "12" gives 12, while "12.5" or "abc" fails the parse and gives 0. The column must exist,
    ''' because IsNull is called on it directly.
    ''' </summary>
    Private Function ConvertToInt(ByVal row As DataRow, ByVal colName As String) As Integer
        ' 這裡先把值讀成 object，以便後面用 TryParse
        Dim raw As Object = Nothing

        ' 如果 DB 裡是 NULL，回傳預設值
        If row.IsNull(colName) Then
            Return 0
        End If

        ' 如果有值，則準備做 TryParse
        raw = row(colName)


        ' 如果本來就已經是數字型別（Short, Integer, Long, Double...），可以先做 CType / Convert
        ' 例如：若 DataTable 中已經有 Int32，直接 Return CInt(raw)
        ' 但為了保險，我們還是以 TryParse 為主。

        ' step 1: 先假定是字串 / 文字型資料，可用 TryParse 做解析
        Dim parsedIntValue As Integer
        Dim parseOK As Boolean = Integer.TryParse(raw.ToString(), parsedIntValue)

        If parseOK Then
            ' 若成功解析到整數，就回傳
            Return parsedIntValue
        Else
            ' 解析失敗，可以回傳 0 或其他預設值
            Return 0
        End If
    End Function

End Class
