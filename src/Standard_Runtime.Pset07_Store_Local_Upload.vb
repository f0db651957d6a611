' Writes Pset 07 detail rows into the local SQLite file Job_Data.db in one transaction, creating
' the file first if it is missing. It also runs a periodic background upload: a timer starts a
' BackgroundWorker only when the worker is idle, the worker calls SyncOnce on each sync object in
' a fixed order, and the completion handler logs the outcome. A reader fetches the Job_Data row
' with the highest Rowid whose col01 is 'Data' and stores that Rowid in Job_Data_Rowid.
Imports System.Data.SQLite
Imports TELVIRIX_Logger

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Pset 07"
    ''' <summary>
    ''' Only Mode 1 touches the database. Mode 0 and any other value return False. The result is
    ''' True only when every row has executed and the transaction has committed.
    ''' </summary>
    Private Function Store_Pset07_Detail_Data_To_Database(Mode As Integer, Pset07_Detail_DataTable As DataTable) As Boolean
        Dim Result As Boolean = False
        Dim SQLiteDB As SQLiteConnection
        Dim SQLiteDBCommand As Common.DbCommand
        Dim TotalCommands As Integer
        Dim NewDBNeeded As Boolean
        Dim Connectionstring As String
        Dim i As Integer
        Dim j As Integer
        Dim ParameterObject As Common.DbParameter
        Dim Sqlite_Transaction As SQLiteTransaction
        Select Case Mode
            Case 0
                Try
                    Result = False
                Catch ex As Exception

                End Try
            Case 1

                NewDBNeeded = Not IO.File.Exists(Data_Path & "\Job_Data.db")
                If NewDBNeeded Then
                    SRCompac.Create_Recipe_Database(Data_Path & "\Job_Data.db")
                End If
                Connectionstring = "Data Source=" & (Data_Path & "\Job_Data.db")
                SQLiteDB = New SQLiteConnection(Connectionstring)
                ' If the first Open throws, the connection is closed, disposed and replaced, and
                ' Open is tried once more. A second failure disposes the connection and rethrows,
                ' so the caller gets an exception rather than False.
                Try
                    SQLiteDB.Open()
                Catch ex As Exception
                    Try
                        SQLiteDB.Close()
                    Catch
                    End Try
                    Try
                        SQLiteDB.Dispose()
                    Catch ex2 As Exception

                    End Try
                    SQLiteDB = New SQLiteConnection(Connectionstring)
                    Try
                        SQLiteDB.Open()
                    Catch
                        SQLiteDB.Dispose()
                        Throw
                    End Try
                End Try
                SQLiteDBCommand = SQLiteDB.CreateCommand
                ' All rows share one transaction, so a failure on any row rolls back every row
                ' executed before it.
                Sqlite_Transaction = SQLiteDB.BeginTransaction
                Try
                    SQLiteDBCommand.CommandText = "mainRemoveJob_Ext5Detail"
                    ' Eleven unnamed parameters, indices 0 to 10, are created once and reused for
                    ' every row. Each row's first eleven columns are bound by position as strings.
                    ' A table with fewer columns makes ItemArray(j) throw, which rolls the
                    ' transaction back.
                    For i = 0 To 10
                        ParameterObject = SQLiteDBCommand.CreateParameter
                        SQLiteDBCommand.Parameters.Add(ParameterObject)
                    Next
                    ' An empty table executes nothing, commits an empty transaction and returns
                    ' True.
                    TotalCommands = Pset07_Detail_DataTable.Rows.Count
                    For i = 0 To TotalCommands - 1
                        For j = 0 To 10
                            SQLiteDBCommand.Parameters(j).Value = Pset07_Detail_DataTable.Rows(i).ItemArray(j).ToString
                        Next
                        SQLiteDBCommand.ExecuteNonQuery()
                    Next
                    Sqlite_Transaction.Commit()
                    Result = True
                Catch ex As Exception
                    Sqlite_Transaction.Rollback()
                    Result = False
                End Try
                Try
                    SQLiteDBCommand.Dispose()
                    Sqlite_Transaction.Dispose()
                Catch ex As Exception

                End Try
                Try
                    SQLiteDB.Close()
                    SQLiteDB.Dispose()
                Catch ex As Exception

                End Try
            Case Else
                Result = False
        End Select
        Return Result
    End Function
#End Region

    Private Sub Local_DataBase_Upload_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Local_DataBase_Upload_Timer.Elapsed
        Dim Found As Boolean = Local_DataBase_Upload_BackgroundWorker.IsBusy
        If Found Then
            'Do not waste new threadpool ressources on jobs already running
            Exit Sub
        End If
        _lastUploadMode = UploadMode.AutoTimer
        Local_DataBase_Upload_BackgroundWorker.RunWorkerAsync()

    End Sub
    Private Sub Local_DataBase_Upload_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Local_DataBase_Upload_BackgroundWorker.DoWork
        Try
            ' The syncs run one after another in this order, with 1000 for the job and Pset syncs
            ' and 200 for curves. An exception stops the remaining syncs for this run. Once
            ' rethrown, the BackgroundWorker hands it to RunWorkerCompleted as e.Error.
            _jobSync.SyncOnce(1000)
            _pset01Sync.SyncOnce(1000)
            _pset02Sync.SyncOnce(1000)
            _pset03Sync.SyncOnce(1000)
            _pset04Sync.SyncOnce(1000)
            _pset05Sync.SyncOnce(1000)
            _pset06Sync.SyncOnce(1000)
            _pset07Sync.SyncOnce(1000)
            _curveSync.SyncOnce(200)
        Catch ex As Exception
            Throw

        End Try
    End Sub
    Private Sub Local_DataBase_Upload_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Local_DataBase_Upload_BackgroundWorker.RunWorkerCompleted
        ' Success and failure are both logged at Debug level. A failure log includes the exception
        ' text.
        Dim hasError As Boolean = (e.Error IsNot Nothing)
        If hasError Then
            logger.Debug(String.Format("Upload fehlgeschlagen: {0}", e.Error))
        Else
            logger.Debug("Upload Ablauf colplete.")
        End If
    End Sub

    Private Function Read_Job_Process_Data_N_HSK_From_DB() As DataTable
        Dim result As New DataTable
        Dim sqlite_data_path As String = "Data Source=" & Data_Path & "\Job_Data.db"
        Dim sqlite_sql_select_statement As String
        Dim sqlite_ds As DataSet
        Dim sqlite_da As Data.SQLite.SQLiteDataAdapter
        Dim sqlite_connection As SQLiteConnection
        Dim ElementPresent As Boolean
        sqlite_connection = New SQLiteConnection(sqlite_data_path)
        ' A failed Open is swallowed. The state check then skips the query, an empty DataTable is
        ' returned and Job_Data_Rowid keeps its previous value.
        Try
            sqlite_connection.Open()
        Catch ex As Exception

        End Try
        If sqlite_connection.State = ConnectionState.Open Then
            ' Descending Rowid with limit 1 yields at most one row: the newest row marked 'Data'.
            sqlite_sql_select_statement = "SELECT * FROM Job_Data WHERE col01 Is 'Data' Order by Rowid desc limit 1"
            sqlite_ds = New DataSet
            sqlite_da = New SQLiteDataAdapter
            sqlite_da.SelectCommand = New SQLiteCommand(sqlite_sql_select_statement, sqlite_connection)
            Fill_Or_Dispose(sqlite_da, sqlite_ds, sqlite_connection)
            result = sqlite_ds.Tables(0)
            sqlite_da.SelectCommand.Dispose()
            sqlite_da.Dispose()
            sqlite_ds.Dispose()
        End If
        Try
            sqlite_connection.Close()
            sqlite_connection.Dispose()
        Catch ex As Exception

        End Try
        ElementPresent = result.Rows.Count > 0
        If ElementPresent Then
            ' With limit 1 the last row is the only row. For example, if rows 5 and 9 are marked
            ' 'Data', row 9 is returned and Job_Data_Rowid becomes 9. The select must return a
            ' column named Rowid for this lookup to work.
            Job_Data_Rowid = CLng(result.Rows(result.Rows.Count - 1).Item("Rowid"))
        End If

        Return result

    End Function

End Class
