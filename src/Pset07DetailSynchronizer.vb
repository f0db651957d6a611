' Copies pending Pset07Details rows from a local SQLite file into the SQL Server table
' dbo.Pset07Details, one batch per SyncOnce call. SyncOnce loads up to maxCount rows whose
' UploadedFlag is 0 and reshapes them into a new DataTable. It then bulk-copies that table inside
' a SQL Server transaction. Only after that transaction commits does it set UploadedFlag = 1 on
' the same rows in SQLite, so a failed upload leaves them pending for the next call. Both
' connection strings are fixed at construction, and each step opens and disposes its own
' connection.
Imports System.Data.SQLite
Imports System.Data.SqlClient

Public Class Pset07DetailSynchronizer
    Private ReadOnly _sqliteConnStr As String
    Private ReadOnly _sqlServerConnStr As String

    Public Sub New(sqliteFilePath As String, sqlServerConnStr As String)
        ' Callers supply only the file path, and every SQLite connection in this class is built
        ' from this one string.
        _sqliteConnStr = $"Data Source={sqliteFilePath};Version=3;"
        _sqlServerConnStr = sqlServerConnStr
    End Sub

    Public Sub SyncOnce(Optional maxCount As Integer = 1000)

        Dim dtFromSqlite As DataTable = LoadPendingFromSqlite(maxCount)
        Dim hasData As Boolean
        ' A null or empty batch returns before any SQL Server connection is opened, so an idle
        ' call costs one SQLite query.
        If dtFromSqlite Is Nothing OrElse dtFromSqlite.Rows.Count = 0 Then
            hasData = False
        Else
            hasData = True
        End If
        If Not hasData Then Return


        Using sqlConn As New SqlConnection(_sqlServerConnStr)
            sqlConn.Open()

            ' The bulk copy is enlisted in this transaction. On any exception the transaction is
            ' rolled back and the exception rethrown, so MarkRowsUploadedInSqlite is skipped and
            ' the rows stay at UploadedFlag = 0 to be read again on the next call.
            Using tran As SqlTransaction = sqlConn.BeginTransaction()
                Try
                    ' ✅ 直接用 DataTable + SqlBulkCopy 寫入
                    InsertRowsToSqlServer_ByBulkCopy(dtFromSqlite, sqlConn, tran)
                    tran.Commit()
                Catch
                    tran.Rollback()
                    Throw
                End Try
            End Using
        End Using


        ' ✅ 成功後把這批在 SQLite 標記 UploadedFlag = 1
        MarkRowsUploadedInSqlite(dtFromSqlite)
    End Sub

    ' ------------ 1) 從 SQLite 讀出待上傳的資料 ------------ '
    Private Function LoadPendingFromSqlite(Optional maxCount As Integer = 1000) As DataTable

        Dim dt As New DataTable()

        Using conn As New SQLiteConnection(_sqliteConnStr)
            conn.Open()

            ' Rows come in ascending ID order, capped by maxCount, so repeated calls work through
            ' the backlog oldest first. Pset07DetailID is selected so the same rows can be flagged
            ' afterwards.
            Dim sql As String =
            $"SELECT Pset07DetailID, ProductionId, ProductionSerial, ProductESN,
                     IEESN, PowerSN, PTSN, OCV, RVCO2, IAC, FregVac,
                     FregIAC, CurrentPF, CurrentTHD, PowerQ, StarDate, FinishDate,
                     ResultJson, ProductName, ProductionErrorCode, LogDateTime, 
                     Employee, InphaseCurrentSensor, QuadratureCurrentSensor, Modbus_NM, AcceHLen, AcceLLen, CoAcceHLen, CoAcceLLen
              FROM Pset07Details
              WHERE UploadedFlag = 0
              ORDER BY Pset07DetailID
              LIMIT {maxCount};"

            Using cmd As New SQLiteCommand(sql, conn)
                Using da As New SQLiteDataAdapter(cmd)
                    ' Fill gives each column the type the provider reports, and the measurement
                    ' columns carry that type on to SQL Server.
                    da.Fill(dt)
                End Using
            End Using
        End Using

        Return dt
    End Function

    ' ------------ 2) 用 SqlBulkCopy 將 DataTable 寫入 SQL Server ------------ '
    Private Sub InsertRowsToSqlServer_ByBulkCopy(dtFromSqlite As DataTable,
                                             sqlConn As SqlConnection,
                                             tran As SqlTransaction)

        ' --- 建一個要送到 SQL Server 的暫存 DataTable (欄位名稱跟 DB 對齊) ---
        Dim dtForSql As New DataTable()

        ' 不帶入 Pset07DetailID, UploadedFlag, UploadedTime, CreatedAt
        dtForSql.Columns.Add("ProductionSerial", GetType(String))
        dtForSql.Columns.Add("LogDateTime", GetType(DateTime))
        dtForSql.Columns.Add("Modbus_NM", GetType(String))
        dtForSql.Columns.Add("ProductESN", GetType(String))
        dtForSql.Columns.Add("PowerSN", GetType(String))
        dtForSql.Columns.Add("ProductionId", GetType(Integer))
        dtForSql.Columns.Add("ResultJson", GetType(String))
        dtForSql.Columns.Add("ProductionErrorCode", GetType(String))
        dtForSql.Columns.Add("Employee", GetType(String))
        dtForSql.Columns.Add("ProductName", GetType(String))
        dtForSql.Columns.Add("IEESN", GetType(String))
        ' The measurement columns go as loaded, with their own types and names.
        Dim measureCols As String() = {"PTSN", "OCV", "RVCO2", "IAC", "FregVac", "FregIAC", "CurrentPF", "CurrentTHD", "PowerQ", "StarDate", "FinishDate",
                                       "InphaseCurrentSensor", "QuadratureCurrentSensor", "AcceHLen", "AcceLLen", "CoAcceHLen", "CoAcceLLen"}
        For Each c As String In measureCols
            ' Each measurement column takes the DataType of the loaded column, so every name in
            ' measureCols must also appear in the SELECT of LoadPendingFromSqlite.
            dtForSql.Columns.Add(c, dtFromSqlite.Columns(c).DataType)
        Next

        '  把來源 rows 轉成我們要送的格式
        For Each r As DataRow In dtFromSqlite.Rows
            Dim newRow As DataRow = dtForSql.NewRow()


            ' GetStr turns null into an empty string and cuts the value to the given length, so no
            ' null reaches these text columns.
            newRow("ProductionSerial") = GetStr(r, "ProductionSerial", 50)

            ' LogDateTime：你如果是存 "2025-11-14 13:28:12.832"，在來源 r 裡可能是 string
            ' 這裡要先轉成真正的 DateTime（如果 r("LogDateTime") 已經是 DateTime 可以直接指定）
            Dim logDtStr As String = If(r.IsNull("LogDateTime"), Nothing, CStr(r("LogDateTime")))
            Dim logDt As DateTime

            ' The value goes through CStr first, so stored text and a DateTime both end up as a
            ' string. When TryParse fails, as with a null (Nothing) or unparsable text, the row is
            ' stamped with the local current time instead.
            If DateTime.TryParse(logDtStr, logDt) Then
                newRow("LogDateTime") = logDt
            Else
                newRow("LogDateTime") = DateTime.Now
            End If

            newRow("Modbus_NM") = GetStr(r, "Modbus_NM", 50)
            newRow("ProductESN") = GetStr(r, "ProductESN", 200)
            newRow("PowerSN") = GetStr(r, "PowerSN", 200)
            ' A null or non-integer ProductionId is sent as 0.
            newRow("ProductionId") = ConvertToInt(r, "ProductionId")

            newRow("ResultJson") = GetStr(r, "ResultJson", 200)
            newRow("ProductionErrorCode") = GetStr(r, "ProductionErrorCode", 200)
            newRow("Employee") = GetStr(r, "Employee", 200)
            ' ProductName is the same fixed text for every row, whatever value was loaded.
            newRow("ProductName") = "PSET07"
            newRow("IEESN") = GetStr(r, "IEESN", 50)
            For Each c As String In measureCols
                ' Measurement values, nulls included, are copied unchanged.
                newRow(c) = r(c)
            Next

            dtForSql.Rows.Add(newRow)
        Next

        ' -----  用 SqlBulkCopy 真正 BulkInsert ----- '
        Using bulk As New SqlBulkCopy(sqlConn, SqlBulkCopyOptions.CheckConstraints, tran)
            bulk.DestinationTableName = "dbo.Pset07Details"
            ' With the default load of 1000 rows, one batch covers a whole SyncOnce call. The copy
            ' fails if it runs longer than 10 seconds.
            bulk.BatchSize = 1000          ' 視情況調整
            bulk.BulkCopyTimeout = 10      ' 秒

            ' 欄位對應（如果 DataTable 欄位名稱 = SQL Server 欄位名稱，可以省略，這邊明確列出比較安全）
            ' 不要帶入 Pset07DetailID, UploadedFlag, UploadedTime, CreatedAt
            bulk.ColumnMappings.Add("ProductionSerial", "ProductionSerial")
            ' Mapping by name means the column order in dtForSql does not matter. Destination
            ' columns with no mapping, such as Pset07DetailID, are not written by this copy.
            bulk.ColumnMappings.Add("LogDateTime", "LogDateTime")
            bulk.ColumnMappings.Add("Modbus_NM", "Modbus_NM")
            bulk.ColumnMappings.Add("ProductESN", "ProductESN")
            bulk.ColumnMappings.Add("PowerSN", "PowerSN")
            bulk.ColumnMappings.Add("ProductionId", "ProductionId")
            bulk.ColumnMappings.Add("ResultJson", "ResultJson")
            bulk.ColumnMappings.Add("ProductionErrorCode", "ProductionErrorCode")
            bulk.ColumnMappings.Add("Employee", "Employee")
            bulk.ColumnMappings.Add("ProductName", "ProductName")
            bulk.ColumnMappings.Add("IEESN", "IEESN")
            For Each c As String In measureCols
                bulk.ColumnMappings.Add(c, c)
            Next

            ' 開始寫入
            bulk.WriteToServer(dtForSql)
        End Using
    End Sub

    ' ------------ 3) 成功後，把這批資料在 SQLite 標記為已上傳 ------------ '
    Private Sub MarkRowsUploadedInSqlite(dt As DataTable)
        Using conn As New SQLiteConnection(_sqliteConnStr)
            conn.Open()

            ' 暫時採用逐筆更新，穩定優先；你的量如果很大，再改成「IN (多筆 id)」或「暫存表 + JOIN」等做法
            Dim sql = "UPDATE Pset07Details SET UploadedFlag=1 WHERE Pset07DetailID=@id"

            Using cmd As New SQLiteCommand(sql, conn)
                ' One parameterized command is reused, with only its @id value changing per row.
                ' With no explicit transaction, each UPDATE commits on its own.
                cmd.Parameters.Add("@id", DbType.Int64)

                For Each r As DataRow In dt.Rows
                    cmd.Parameters("@id").Value = CLng(r("Pset07DetailID"))
                    cmd.ExecuteNonQuery()
                Next
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Example: with maxLen 50, a 60-character serial keeps its first 50 characters, a 10-character
    ''' value is returned unchanged, and a null gives an empty string.
    ''' </summary>
    Private Function GetStr(row As DataRow, colName As String, maxLen As Integer) As String
        Dim s As String
        If row.IsNull(colName) Then
            s = ""
        Else
            s = CStr(row(colName))
        End If

        If s.Length > maxLen Then
            s = s.Substring(0, maxLen)
        End If
        Return s
    End Function

    ''' <summary>
    ''' Parses the value's text form, so 42 stored as text or as a number gives 42, while null,
    ''' "4.5" or an empty string give 0.
    ''' </summary>
    Private Function ConvertToInt(row As DataRow, colName As String) As Integer
        Dim v As Integer
        If Not row.IsNull(colName) Then
            Dim o = row(colName)
            If Integer.TryParse(o.ToString(), v) Then
                Return v
            End If
        End If
        Return 0
    End Function


End Class
