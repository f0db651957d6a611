' Copies job-process rows still flagged Synced = 0 from a local SQLite database into the
' rpt.JobProcess table on SQL Server, then flags them as synced locally. SyncOnce runs one round
' in three steps. LoadPendingFromSqlite reads a batch into a DataTable.
' InsertRowsToSqlServer_ByBulkCopy reshapes that table into typed, length-trimmed columns and
' bulk-writes it inside a SQL Server transaction. Only after the commit does
' MarkRowsUploadedInSqlite set Synced = 1 by ID, and because the same DataTable carries the batch
' through all three steps, the rows marked are exactly the rows sent.
Option Strict On
Option Explicit On

Imports System.Data.SQLite
Imports System.Data.SqlClient

Public Class JobProcessSynchronizer

    ' ====== 连接字符串（复用你现在的写法） ======
    Private ReadOnly _sqliteConnStr As String
    Private ReadOnly _sqlServerConnStr As String

    ''' <summary>
    ''' Both connection strings are fixed here, and each method opens its own short-lived connection
    ''' from them, so one instance can run SyncOnce repeatedly.
    ''' </summary>
    Public Sub New(ByVal sqliteFilePath As String, ByVal sqlServerConnStr As String)
        _sqliteConnStr = $"Data Source={sqliteFilePath};Version=3;"
        _sqlServerConnStr = sqlServerConnStr
    End Sub

    ' =========================================================
    '  一轮同步：把本机 SQLite 新工序插入远程 SQL Server
    ' =========================================================
    Public Sub SyncOnce(Optional maxCount As Integer = 1000)
        ' 1. 从 SQLite 读取所有 Synced = 0 的记录
        Dim dt As DataTable = LoadPendingFromSqlite(maxCount)

        ' An empty batch ends the round without opening the SQL Server connection.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return
        End If

        ' 2. 打开 SQL Server 事务
        Using sqlConn As New SqlConnection(_sqlServerConnStr)
            Try
                sqlConn.Open()
            Catch ex As Exception
                Throw
            End Try

            ' The bulk copy is enlisted in this transaction, so either the whole batch lands on
            ' the server or none of it does. The SQLite marking runs only after Commit returns, so
            ' if marking then fails, the committed rows remain Synced = 0 locally and are sent
            ' again on a later call.
            Using tran As SqlTransaction = sqlConn.BeginTransaction()
                Try
                    ' 3. 全部插入 SQL Server（内部用 Bulk Copy）
                    InsertRowsToSqlServer_ByBulkCopy(dt, sqlConn, tran)

                    ' 4. 插入成功后，提交事务
                    tran.Commit()
                Catch ex As Exception
                    ' Rolling back before rethrowing leaves the server unchanged and skips the
                    ' SQLite update, so the same rows are picked up again by the next call.
                    tran.Rollback()
                    Throw
                End Try
            End Using
        End Using

        ' 5. 事务成功后，关闭连接，更新 SQLite Synced 字段
        MarkRowsUploadedInSqlite(dt)
    End Sub

    ' =========================================================
    '  读取本机未同步的工序（Synced = 0）
    ' =========================================================
    Private Function LoadPendingFromSqlite(Optional maxCount As Integer = 1000) As DataTable
        ' The returned table always exists; with nothing pending it simply has no rows, which
        ' SyncOnce treats as nothing to do.
        Dim dt As New DataTable()
        Using conn As New SQLiteConnection(_sqliteConnStr)
            conn.Open()

            ' maxCount is an Integer, so the interpolation yields only digits and an optional
            ' minus sign; in SQLite a negative LIMIT removes the cap. ID is selected only so the
            ' rows can be marked afterwards and is never copied to the server.
            Dim sql As String =
            $"SELECT ID, ProcessStartTime, SN, WorkID, JobProcessKey, ProcessOP, ProcessID, AssignTime, ProcessEndTime, LineCode, AssignKey, ProcessName, ModelName, ShiftName, PackStr, ProcessRunTime, Remark, ResultFlag, RetryCount, ProcessState, PackTime, StationName, StationIP, Operator, WorkState, Reserve1, Reserve2, Reserve3 FROM JobProcess WHERE Synced = 0 LIMIT {maxCount};"

            Using cmd As New SQLiteCommand(sql, conn)
                Using da As New SQLiteDataAdapter(cmd)
                    ' Fill creates the columns from the query result, so later code reads them by
                    ' the names in this SELECT list.
                    da.Fill(dt)
                End Using
            End Using
        End Using
        Return dt
    End Function

    ' =========================================================
    '  Bulk Copy 方案（稳定、适合几千条~几万条）
    ' =========================================================
    Private Sub InsertRowsToSqlServer_ByBulkCopy(ByVal dtFromSqlite As DataTable,
                                                 ByVal sqlConn As SqlConnection,
                                                 ByVal tran As SqlTransaction)

        ' 把 DataTable 结构通过 BulkCopyColumn 映射（防止字段顺序不同）
        '    注意：这里只映射你在 Bulk Copy 里填入的列
        '    SqlBulkCopy写入远程DB
        Dim dt As New DataTable()
        ' This staging table fixes each column's .NET type (DateTime, Integer or String)
        ' regardless of how SQLite stored the value. The mappings further down are by name, so
        ' this order need not match the server table.
        dt.Columns.Add("ProcessStartTime", GetType(DateTime))
        dt.Columns.Add("SN", GetType(String))
        dt.Columns.Add("WorkID", GetType(Integer))
        dt.Columns.Add("JobProcessKey", GetType(String))
        dt.Columns.Add("ProcessOP", GetType(String))
        dt.Columns.Add("ProcessID", GetType(Integer))
        dt.Columns.Add("AssignTime", GetType(String))
        dt.Columns.Add("ProcessEndTime", GetType(String))
        dt.Columns.Add("LineCode", GetType(String))
        dt.Columns.Add("AssignKey", GetType(String))
        dt.Columns.Add("ProcessName", GetType(String))
        dt.Columns.Add("ModelName", GetType(String))
        dt.Columns.Add("ShiftName", GetType(String))
        dt.Columns.Add("PackStr", GetType(String))
        dt.Columns.Add("ProcessRunTime", GetType(Integer))
        dt.Columns.Add("Remark", GetType(String))
        dt.Columns.Add("ResultFlag", GetType(String))
        dt.Columns.Add("RetryCount", GetType(Integer))
        dt.Columns.Add("ProcessState", GetType(String))
        dt.Columns.Add("PackTime", GetType(String))
        dt.Columns.Add("StationName", GetType(String))
        dt.Columns.Add("StationIP", GetType(String))
        dt.Columns.Add("Operator", GetType(String))
        dt.Columns.Add("WorkState", GetType(String))
        dt.Columns.Add("Reserve1", GetType(String))
        dt.Columns.Add("Reserve2", GetType(String))
        dt.Columns.Add("Reserve3", GetType(String))

        For Each r As DataRow In dtFromSqlite.Rows
            Dim nr = dt.NewRow()
            ' A null start time becomes Nothing and then fails TryParse; any empty or unparseable
            ' text is replaced by the current local time, so this column never receives NULL.
            Dim dt1 As String = If(r("ProcessStartTime") Is DBNull.Value, Nothing, CStr(r("ProcessStartTime")))
            Dim dt2 As DateTime
            Dim isError As Boolean = Not DateTime.TryParse(dt1, dt2)
            If isError Then dt2 = Date.Now()
            nr("ProcessStartTime") = dt2                                     ' datetime
            ' SN is the only text column read with GetStr, so a null becomes an empty string,
            ' while the other text columns keep nulls as DBNull.
            nr("SN") = GetStr(r, "SN", 50)                  ' nvarchar(50) 不能为 null，用 ""
            ' WorkID and RetryCount fall back to 0 when null or unparseable, whereas ProcessID and
            ' ProcessRunTime fall back to DBNull.
            nr("WorkID") = ConvertToInt(r, "WorkID")                     ' int
            nr("JobProcessKey") = GetStrOrNull(r, "JobProcessKey", 200)
            nr("ProcessOP") = GetStrOrNull(r, "ProcessOP", 200)           ' nvarchar(200)
            nr("ProcessID") = ConvertToIntOrNull(r, "ProcessID")         ' int
            nr("AssignTime") = GetStrOrNull(r, "AssignTime", 200)
            nr("ProcessEndTime") = GetStrOrNull(r, "ProcessEndTime", 200)
            ' The maxLen arguments trim each text before sending; for example, a 7-character
            ' LineCode keeps its first 5 characters, and PackStr and ResultFlag keep only their
            ' first character.
            nr("LineCode") = GetStrOrNull(r, "LineCode", 5)
            nr("AssignKey") = GetStrOrNull(r, "AssignKey", 20)           ' varchar(20)
            nr("ProcessName") = GetStrOrNull(r, "ProcessName", 15)       ' nvarchar(15)
            nr("ModelName") = GetStrOrNull(r, "ModelName", 15)
            nr("ShiftName") = GetStrOrNull(r, "ShiftName", 10)
            nr("PackStr") = GetStrOrNull(r, "PackStr", 1)               ' nvarchar(1)
            nr("ProcessRunTime") = ConvertToIntOrNull(r, "ProcessRunTime")
            nr("Remark") = GetStrOrNull(r, "Remark", 500)
            nr("ResultFlag") = GetStrOrNull(r, "ResultFlag", 1)
            nr("RetryCount") = ConvertToInt(r, "RetryCount")
            nr("ProcessState") = GetStrOrNull(r, "ProcessState", 200)         ' nvarchar(200)
            nr("PackTime") = GetStrOrNull(r, "PackTime", 200)        ' nvarchar(200)
            nr("StationName") = GetStrOrNull(r, "StationName", 200)       ' varchar(200)
            nr("StationIP") = GetStrOrNull(r, "StationIP", 200)         ' nvarchar(200)
            nr("Operator") = GetStrOrNull(r, "Operator", 200)          ' nvarchar(200)
            nr("WorkState") = GetStrOrNull(r, "WorkState", 200)         ' nvarchar(200)
            nr("Reserve1") = GetStrOrNull(r, "Reserve1", 200)
            nr("Reserve2") = GetStrOrNull(r, "Reserve2", 200)
            nr("Reserve3") = GetStrOrNull(r, "Reserve3", 200)

            dt.Rows.Add(nr)
        Next

        ' ⑤。执行 BulkCopy 写入
        Using bulk As New SqlBulkCopy(sqlConn, SqlBulkCopyOptions.CheckConstraints, tran)
            bulk.DestinationTableName = "rpt.JobProcess"
            ' BulkCopyTimeout is in seconds, so a write taking longer than 8 seconds throws and
            ' SyncOnce rolls back. With BatchSize 1000 equal to the default maxCount, a default
            ' round reaches the server in one batch.
            bulk.BulkCopyTimeout = 8
            bulk.BatchSize = 1000

            ' Mapping by column name lets source and destination orders differ; a name missing on
            ' the server makes WriteToServer throw.
            bulk.ColumnMappings.Add("ProcessStartTime", "ProcessStartTime")
            bulk.ColumnMappings.Add("SN", "SN")
            bulk.ColumnMappings.Add("WorkID", "WorkID")
            bulk.ColumnMappings.Add("JobProcessKey", "JobProcessKey")
            bulk.ColumnMappings.Add("ProcessOP", "ProcessOP")
            bulk.ColumnMappings.Add("ProcessID", "ProcessID")
            bulk.ColumnMappings.Add("AssignTime", "AssignTime")
            bulk.ColumnMappings.Add("ProcessEndTime", "ProcessEndTime")
            bulk.ColumnMappings.Add("LineCode", "LineCode")
            bulk.ColumnMappings.Add("AssignKey", "AssignKey")
            bulk.ColumnMappings.Add("ProcessName", "ProcessName")
            bulk.ColumnMappings.Add("ModelName", "ModelName")
            bulk.ColumnMappings.Add("ShiftName", "ShiftName")
            bulk.ColumnMappings.Add("PackStr", "PackStr")
            bulk.ColumnMappings.Add("ProcessRunTime", "ProcessRunTime")
            bulk.ColumnMappings.Add("Remark", "Remark")
            bulk.ColumnMappings.Add("ResultFlag", "ResultFlag")
            bulk.ColumnMappings.Add("RetryCount", "RetryCount")
            bulk.ColumnMappings.Add("ProcessState", "ProcessState")
            bulk.ColumnMappings.Add("PackTime", "PackTime")
            bulk.ColumnMappings.Add("StationName", "StationName")
            bulk.ColumnMappings.Add("StationIP", "StationIP")
            bulk.ColumnMappings.Add("Operator", "Operator")
            bulk.ColumnMappings.Add("WorkState", "WorkState")
            bulk.ColumnMappings.Add("Reserve1", "Reserve1")
            bulk.ColumnMappings.Add("Reserve2", "Reserve2")
            bulk.ColumnMappings.Add("Reserve3", "Reserve3")

            ' CheckConstraints makes the server enforce CHECK and foreign-key constraints during
            ' the copy, so a violating row fails the whole call and the transaction is rolled
            ' back.
            bulk.WriteToServer(dt)
        End Using

    End Sub

    ' =========================================================
    '  事务成功后，更新 SQLite Synced 字段为 1
    ' =========================================================
    Private Sub MarkRowsUploadedInSqlite(ByVal dt As DataTable)
        Using conn As New SQLiteConnection(_sqliteConnStr)
            conn.Open()

            Dim sqlUpdate As String =
                "UPDATE JobProcess SET Synced = 1 WHERE ID = @ID;"

            Using cmd As New SQLiteCommand(sqlUpdate, conn)
                ' The command is built once, and its @ID parameter is rebound for each row.
                cmd.Parameters.Add("@ID", DbType.Int64)

                ' No transaction is opened here, so each UPDATE commits on its own; an exception
                ' partway leaves the earlier rows marked and the later ones still Synced = 0.
                For Each r As DataRow In dt.Rows
                    cmd.Parameters("@ID").Value = CLng(r("ID"))
                    cmd.ExecuteNonQuery()
                Next
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns "" for a null column and otherwise the text cut to maxLen characters; for example, a
    ''' 60-character SN with maxLen 50 keeps its first 50.
    ''' </summary>
    Private Function GetStr(row As DataRow, colName As String, maxLen As Integer) As String
        Dim str As String = ""
        If Not row.IsNull(colName) Then
            str = CStr(row(colName))
        End If
        If str.Length > maxLen Then
            str = str.Substring(0, maxLen)
        End If
        Return str
    End Function

    ' ====== 帮助函数：从 SQLite 行里安全取字符串 ======
    Private Function GetStrOrNull(row As DataRow, colName As String, maxLen As Integer) As Object
        ' Null stays DBNull.Value so the server column receives NULL; non-null values are trimmed
        ' the same way as in GetStr.
        If (row.IsNull(colName)) Then Return DBNull.Value

        ' CType converts non-string values such as numbers to their text form before the length
        ' check.
        Dim str = CType(row(colName), String)
        If (str.Length > maxLen) Then
            str = str.Substring(0, maxLen)
        End If
        Return str
    End Function

    '// 从 SQLite 中获取 Int 值，如果为 null 返回 0
    Private Function ConvertToInt(ByVal row As DataRow, ByVal colName As String) As Integer
        ' 判断是否 null
        If row.IsNull(colName) Then
            Return 0
        End If

        Dim value As Object = row(colName)
        Dim intValue As Integer
        ' Parsing the text form accepts only whole numbers within Integer range; for example, "42"
        ' gives 42, while "4.5" or "3000000000" gives 0.
        If Integer.TryParse(value.ToString(), intValue) Then
            Return intValue
        Else
            Return 0 ' 解析失败
        End If
    End Function

    '// 从 SQLite 中获取 Int 值，如果为 null 返回 DBNull
    Private Function ConvertToIntOrNull(ByVal row As DataRow, ByVal colName As String) As Object
        ' 判断是否 null
        If Not row.IsNull(colName) Then
            Dim value As Object = row(colName)
            Dim intValue As Integer
            ' This is the same parse as in ConvertToInt, but a value that fails it becomes DBNull
            ' instead of 0, so "abc" is sent as NULL.
            Return If(Integer.TryParse(value.ToString(), intValue), CType(intValue, Object), DBNull.Value)
        End If

        Return DBNull.Value

    End Function
End Class
