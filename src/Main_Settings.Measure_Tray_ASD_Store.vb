' Writes the rows of a DataTable into one of three tables, Measure_Data, Socket_Tray_Data or
' ASD_Data, in the SQLite file Matrix_FMS.db under After_Settings_Path. All three functions follow
' the same steps: open a connection, start a transaction, run the INSERT once per row with one
' reused command, commit, then dispose the command, the transaction and the connection. Each
' returns True only when the commit was reached. It returns False when opening fails or when any
' row's insert throws, and in that case the rollback undoes the rows already inserted in that
' call. No connection is kept between calls, so the functions can be called in any order.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Windows.Forms
Imports DevExpress.XtraBars.FluentDesignSystem
Imports HslCommunication
Imports HslCommunication.Profinet.Siemens
Imports HslControls
Imports Newtonsoft.Json
Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Returns True when every row was inserted and committed; an empty table still commits and
    ''' returns True because the row loop never runs.
    ''' </summary>
    Private Function Store_Measure_Module_Data_To_Database(table As DataTable) As Boolean
        Dim Is_CSV_Data_Write_To_Database As Boolean = False
        ' The path and the file name are joined with no separator, so After_Settings_Path has to
        ' end with one.
        Dim conStringSQLite As String = "Data Source=" & After_Settings_Path & "Matrix_FMS.db"
        Dim Connection As SQLiteConnection = New SQLiteConnection(conStringSQLite)
        Dim Command As Common.DbCommand
        Dim Transaction As SQLiteTransaction
        Try
            Connection.Open()
        Catch ex As Exception
            Is_CSV_Data_Write_To_Database = False
            Connection.Dispose()
            Return Is_CSV_Data_Write_To_Database
        End Try
        Command = Connection.CreateCommand
        ' SQLite transactions belong to the whole connection, so every insert below runs inside
        ' this one, and a failing row makes the rollback undo the earlier rows too.
        Transaction = Connection.BeginTransaction
        Try
            Command.CommandText = "Insert into Measure_Data (RecipeNo , DateTime , TotalScore , F1 , F2 , F3 , F4 , D1 , D2 , D3 , " &
                "D4, Score, Judge, TotalJudge) VALUES (@RecipeNo , @DateTime , @TotalScore , @F1 , @F2 , @F3 , @F4 , @D1 , @D2 , @D3 , " &
                "@D4, @Score, @Judge, @TotalJudge)"
            ' Three parameter objects are created once and reused for every row; only their values
            ' change inside the row loop.
            For Title As Integer = 0 To 2
                Dim Para As Common.DbParameter
                Para = Command.CreateParameter
                Command.Parameters.Add(Para)
            Next
            For TitleX As Integer = 0 To table.Rows.Count - 1
                For Title As Integer = 0 To 2
                    ' Each of the row's first three columns is turned into a string, so a DBNull
                    ' cell becomes an empty string; a row with fewer than three columns throws
                    ' here, which sends control to the rollback.
                    Command.Parameters(Title).Value = table.Rows(TitleX).Item(Title).ToString()
                Next
                Command.ExecuteNonQuery()
            Next
            Transaction.Commit()
            Is_CSV_Data_Write_To_Database = True
        Catch ex As Exception
            Transaction.Rollback()
            Is_CSV_Data_Write_To_Database = False
        End Try
        ' Errors during cleanup are swallowed, so they cannot change the result already decided by
        ' the commit or the rollback.
        Try
            Command.Dispose()
            Transaction.Dispose()
        Catch ex As Exception
        End Try
        ' The connection is closed in its own Try, so a failure while disposing the command or
        ' transaction cannot stop the connection from being released.
        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Is_CSV_Data_Write_To_Database
    End Function

    ''' <summary>
    ''' Follows the same steps as Store_Measure_Module_Data_To_Database, but the statement targets
    ''' Socket_Tray_Data; the result still depends only on whether the commit was reached.
    ''' </summary>
    Private Function Store_Socket_Tray_Data_To_Database(table As DataTable) As Boolean
        Dim Is_CSV_Data_Write_To_Database As Boolean = False
        Dim conStringSQLite As String = "Data Source=" & After_Settings_Path & "Matrix_FMS.db"
        Dim Connection As SQLiteConnection = New SQLiteConnection(conStringSQLite)
        Dim Command As Common.DbCommand
        Dim Transaction As SQLiteTransaction
        Try
            Connection.Open()
        Catch ex As Exception
            Is_CSV_Data_Write_To_Database = False
            Connection.Dispose()
            Return Is_CSV_Data_Write_To_Database
        End Try
        Command = Connection.CreateCommand
        Transaction = Connection.BeginTransaction
        Try
            Command.CommandText = "Insert Into Socket_Tray_Data (PlateID , RecipeNo , DateTime , Pocket1 , Pocket2 , " &
                "Left_S_P1 , Left_S_P2 , Left_Earphone_Score , Left_DB_P1 , Left_DB_P2 , Left_Noise , Left_Scan_Code_1 , Left_Scan_Code_2 , " &
                "Left_Earphone_Judge , Right_S_P1 , Right_S_P2 , Right_Earphone_Score , Right_DB_P1 , Right_DB_P2 , Right_Noise , " &
                "Right_Scan_Code_1 , Right_Scan_Code_2 , Right_Earphone_Judge) VALUES (@PlateID , @RecipeNo , @DateTime , @Pocket1 , @Pocket2 , " &
                "@Left_S_P1 , @Left_S_P2 , @Left_Earphone_Score , @Left_DB_P1 , @Left_DB_P2 , @Left_Noise , @Left_Scan_Code_1 , @Left_Scan_Code_2 , " &
                "@Left_Earphone_Judge , @Right_S_P1 , @Right_S_P2 , @Right_Earphone_Score , @Right_DB_P1 , @Right_DB_P2 , @Right_Noise , " &
                "@Right_Scan_Code_1 , @Right_Scan_Code_2 , @Right_Earphone_Judge)"
            For Title As Integer = 0 To 2
                Dim Para As Common.DbParameter
                Para = Command.CreateParameter
                Command.Parameters.Add(Para)
            Next
            For TitleX As Integer = 0 To table.Rows.Count - 1
                For Title As Integer = 0 To 2
                    ' Values are assigned by position into the three reused parameters, so the
                    ' table's column order decides which parameter each value goes into.
                    Command.Parameters(Title).Value = table.Rows(TitleX).Item(Title).ToString()
                Next
                Command.ExecuteNonQuery()
            Next
            Transaction.Commit()
            Is_CSV_Data_Write_To_Database = True
        Catch ex As Exception
            ' Undoes every row inserted so far in this call before False is returned.
            Transaction.Rollback()
            Is_CSV_Data_Write_To_Database = False
        End Try
        Try
            Command.Dispose()
            Transaction.Dispose()
        Catch ex As Exception
        End Try
        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Is_CSV_Data_Write_To_Database
    End Function

    ''' <summary>
    ''' Same steps again for ASD_Data, with the same True or False contract and the same
    ''' all-or-nothing handling of the rows.
    ''' </summary>
    Private Function Store_ASD_Data_To_Database(table As DataTable) As Boolean
        Dim Is_CSV_Data_Write_To_Database As Boolean = False
        Dim conStringSQLite As String = "Data Source=" & After_Settings_Path & "Matrix_FMS.db"
        Dim Connection As SQLiteConnection = New SQLiteConnection(conStringSQLite)
        Dim Command As Common.DbCommand
        Dim Transaction As SQLiteTransaction
        Try
            Connection.Open()
        Catch ex As Exception '捕捉錯誤訊息
            Is_CSV_Data_Write_To_Database = False
            Connection.Dispose()
            Return Is_CSV_Data_Write_To_Database
        End Try
        Command = Connection.CreateCommand '建立sql語法指令
        Transaction = Connection.BeginTransaction
        Try
            Command.CommandText = "INSERT INTO  ASD_Data (PlateID , RecipeNo , DateTime , Alarm_Code , " &
                "Left_X , Left_Y , Left_Z ," &
                "Left_Judge , Right_X , Right_Y , Right_Z , " &
               "Right_Judge ," &
              "Right_QR_Code, Left_QR_Code, Left_Wafer_Flow_Time_Total, Right_Wafer_Flow_Time_Total) VALUES (@PlateID , @RecipeNo , @DateTime , @Alarm_Code , " &
              "@Left_X , @Left_Y , @Left_Z ," &
              "@Left_Judge , @Right_X , @Right_Y , @Right_Z , " &
               "@Right_Judge ," &
               "@Right_QR_Code, @Left_QR_Code, @Left_Wafer_Flow_Time_Total, @Right_Wafer_Flow_Time_Total)"
            For Title As Integer = 0 To 2
                Dim Para As Common.DbParameter
                Para = Command.CreateParameter
                Command.Parameters.Add(Para)
            Next
            ' For a table with 5 rows, ExecuteNonQuery runs five times inside the one transaction,
            ' and a failure on the fourth row also rolls back the first three.
            For TitleX As Integer = 0 To table.Rows.Count - 1
                For Title As Integer = 0 To 2
                    Command.Parameters(Title).Value = table.Rows(TitleX).Item(Title).ToString()
                Next ' 遞迴跑所有欄位 將每個欄位的值 存到常見的Command.Param

                Command.ExecuteNonQuery() ' 正在呼叫參數存到DB
            Next
            Transaction.Commit()
            Is_CSV_Data_Write_To_Database = True
        Catch ex As Exception
            Transaction.Rollback()
            Is_CSV_Data_Write_To_Database = False
        End Try
        ' Command and transaction are disposed whether the commit or the rollback ran; any
        ' exception here is ignored.
        Try
            Command.Dispose()
            Transaction.Dispose()
        Catch ex As Exception
        End Try
        ' Runs even when the previous cleanup block hit an error, so the database file is released
        ' on every path that got past the open.
        Try
            Connection.Close() '關閉資料庫連線
            Connection.Dispose() '釋放資料庫資源
        Catch ex As Exception
        End Try
        Return Is_CSV_Data_Write_To_Database
    End Function

End Class
