Imports System.Data.SqlClient
Imports System.Data.SQLite

''' <summary>
''' Migrate from SQLite (tblPset01Queue) to SQL-Server (tBH_Pset01_DetaileSensorLog)
'''  ➤ Pull    rows  StatusUp = 0
'''  ➤ Insert  rows  into SQL-Server
'''  ➤ Update  rows  in SQLite StatusUp = 1
''' </summary>
Public Class Pset01DetailSynchronizer

    Private ReadOnly _sqliteConnStr As String
    Private ReadOnly _sqlServerConnStr As String

    Public Sub New(sqliteFilePath As String, sqlServerConnStr As String)
        ' Pooling lets the load and the mark steps reuse one SQLite connection instead of opening
        ' the file twice per round.
        _sqliteConnStr = $"Data Source={sqliteFilePath};Version=3;Pooling=True;Max Pool Size=100;"
        _sqlServerConnStr = sqlServerConnStr
    End Sub

    ''' <summary>
    ''' Thực hiện một vòng đồng bộ Pset01 .
    ''' </summary>
    ''' <param name="maxCount">Số lượng tối đa trên mỗi lần </param>
    Public Sub SyncOnce(Optional maxCount As Integer = 1000)
        ' Each call moves at most one batch. Rows are written to SQL Server and committed first,
        ' and only then marked in SQLite, so a row is never marked as uploaded unless its insert
        ' committed.
        Dim pendingTable As DataTable

        ' Step 1: tải các StatusUp = 0, tối đa maxCount  
        pendingTable = LoadPendingFromSqlite(maxCount)
        ' An empty batch returns here before any SQL Server connection is opened, so an idle queue
        ' costs only the SQLite read.
        If pendingTable Is Nothing OrElse pendingTable.Rows.Count = 0 Then Exit Sub

        ' Step 2: mở kết nối SQL server và bắt đầu giao dịch
        Using sqlConn As New SqlConnection(_sqlServerConnStr)
            Try
                sqlConn.Open()
            Catch ex As Exception
                Throw
            End Try
            Using tran As SqlTransaction = sqlConn.BeginTransaction()
                Try
                    ' Step 3: thêm dòng mới vào SQL Server 
                    InsertRowsToSqlServer_ByBulkCopy(pendingTable, sqlConn, tran)

                    tran.Commit()
                Catch
                    ' Rolling back and rethrowing skips step 4, so the whole batch keeps StatusUp
                    ' = 0 and is loaded again on the next call.
                    tran.Rollback()
                    Throw
                End Try
            End Using
        End Using

        ' Step 4: cập nhật SQLite thành  StatusUp = 1 
        MarkRowsUploadedInSqlite(pendingTable)
    End Sub

    ''' <summary>
    ''' Load pending rows (StatusUp=0) từ SQLite 
    ''' </summary>
    Private Function LoadPendingFromSqlite(Optional maxCount As Integer = 1000) As DataTable
        Dim dt As New DataTable
        Using sqliteConn As New SQLiteConnection(_sqliteConnStr)
            sqliteConn.Open()
            Dim sql = $"
                SELECT  [AutoIncrement], Id_Machine, Id_Detail, Id_Step_Machine, Content_Detail, IDCode, Code_WorkOrder, 
                        Product_Code, LOT_NO, Result, Time_Start_Detail, Complete_Time, Tong_Time, Operatior1, Operator2
                FROM tBH_Pset01_DetaileSensorLog
                WHERE StatusUp = 0
                LIMIT {maxCount};
            "
            Using cmd As New SQLiteCommand(sql, sqliteConn)
                Using da As New SQLiteDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Chèn bulk (StatusUp = 0) vào SQL Server
    ''' </summary>
    Private Sub InsertRowsToSqlServer_ByBulkCopy(dtFromSqlite As DataTable, sqlConn As SqlConnection, tran As SqlTransaction)
        ' --- Tạo DataTable tạm cho bulk insert ---
        Dim bulkTable As New DataTable
        ' Column names here must match the source names in ColumnMappings exactly, or
        ' WriteToServer throws and the batch is rolled back.
        bulkTable.Columns.Add("Id_Machine", GetType(String))
        ' Cột “Time_Start_Detail” => datetime
        bulkTable.Columns.Add("Time_Start_Detail", GetType(DateTime))
        bulkTable.Columns.Add("IDCode", GetType(String))
        bulkTable.Columns.Add("Result", GetType(String))
        bulkTable.Columns.Add("Field05", GetType(String))
        bulkTable.Columns.Add("Field06", GetType(String))
        bulkTable.Columns.Add("Field07", GetType(String))
        bulkTable.Columns.Add("Field08", GetType(String))
        bulkTable.Columns.Add("Field09", GetType(String))
        bulkTable.Columns.Add("Field10", GetType(String))
        bulkTable.Columns.Add("Code_WorkOrder", GetType(String))
        bulkTable.Columns.Add("Field12", GetType(String))
        bulkTable.Columns.Add("Id_Step_Machine", GetType(String))
        bulkTable.Columns.Add("Content_Detail", GetType(String))
        bulkTable.Columns.Add("Product_Code", GetType(String))
        bulkTable.Columns.Add("LOT_NO", GetType(String))
        bulkTable.Columns.Add("Tong_Time", GetType(String))
        bulkTable.Columns.Add("Operatior1", GetType(String))
        bulkTable.Columns.Add("Operator2", GetType(String))
        bulkTable.Columns.Add("Field20", GetType(String))
        bulkTable.Columns.Add("Field21", GetType(String))
        bulkTable.Columns.Add("Field22", GetType(String))
        bulkTable.Columns.Add("Field23", GetType(String))
        bulkTable.Columns.Add("Field24", GetType(String))
        bulkTable.Columns.Add("Field25", GetType(String))
        bulkTable.Columns.Add("Field26", GetType(String))
        bulkTable.Columns.Add("Field27", GetType(String))
        bulkTable.Columns.Add("Field28", GetType(String))
        bulkTable.Columns.Add("Field29", GetType(String))
        bulkTable.Columns.Add("Field30", GetType(String))
        bulkTable.Columns.Add("Field31", GetType(String))
        ' Cột “Complete_Time” => có thể NULL
        bulkTable.Columns.Add("Complete_Time", GetType(String))
        bulkTable.Columns.Add("Field33", GetType(String))
        bulkTable.Columns.Add("Field34", GetType(String))
        bulkTable.Columns.Add("Field35", GetType(String))

        ' --- Fill bulkTable từ dtFromSqlite ---
        For Each rowSqlite As DataRow In dtFromSqlite.Rows
            Dim newRow = bulkTable.NewRow()
            newRow("Id_Machine") = GetStr(rowSqlite, "Id_Machine", 50)

            ' Cột "Time_Start_Detail" (chuỗi → DATETIME, không đọc được thì lấy giờ hiện tại)
            Dim chuoiNgayTgio As String = If(rowSqlite.IsNull("Time_Start_Detail"), Nothing, CStr(rowSqlite("Time_Start_Detail")))
            Dim thoiGianKetThuc As DateTime
            ' TryParse uses the current culture. A null or unparseable start time gives False, so
            ' the row is stamped with local DateTime.Now instead of being rejected.
            Dim coPhaiGioHienTai = Not DateTime.TryParse(chuoiNgayTgio, thoiGianKetThuc)
            If coPhaiGioHienTai Then
                thoiGianKetThuc = DateTime.Now
            End If
            newRow("Time_Start_Detail") = thoiGianKetThuc

            newRow("IDCode") = GetStr(rowSqlite, "IDCode", 100)
            newRow("Result") = GetStr(rowSqlite, "Result", 100)
            newRow("Field05") = GetStr(rowSqlite, "Field05", 100)
            newRow("Field06") = GetStr(rowSqlite, "Field06", 100)
            newRow("Field07") = GetStr(rowSqlite, "Field07", 100)
            newRow("Field08") = GetStr(rowSqlite, "Field08", 100)
            newRow("Field09") = GetStr(rowSqlite, "Field09", 100)
            newRow("Field10") = GetStr(rowSqlite, "Field10", 100)
            newRow("Code_WorkOrder") = GetStr(rowSqlite, "Code_WorkOrder", 50)
            newRow("Field12") = GetStr(rowSqlite, "Field12", 100)
            newRow("Id_Step_Machine") = GetStr(rowSqlite, "Id_Step_Machine", 50)
            newRow("Content_Detail") = GetStr(rowSqlite, "Content_Detail", 200)
            newRow("Product_Code") = GetStr(rowSqlite, "Product_Code", 50)
            newRow("LOT_NO") = GetStr(rowSqlite, "LOT_NO", 50)
            newRow("Tong_Time") = GetStr(rowSqlite, "Tong_Time", 50)
            newRow("Operatior1") = GetStr(rowSqlite, "Operatior1", 50)
            newRow("Operator2") = GetStr(rowSqlite, "Operator2", 50)
            newRow("Field20") = GetStr(rowSqlite, "Field20", 50)
            newRow("Field21") = GetStr(rowSqlite, "Field21", 50)
            newRow("Field22") = GetStr(rowSqlite, "Field22", 50)
            newRow("Field23") = GetStr(rowSqlite, "Field23", 50)
            newRow("Field24") = GetStr(rowSqlite, "Field24", 50)
            newRow("Field25") = GetStr(rowSqlite, "Field25", 50)
            newRow("Field26") = GetStr(rowSqlite, "Field26", 50)
            newRow("Field27") = GetStr(rowSqlite, "Field27", 100)
            newRow("Field28") = GetStr(rowSqlite, "Field28", 100)
            newRow("Field29") = GetStr(rowSqlite, "Field29", 100)
            newRow("Field30") = GetStr(rowSqlite, "Field30", 100)
            newRow("Field31") = GetStr(rowSqlite, "Field31", 50)

            ' Các cột có thể NULL
            newRow("Complete_Time") = GetStrOrNull(rowSqlite, "Complete_Time", 100)
            newRow("Field33") = GetStrOrNull(rowSqlite, "Field33", 100)
            newRow("Field34") = GetStrOrNull(rowSqlite, "Field34", 100)
            newRow("Field35") = GetStrOrNull(rowSqlite, "Field35", 200)

            bulkTable.Rows.Add(newRow)
        Next

        ' --- Thực hiện bulk insert từ bulkTable sang SQL Server ---
        Using bulkCopy As New SqlBulkCopy(sqlConn, SqlBulkCopyOptions.CheckConstraints, tran)
            bulkCopy.DestinationTableName = "tBH_Pset01_DetaileSensorLog"
            ' With the default maxCount of 1000, the whole round goes to the server as one batch.
            bulkCopy.BatchSize = 1000
            ' The timeout is in seconds. A copy longer than 8 s throws and the batch is rolled
            ' back.
            bulkCopy.BulkCopyTimeout = 8

            ' Ánh xạ sang cột SQL Server cùng tên, theo đúng thứ tự
            bulkCopy.ColumnMappings.Add("Id_Machine", "Id_Machine")
            bulkCopy.ColumnMappings.Add("Time_Start_Detail", "Time_Start_Detail")
            bulkCopy.ColumnMappings.Add("IDCode", "IDCode")
            bulkCopy.ColumnMappings.Add("Result", "Result")
            bulkCopy.ColumnMappings.Add("Field05", "Field05")
            bulkCopy.ColumnMappings.Add("Field06", "Field06")
            bulkCopy.ColumnMappings.Add("Field07", "Field07")
            bulkCopy.ColumnMappings.Add("Field08", "Field08")
            bulkCopy.ColumnMappings.Add("Field09", "Field09")
            bulkCopy.ColumnMappings.Add("Field10", "Field10")
            bulkCopy.ColumnMappings.Add("Code_WorkOrder", "Code_WorkOrder")
            bulkCopy.ColumnMappings.Add("Field12", "Field12")
            bulkCopy.ColumnMappings.Add("Id_Step_Machine", "Id_Step_Machine")
            bulkCopy.ColumnMappings.Add("Content_Detail", "Content_Detail")
            bulkCopy.ColumnMappings.Add("Product_Code", "Product_Code")
            bulkCopy.ColumnMappings.Add("LOT_NO", "LOT_NO")
            bulkCopy.ColumnMappings.Add("Tong_Time", "Tong_Time")
            bulkCopy.ColumnMappings.Add("Operatior1", "Operatior1")
            bulkCopy.ColumnMappings.Add("Operator2", "Operator2")
            bulkCopy.ColumnMappings.Add("Field20", "Field20")
            bulkCopy.ColumnMappings.Add("Field21", "Field21")
            bulkCopy.ColumnMappings.Add("Field22", "Field22")
            bulkCopy.ColumnMappings.Add("Field23", "Field23")
            bulkCopy.ColumnMappings.Add("Field24", "Field24")
            bulkCopy.ColumnMappings.Add("Field25", "Field25")
            bulkCopy.ColumnMappings.Add("Field26", "Field26")
            bulkCopy.ColumnMappings.Add("Field27", "Field27")
            bulkCopy.ColumnMappings.Add("Field28", "Field28")
            bulkCopy.ColumnMappings.Add("Field29", "Field29")
            bulkCopy.ColumnMappings.Add("Field30", "Field30")
            bulkCopy.ColumnMappings.Add("Field31", "Field31")
            bulkCopy.ColumnMappings.Add("Complete_Time", "Complete_Time")
            bulkCopy.ColumnMappings.Add("Field33", "Field33")
            bulkCopy.ColumnMappings.Add("Field34", "Field34")
            bulkCopy.ColumnMappings.Add("Field35", "Field35")

            ' CheckConstraints makes the server check constraints during the copy, so one bad row
            ' fails the whole write.
            bulkCopy.WriteToServer(bulkTable)
        End Using
    End Sub

    ''' <summary>
    ''' Đánh dấu StatusUp = 1 trên SQLite cho những row đã upload được
    ''' </summary>
    Private Sub MarkRowsUploadedInSqlite(dt As DataTable)
        ' Each row gets its own UPDATE with no enclosing transaction, so each update commits on
        ' its own. If one throws, the rows before it stay marked and the rest remain at 0, to be
        ' sent again next round.
        Using sqliteConn As New SQLiteConnection(_sqliteConnStr)
            sqliteConn.Open()
            Dim sql = "
                UPDATE tBH_Pset01_DetaileSensorLog
                SET StatusUp = 1
                WHERE Id_Detail = @Id_Detail;
            "
            Using cmd As New SQLiteCommand(sql, sqliteConn)
                ' One command and parameter are reused for every row, and only the value changes.
                cmd.Parameters.Add("@Id_Detail", DbType.Int64)
                For Each r As DataRow In dt.Rows
                    ' CLng throws if Id_Detail is null or not numeric, which stops the marking at
                    ' that row.
                    cmd.Parameters("@Id_Detail").Value = CLng(r("Id_Detail"))
                    cmd.ExecuteNonQuery()
                Next
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Phương thức hỗ trợ: lấy giá trị chuỗi từ DataRow, xử lý NULL và cắt ngắn
    ''' </summary>
    Private Function GetStr(row As DataRow, colName As String, maxLen As Integer) As String
        ' A null or missing column becomes an empty string, so NOT NULL target columns always get a value.
        ' Values longer than maxLen are cut, for example a 60-character LOT_NO keeps its first 50
        ' characters.
        Dim s As String = ""
        If row.Table.Columns.Contains(colName) AndAlso Not row.IsNull(colName) Then
            s = CStr(row(colName))
        End If
        If s.Length > maxLen Then s = s.Substring(0, maxLen)
        Return s
    End Function
    ''' <summary>
    ''' Phương thức hỗ trợ: lấy giá trị chuỗi từ DataRow, trả về DBNull nếu NULL và cắt ngắn
    ''' </summary>
    Private Function GetStrOrNull(row As DataRow, colName As String, maxLen As Integer) As Object
        ' Unlike GetStr, this keeps NULL (or a missing column) as DBNull so the target column stays NULL. Only non-null
        ' values are cut to maxLen.
        If Not row.Table.Columns.Contains(colName) OrElse row.IsNull(colName) Then
            Return DBNull.Value
        Else
            Dim s As String = CStr(row(colName))
            If s.Length > maxLen Then s = s.Substring(0, maxLen)
            Return s
        End If
    End Function
End Class
