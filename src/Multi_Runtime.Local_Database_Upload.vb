' Moves records not yet uploaded from a local SQLite report database to a SQL Server database on a
' background worker, then marks them as uploaded. DoWork reads the job, pset and curve tables and
' writes each non-empty one, with SqlBulkCopy, to the server table named by its TableName. It then
' calls the matching update to mark the source rows. The job read and job update share
' Job_Data_Rowid: the read stores the last Rowid it returned and the update marks rows up to it,
' so the read must run first. The completion handler logs by e.Result and re-enables
' Local_DataBase_Upload_Timer.
Imports System.ComponentModel
Imports System.Threading
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Local_DataBase_Upload_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Local_DataBase_Upload_BackgroundWorker.DoWork
        ' 啟動本地資料庫備份
        Dim Sql_connstring As String
        ' The connection string of Local_conn_Sql is the SqlBulkCopy destination.
        Sql_connstring = Local_conn_Sql.ConnectionString
        Dim obj_Array(2) As DataTable
        Dim dt_Job_Data_N_HSK As DataTable
        Dim dt_Pset01_Data_N_HSK As DataTable
        Dim dt_Curve_Data_N_HSK As DataTable
        ' The TableName each read assigns becomes both the server destination table and the key
        ' that picks the counter and update below.
        dt_Job_Data_N_HSK = Read_Job_Process_Data_N_HSK_From_DB()
        dt_Pset01_Data_N_HSK = Read_Pset_Data_N_HSK_From_DB("")
        dt_Curve_Data_N_HSK = Read_Curve_Data_N_HSK_From_DB()
        obj_Array(0) = dt_Job_Data_N_HSK.Copy
        obj_Array(1) = dt_Pset01_Data_N_HSK.Copy
        obj_Array(2) = dt_Curve_Data_N_HSK
        Try
            '使用 SqlBulkCopy 快速批次倒資料
            Using bulkCopy As New System.Data.SqlClient.SqlBulkCopy(Sql_connstring, SqlClient.SqlBulkCopyOptions.FireTriggers)
                For Data_Index As Integer = 0 To obj_Array.Length - 1
                    Dim Is_Table_Exist As Boolean
                    Dim IsTableHasData As Boolean
                    Dim TB_Name As String
                    Is_Table_Exist = obj_Array(Data_Index) IsNot Nothing
                    If Is_Table_Exist Then
                        '如果資料表資料大於0筆才進行轉檔動作
                        IsTableHasData = obj_Array(Data_Index).Rows.Count > 0
                        If IsTableHasData Then
                            '設定目標表名稱
                            bulkCopy.DestinationTableName = obj_Array(Data_Index).TableName
                            ' The whole table goes in one batch; for example, 250 rows are sent as
                            ' a single batch of 250.
                            bulkCopy.BatchSize = obj_Array(Data_Index).Rows.Count
                            '寫入資料庫
                            bulkCopy.WriteToServer(obj_Array(Data_Index))
                            TB_Name = obj_Array(Data_Index).TableName
                            ' These names must match the read functions' TableName exactly, or no
                            ' count is recorded and no source row is marked.
                            If TB_Name = "dt_Job_Process_Data_N_HSK" Then
                                Job_Data_Row_Count = obj_Array(Data_Index).Rows.Count
                                ' Only the job update's result is checked: False throws into the
                                ' Catch, which sets Result to 2 and skips the remaining tables.
                                ' The pset and curve update results are ignored.
                                If Not Update_Job_Process_Data_N_HSK_From_DB() Then
                                    Throw New Exception("dt_Job_Process_Data _Upload_State 更新失敗")
                                End If
                            ElseIf TB_Name = "dt_Pset_Data_N_HSK" Then
                                Pset01_Data_Row_Count = obj_Array(Data_Index).Rows.Count
                                Update_Pset_Data_N_HSK_From_DB("")
                            ElseIf TB_Name = "dt_Curve_Data_N_HSK" Then
                                Curve_Data_Row_Count = obj_Array(Data_Index).Rows.Count
                                Update_Curve_Data_N_HSK_From_DB()
                            End If
                            ' Result becomes 1 after any table with rows; if all three are empty
                            ' it stays Nothing and the completion handler logs neither message.
                            e.Result = 1
                            ' Pauses 500 ms after each uploaded table, so three non-empty tables
                            ' add about 1.5 seconds.
                            Thread.Sleep(500)
                        Else
                            ' An empty table still records its count of 0, so a later success log
                            ' does not show the previous run's count.
                            TB_Name = obj_Array(Data_Index).TableName
                            If TB_Name = "dt_Job_Process_Data_N_HSK" Then
                                Job_Data_Row_Count = obj_Array(Data_Index).Rows.Count
                            ElseIf TB_Name = "dt_Pset_Data_N_HSK" Then
                                Pset01_Data_Row_Count = obj_Array(Data_Index).Rows.Count
                            ElseIf TB_Name = "dt_Curve_Data_N_HSK" Then
                                Curve_Data_Row_Count = obj_Array(Data_Index).Rows.Count
                            End If
                        End If
                    End If
                Next
                bulkCopy.Close()
            End Using
        Catch ex As Exception
            ' Result 2 replaces any earlier 1; tables already written by this run stay on the
            ' server.
            logger.Information("Local資料庫上傳錯誤:" & ex.Message)
            e.Result = 2
        End Try
    End Sub

    Private Sub Local_DataBase_Upload_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Local_DataBase_Upload_BackgroundWorker.RunWorkerCompleted
        Dim Result As Object = e.Result
        If Result = 1 Then
            ' The success message includes row counts, while the failure message below shows only
            ' the Rowid values.
            logger.Information("本地資料庫 資料上傳 Job_Data Rowid:" & Job_Data_Rowid.ToString & "(共" & Job_Data_Row_Count.ToString & "筆)   Pset01_Data Rowid:" & Pset01_Data_Rowid.ToString & "(共" & Pset01_Data_Row_Count.ToString & "筆)  Curve_Data Rowid:" & Curve_Data_Rowid.ToString & "(共" & Curve_Data_Row_Count.ToString & "筆) Successfully")
        ElseIf Result = 2 Then
            logger.Information("本地資料庫 資料上傳 Job_Data Rowid:" & Job_Data_Rowid.ToString & "   Pset01_Data Rowid:" & Pset01_Data_Rowid.ToString & "  Curve_Data Rowid:" & Curve_Data_Rowid.ToString)
        End If
        ' The timer is re-enabled after every run, whatever the result.
        Me.Local_DataBase_Upload_Timer.Enabled = True
    End Sub

    Private Sub Local_DataBase_Curve_Upload_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Local_DataBase_Curve_Upload_BackgroundWorker.DoWork

    End Sub

    Private Sub Local_DataBase_Curve_Upload_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Local_DataBase_Curve_Upload_BackgroundWorker.RunWorkerCompleted

    End Sub

    Private Function Read_Job_Process_Data_N_HSK_From_DB() As DataTable ' 讀取HSK資料
        Dim sqlite_connstring As String
        Dim dt As DataTable = New DataTable
        Dim sql_Command As String
        Dim adapter As SQLite.SQLiteDataAdapter
        Dim dataset As DataSet
        Dim IsTableHasData As Boolean
        Dim sqlite_conn As SQLite.SQLiteConnection
        sqlite_connstring = "Data Source=" & Data_Path & "..\DB\ReportDB.db;Version=3;Flags=LegacyFormat=False"  '連線資料庫
        Dim Is_SQLiteConnection_Open As Boolean
        sqlite_conn = New SQLite.SQLiteConnection(sqlite_connstring)
        Try  '打開資料庫
            ' Open failures are swallowed and the state check below decides instead, so a missing
            ' or locked database yields an empty table rather than an exception.
            sqlite_conn.Open()
        Catch ex As Exception
        End Try

        Is_SQLiteConnection_Open = sqlite_conn.State = ConnectionState.Open
        If Is_SQLiteConnection_Open = True Then
            ' IS NOT 1 also selects rows whose _Upload_State is NULL.
            sql_Command = "SELECT * FROM dt_Job_Process_Data WHERE _Upload_State IS NOT 1;"
            dataset = New DataSet
            adapter = New SQLite.SQLiteDataAdapter
            adapter.SelectCommand = New SQLite.SQLiteCommand(sql_Command, sqlite_conn)
            Fill_Or_Dispose(adapter, dataset, sqlite_conn)
            ' dt keeps the filled table after the dataset and adapter are disposed.
            dt = dataset.Tables(0)
            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            dataset.Dispose()
        End If

        Try  '關閉資料庫
            sqlite_conn.Close()
            sqlite_conn.Dispose()
        Catch ex As Exception
        End Try

        ' The name is set even on an empty table, so DoWork can still match it and record a count
        ' of 0.
        dt.TableName = "dt_Job_Process_Data_N_HSK"
        IsTableHasData = dt.Rows.Count > 0
        If IsTableHasData = True Then
            ' Job_Data_Rowid changes only when rows were read; for example, rows with Rowid 10, 11
            ' and 12 leave it at 12, and with no rows it keeps its previous value.
            Job_Data_Rowid = dt.Rows(dt.Rows.Count - 1)("Rowid") '' 紀錄目前最後一筆 rowid
        End If

        Return dt
    End Function

    Private Function Update_Job_Process_Data_N_HSK_From_DB() As Boolean
        '' 更新HSK資料庫
        Dim sqlite_connstring As String
        Dim sql_Command As String
        Dim sqlite_conn As SQLite.SQLiteConnection
        Dim Is_Write_HSK_DB_Ok As Boolean
        Is_Write_HSK_DB_Ok = False
        ' This must name the same file as the read, or the Rowid bound refers to a different
        ' table.
        sqlite_connstring = "Data Source=" & Data_Path & "..\DB\ReportDB.db;Version=3;Flags=LegacyFormat=False"  '連線資料庫

        Dim Is_SQLiteConnection_Open As Boolean
        sqlite_conn = New SQLite.SQLiteConnection(sqlite_connstring)
        Try  '打開資料庫
            sqlite_conn.Open()
        Catch ex As Exception
            ' False is returned unless the update command runs to completion.
            Is_Write_HSK_DB_Ok = False
        End Try

        sql_Command = ""
        Is_SQLiteConnection_Open = sqlite_conn.State = ConnectionState.Open
        If Is_SQLiteConnection_Open = True Then
            ' Every row whose Rowid is up to Job_Data_Rowid is set to 1. That Rowid is the last
            ' row of the latest read, and an update that matches zero rows still returns True.
            sql_Command = "UPDATE dt_Job_Process_Data SET _Upload_State = 1 WHERE Rowid <=" & Job_Data_Rowid.ToString
            Dim update_cmd As New SQLite.SQLiteCommand(sql_Command, sqlite_conn)
            Try
                update_cmd.ExecuteNonQuery()
                Is_Write_HSK_DB_Ok = True
            Catch ex As Exception
                ' An SQLite error on the update returns False, which DoWork turns into an
                ' exception and Result 2.
                Is_Write_HSK_DB_Ok = False
            End Try
            update_cmd.Dispose()
        Else
            Is_Write_HSK_DB_Ok = False
        End If

        Try  '關閉資料庫
            sqlite_conn.Close()
            sqlite_conn.Dispose()
        Catch ex As Exception
        End Try

        Return Is_Write_HSK_DB_Ok
    End Function

End Class
