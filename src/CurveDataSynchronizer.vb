' Moves pending curve rows from a local SQLite table into a SQL Server table in one pass. SyncOnce
' reads at most maxCount rows whose SqlRowUpdatedAt is null or older than RowUpdatedAt, converts
' them into a typed intermediate table, and bulk-copies that table inside one SQL Server
' transaction. Only after the commit succeeds does it copy each row's RowUpdatedAt into
' SqlRowUpdatedAt in SQLite, so the same rows are not selected again. A failed copy rolls back and
' rethrows before the marking step, leaving every row pending for the next call.
Imports System.Data.SqlClient
Imports System.Data.SQLite

Public Class CurveDataSynchronizer
    Private ReadOnly _sqliteConnStr As String
    Private ReadOnly _sqlServerConnStr As String

    Public Sub New(ByVal sqliteFilePath As String, ByVal sqlServerConnStr As String)
        ' The SQLite connection string is built from the file path, and each method opens and
        ' closes its own connection with it.
        _sqliteConnStr = $"Data Source={sqliteFilePath};Version=3;"
        _sqlServerConnStr = sqlServerConnStr
    End Sub

    ''' <summary>
    ''' 单次上传：读取 SQLite 未上传数据并 bulk copy 到 SQL Server，
    ''' 成功后在 SQLite 中标记为已上传。
    ''' </summary>
    Public Sub SyncOnce(Optional maxCount As Integer = 200)
        Dim dt As DataTable = LoadPendingFromSqlite(maxCount)

        ' With nothing pending, no SQL Server connection is opened and nothing is marked.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return
        End If

        Using sqlConn As New SqlConnection(_sqlServerConnStr)
            sqlConn.Open()
            Dim tran As SqlTransaction = sqlConn.BeginTransaction()

            Try
                ' 一次性 bulk copy 全部数据到 SQL Server
                InsertRowsToSqlServer_ByBulkCopy(dt, sqlConn, tran)

                tran.Commit()
            Catch ex As Exception
                ' Rethrowing after the rollback leaves the method before MarkRowsUploadedInSqlite,
                ' so the rows stay pending in SQLite.
                tran.Rollback()
                Throw
            Finally
                ' Dispose runs after Commit or Rollback has already finished the transaction.
                tran.Dispose()
            End Try
        End Using

        ' 上传成功：标记已上传
        MarkRowsUploadedInSqlite(dt)
    End Sub

    ''' <summary>
    ''' 从 SQLite 读取未上传的数据
    ''' </summary>
    Private Function LoadPendingFromSqlite(Optional maxCount As Integer = 200) As DataTable
        Dim dt As New DataTable()

        Using conn As New SQLiteConnection(_sqliteConnStr)
            conn.Open()
            ' A row is pending until SqlRowUpdatedAt equals RowUpdatedAt. If a row is edited in
            ' SQLite so that its RowUpdatedAt grows past the stored copy, it qualifies again.
            Dim sql As String = String.Format(
                "SELECT SequenceId, VisionId, CommandType, Content, Remark, ErrorId, " &
                "       TestTime, TestDate, field1, field2, " &
                "       RowCreatedAt, RowUpdatedAt, SqlRowUpdatedAt " &
                "FROM CurveData " &
                "WHERE SqlRowUpdatedAt IS NULL OR SqlRowUpdatedAt < RowUpdatedAt " &
                "LIMIT {0}",
                maxCount)

            Using cmd As New SQLiteCommand(sql, conn)
                Using da As New SQLiteDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' 使用 SqlBulkCopy 把整个 DataTable 插入 SQL Server。
    ''' </summary>
    Private Sub InsertRowsToSqlServer_ByBulkCopy(dtFromSqlite As DataTable,
                                                 sqlConn As SqlConnection,
                                                 tran As SqlTransaction)
        '创建中间表
        Dim dtToSqlServer As New DataTable()

        dtToSqlServer.Columns.Add("SequenceId", GetType(String))
        dtToSqlServer.Columns.Add("VisionId", GetType(Integer))
        dtToSqlServer.Columns.Add("CommandType", GetType(String))
        dtToSqlServer.Columns.Add("Content", GetType(String))
        dtToSqlServer.Columns.Add("Remark", GetType(String))
        dtToSqlServer.Columns.Add("TestDate", GetType(DateTime))
        dtToSqlServer.Columns.Add("field1", GetType(String))
        dtToSqlServer.Columns.Add("field2", GetType(Integer))
        dtToSqlServer.Columns.Add("ErrorId", GetType(Integer))
        dtToSqlServer.Columns.Add("RowUpdatedAt", GetType(Byte()))


        '填充中间表
        For Each rowSqlite As DataRow In dtFromSqlite.Rows
            Dim rowOut As DataRow = dtToSqlServer.NewRow()

            rowOut("SequenceId") = GetStr(rowSqlite, "SequenceId", 200)
            rowOut("VisionId") = ConvertToIntOrNull(rowSqlite, "VisionId")
            rowOut("CommandType") = GetStr(rowSqlite, "CommandType", 20)
            rowOut("Content") = GetStr(rowSqlite, "Content", 20) '字符串类型
            rowOut("Remark") = GetStr(rowSqlite, "Remark", 50)
            rowOut("field1") = GetStr(rowSqlite, "field1", 20)
            rowOut("field2") = ConvertToIntOrNull(rowSqlite, "field2")
            rowOut("ErrorId") = ConvertToIntOrNull(rowSqlite, "ErrorId")

            If rowSqlite.IsNull("RowUpdatedAt") Then
                rowOut("RowUpdatedAt") = DBNull.Value
            Else
                ' The SQLite integer is written as 8 big-endian bytes. For example, 1 becomes 00
                ' 00 00 00 00 00 00 01, reversed from the little-endian order BitConverter gives.
                Dim versionBytes As Byte() = BitConverter.GetBytes(CLng(rowSqlite("RowUpdatedAt")))
                If BitConverter.IsLittleEndian Then Array.Reverse(versionBytes)
                rowOut("RowUpdatedAt") = versionBytes
            End If

            '时间处理
            Dim strTime As String
            If rowSqlite.IsNull("TestDate") Then
                strTime = Nothing
            Else
                strTime = CStr(rowSqlite("TestDate"))
            End If
            Dim dt As DateTime

            ' A null TestDate leaves strTime as Nothing, TryParse then fails, and the row gets the
            ' current local time.
            If DateTime.TryParse(strTime, dt) Then
                rowOut("TestDate") = dt
            Else
                ' 解析失败时使用当前时间
                rowOut("TestDate") = DateTime.Now
            End If

            dtToSqlServer.Rows.Add(rowOut)
        Next

        '批量写入 SQL Server
        Using bulk As New SqlBulkCopy(sqlConn, SqlBulkCopyOptions.CheckConstraints, tran)
            bulk.DestinationTableName = "XRayCurveData"
            ' Rows go out in batches of 200, and the copy must finish within 10 seconds.
            bulk.BatchSize = 200
            bulk.BulkCopyTimeout = 10

            ' Mappings are made by name, so each destination table must have a column with these
            ' exact names.
            bulk.ColumnMappings.Add("SequenceId", "SequenceId")
            bulk.ColumnMappings.Add("VisionId", "VisionId")
            bulk.ColumnMappings.Add("CommandType", "CommandType")
            bulk.ColumnMappings.Add("Content", "Content")
            bulk.ColumnMappings.Add("field1", "field1")
            bulk.ColumnMappings.Add("field2", "field2")
            bulk.ColumnMappings.Add("ErrorId", "ErrorId")
            bulk.ColumnMappings.Add("Remark", "Remark")
            bulk.ColumnMappings.Add("TestDate", "TestDate")
            bulk.ColumnMappings.Add("RowUpdatedAt", "RowUpdatedAt")

            bulk.WriteToServer(dtToSqlServer)

        End Using
    End Sub

    ''' <summary>
    ''' 上传后在 SQLite 里逐条标记这些记录已上传。
    ''' </summary>
    Private Sub MarkRowsUploadedInSqlite(dt As DataTable)
        Using conn As New SQLiteConnection(_sqliteConnStr)
            conn.Open()
            Dim sql As String =
                "UPDATE CurveData SET SqlRowUpdatedAt = @sqlRowUpdatedAt WHERE SequenceId = @seq"

            Using cmd As New SQLiteCommand(sql, conn)
                cmd.Parameters.Add("@sqlRowUpdatedAt", DbType.Int64)
                cmd.Parameters.Add("@seq", DbType.String)

                For Each row As DataRow In dt.Rows
                    ' The stored value is the RowUpdatedAt that was read before the upload. A row
                    ' changed in the meantime therefore keeps a newer RowUpdatedAt and is sent
                    ' again.
                    cmd.Parameters("@sqlRowUpdatedAt").Value = CLng(row("RowUpdatedAt"))
                    cmd.Parameters("@seq").Value = CStr(row("SequenceId"))
                    cmd.ExecuteNonQuery()
                Next
            End Using
        End Using
    End Sub

    ' =====================================================================
    Private Function GetStr(row As DataRow, colName As String, maxLen As Integer) As String
        Dim s As String

        If row.IsNull(colName) Then
            s = ""
        Else
            s = CStr(row(colName))
        End If

        ' A null value becomes an empty string rather than NULL. Longer text is cut, so a
        ' 25-character CommandType keeps its first 20 characters.
        If s.Length > maxLen Then s = s.Substring(0, maxLen)
        Return s
    End Function

    Private Function ConvertToIntOrNull(row As DataRow, colName As String) As Object
        Dim val As Object = Nothing

        ' A column the row lacks is sent as NULL.
        If Not row.Table.Columns.Contains(colName) OrElse row.IsNull(colName) Then
            val = DBNull.Value
        Else
            Dim rawValue As Object = row(colName)
            Dim parsedValue As Integer
            ' The text form of the value must parse as an Integer. For example, "42" gives 42,
            ' while "4.2" or "abc" give NULL instead of throwing.
            If Integer.TryParse(rawValue.ToString(), parsedValue) Then
                val = parsedValue
            Else
                val = DBNull.Value
            End If
        End If

        Return val
    End Function
End Class
