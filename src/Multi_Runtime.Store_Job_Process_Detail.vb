' Polls the DataTable_Standby queue every 500 ms on a background worker for as long as
' Store_Sqlite_Signal stays True, taking the item at its head on each pass. The DataTable at index
' 5 of that item is routed by its TableName to the matching store call. An item is removed from
' the queue only when its store call returns True; otherwise it stays queued and is retried on the
' next pass. Store_Job_Process_Detail_Data_To_Database writes every row into Result.db inside a
' single transaction.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Database相關-SQLite"
    Private Sub Store_Sqlite_Database_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Store_Sqlite_Database_BackgroundWorker.DoWork

        ' The flag is checked once per pass, so the loop ends at most one store call plus the 500
        ' ms sleep after the flag turns False.
        While Store_Sqlite_Signal = True
            Dim PSet01_Data_Exist As Boolean
            Dim Job_Process_Detail_Data_Exist As Boolean
            Dim TableName As String
            Dim Tag2 As String

            '----------------------JOB_Process_Detail----------------------
            If DataTable_Standby.Count > 0 Then
                ' Only the head item is handled per pass, and items behind it wait. Index 5 must
                ' hold a DataTable, or the assignment throws.
                Dim Initial_Calibration_Data As Object() = DataTable_Standby(0)
                Dim DataTable As DataTable = Initial_Calibration_Data(5)
                TableName = DataTable.TableName

                If TableName = "Job_Process_Detail" Then

                    ' An item whose table name is neither of the two handled here is never removed
                    ' from the queue.
                    Job_Process_Detail_Data_Exist = Store_Job_Process_Detail_Data_To_Database(DataTable)

                    If Job_Process_Detail_Data_Exist = True Then

                        Tag2 = ""

                        ' On an empty table, Rows(0) throws and the exception is swallowed, so
                        ' Tag2 stays "".
                        Try
                            Tag2 = DataTable.Rows(0)(1).ToString
                        Catch ex As Exception

                        End Try

                        ' Removal happens only on success, so a failed item remains at the head
                        ' and is retried 500 ms later.
                        DataTable_Standby.Remove(Initial_Calibration_Data)

                        logger.Info(Format(DateTime.Now, "{0:N0}") & LNG("Logger", "Info") & Tag2 & LNG("Logger", "InsertOne"))
                    Else

                        Tag2 = ""

                        Try
                            Tag2 = DataTable.Rows(0)(1).ToString
                        Catch ex As Exception

                        End Try

                        logger.Info(Format(DateTime.Now, "{0:N0}") & LNG("Logger", "Info") & Tag2 & LNG("Logger", "InsertFail"))
                    End If

                ElseIf TableName = "Pset01_Detail" Then

                    PSet01_Data_Exist = Store_Pset01_Detail_Data_To_Database(0, DataTable)

                    If PSet01_Data_Exist = True Then

                        Tag2 = ""

                        Try
                            ' Column 7 supplies the log tag for Pset01_Detail tables, whereas
                            ' column 1 does for Job_Process_Detail tables.
                            Tag2 = DataTable.Rows(0)(7).ToString
                        Catch ex As Exception

                        End Try

                        DataTable_Standby.Remove(Initial_Calibration_Data)

                        logger.Info(Format(DateTime.Now, "{0:N0}") & LNG("Logger", "Info") & Tag2 & LNG("Logger", "PSet01InsertOne"))
                    Else

                        Tag2 = ""

                        Try
                            Tag2 = DataTable.Rows(0)(7).ToString
                        Catch ex As Exception

                        End Try

                        logger.Info(Format(DateTime.Now, "{0:N0}") & LNG("Logger", "Info") & Tag2 & LNG("Logger", "PSet01InsertFail"))
                    End If

                End If

            End If

            Thread.Sleep(500)
        End While

    End Sub

    Private Sub Store_Sqlite_Database_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Store_Sqlite_Database_BackgroundWorker.RunWorkerCompleted

    End Sub


    Private Function Store_Job_Process_Detail_Data_To_Database(ByVal Job_Process_Detail_DataTable As DataTable) As Boolean
        ' The result stays False unless the commit is reached.
        Store_Job_Process_Detail_Data_To_Database = False

        Dim isEmptyTable As Boolean
        ' Job results: Data_Path\Result\Result.db, made from Template\Result.db when absent.
        isEmptyTable = Not File.Exists(Data_Path & "\Result\Result.db")
        ' CreateDirectory does nothing if the folder already exists. The template is copied only
        ' on the first write.
        If isEmptyTable Then
            Directory.CreateDirectory(Data_Path & "\Result")
            File.Copy(My.Application.Info.DirectoryPath & "\Template\Result.db", Data_Path & "\Result\Result.db")
        End If

        Dim Sqlite_Connection_String As String = "Data Source=" & Data_Path & "\Result\Result.db"
        Dim Sqlite_Connection As New System.Data.SQLite.SQLiteConnection(Sqlite_Connection_String)
        Try
            Sqlite_Connection.Open()

        Catch ex As Exception
            Sqlite_Connection.Dispose()
            ' If the connection fails to open, the function returns False without touching the
            ' table.
            Exit Function

        End Try

        Dim Sqlite_Command As System.Data.SQLite.SQLiteCommand = Sqlite_Connection.CreateCommand
        Dim Sqlite_Transaction As System.Data.SQLite.SQLiteTransaction = Sqlite_Connection.BeginTransaction

        Try
            ' One row of the 29 Job_Process_Detail columns, in their order, per table row.
            Sqlite_Command.CommandText = "INSERT INTO Job_Process_Detail VALUES (" & String.Join(", ", Enumerable.Repeat("?", 29)) & ")"

            ' This is the last column index, not the count. Loops running from 0 To 28 cover the
            ' 29 columns that match the 29 placeholders.
            Const COLUMN_COUNT As Integer = 28
            Dim Row_Count As Integer
            Dim i As Integer
            Dim j As Integer
            Dim Last_Row As Integer

            ' The parameters are created once and reused for every row, with their values
            ' overwritten each time.
            For j = 0 To COLUMN_COUNT
                Dim Sqlite_Parameter As System.Data.SQLite.SQLiteParameter = Sqlite_Command.CreateParameter
                Sqlite_Command.Parameters.Add(Sqlite_Parameter)
            Next

            Row_Count = Job_Process_Detail_DataTable.Rows.Count  'row count
            Last_Row = Row_Count - 1

            ' With zero rows, Last_Row is -1, so nothing is inserted and an empty transaction is
            ' committed, which returns True.
            For i = 0 To Last_Row
                Dim a As Integer
                For a = 0 To COLUMN_COUNT
                    ' Every value is bound as text. A table with fewer than 29 columns throws
                    ' here, which rolls back every row.
                    Sqlite_Command.Parameters(a).Value = Job_Process_Detail_DataTable.Rows(i).ItemArray(a).ToString
                Next
                Sqlite_Command.ExecuteNonQuery()
            Next
            Sqlite_Transaction.Commit()
            Store_Job_Process_Detail_Data_To_Database = True

        Catch ex As Exception

            ' The rollback undoes any rows already inserted, so a table is stored whole or not at
            ' all.
            Sqlite_Transaction.Rollback()
            Store_Job_Process_Detail_Data_To_Database = False

        End Try

        ' A failure while disposing reports False even after a successful commit, so the caller
        ' keeps the item queued.
        Try
            Sqlite_Command.Dispose()
            Sqlite_Transaction.Dispose()
        Catch ex As Exception
            Store_Job_Process_Detail_Data_To_Database = False
        End Try

        Try
            Sqlite_Connection.Close()
            Sqlite_Connection.Dispose()
        Catch ex As Exception
            Store_Job_Process_Detail_Data_To_Database = False
        End Try

    End Function
#End Region

End Class
