Imports System.Data.SQLite
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode 0 writes to System.db and Mode 1 to Beitragsinfo.db. Returns True only after the commit
    ''' succeeds.
    ''' </summary>
    Private Function Store_Pset01_Detail_Data_To_Database(Mode As Integer, Pset01_Detail_DataTable As DataTable) As Boolean
        Store_Pset01_Detail_Data_To_Database = False

        Dim connection_string As String
        Dim connection As SQLiteConnection
        Dim command As Common.DbCommand
        Dim transaction As SQLiteTransaction
        Dim database_exist As Boolean
        Dim storage_exist As Boolean
        Dim parameter As Common.DbParameter
        Dim i, j, n As Integer

        connection_string = ""

        If Mode = 0 Then
            database_exist = File.Exists(Data_Path & "\System.db")

            If database_exist = False Then
                ' The template is copied only when the file is missing, so existing data is never
                ' overwritten.
                File.Copy(Application.StartupPath & "\Storage\System.db", Data_Path & "\System.db")
            End If

            connection_string = "Data Source=" & Data_Path & "\System.db"
        End If

        If Mode = 1 Then
            storage_exist = File.Exists(Data_Path & "\Beitragsinfo.db")

            If storage_exist = False Then
                ' Beitragsinfo.db starts as a copy of the System.db template, so both begin with
                ' the same schema.
                File.Copy(TELVIRIX_Application_Path & "\Storage\System.db", Data_Path & "\Beitragsinfo.db")
            End If

            connection_string = "Data Source=" & Data_Path & "\Beitragsinfo.db"
        End If

        connection = New SQLiteConnection(connection_string)

        Try
            connection.Open()
        Catch Ex As Exception
            Store_Pset01_Detail_Data_To_Database = False
        End Try

        command = connection.CreateCommand

        ' All rows share one transaction, so a failure on any row rolls back every row written
        ' before it. An empty table commits nothing and still returns True.
        transaction = connection.BeginTransaction()

        Try
            command.CommandText = "insert into production_example (u_1_1, u_1_2, u_1_3, u_1_4, u_1_5, u_1_6, u_1_7, u_1_8, u_1_9, u_1_10, u_1_11, u_1_12, u_1_13, u_1_14, u_1_15, u_1_16, u_1_17, u_1_18, u_1_19, u_1_20, u_1_21, u_1_22, u_1_23, u_1_24, u_1_25, u_1_26, u_1_27, u_1_28, u_1_29, u_1_30, u_1_31, u_1_32, u_1_33, u_1_34, u_1_35) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

            For n = 0 To 35
                parameter = command.CreateParameter
                command.Parameters.Add(parameter)
            Next

            ' Parameters are created once and reused for every row; only their values change
            ' between inserts.
            For j = 0 To Pset01_Detail_DataTable.Rows.Count - 1
                For i = 0 To 35
                    ' Values are matched by position, so the table's column order must follow the
                    ' insert's column order. Every value is stored as the text from ToString.
                    command.Parameters(i).Value = Pset01_Detail_DataTable.Rows(j).ItemArray(i).ToString
                Next

                command.ExecuteNonQuery()
            Next

            transaction.Commit()

            Store_Pset01_Detail_Data_To_Database = True
        Catch Ex As Exception
            transaction.Rollback()

            Store_Pset01_Detail_Data_To_Database = False
        End Try

        ' Cleanup errors are swallowed so they never change the returned result.
        Try
            command.Dispose()
            transaction.Dispose()
        Catch Ex As Exception
        End Try

        Try
            connection.Close()
            connection.Dispose()
        Catch Ex As Exception
        End Try

        Exit Function
    End Function

    ''' <summary>
    ''' Order_Mode 0 inserts unconditionally. Order_Mode 1 inserts only when no row with the same
    ''' fnr exists. Returns True only after a committed insert, so a duplicate fnr returns False.
    ''' </summary>
    Private Function Store_Barcode_Data_To_Database(Barcode_Data() As String, Order_Mode As Integer) As Boolean
        Store_Barcode_Data_To_Database = False

        Dim connection_string As String
        Dim connection As SQLiteConnection
        Dim database_exist As Boolean
        Dim is_connection_open As Boolean
        Dim transaction As SQLiteTransaction
        Dim command As Common.DbCommand
        Dim parameter As Common.DbParameter
        Dim i, j As Integer
        Dim row_amount As Integer
        Dim adapter As SQLiteDataAdapter
        Dim data As DataSet
        Dim sql_query As String
        Dim order_enable As Boolean

        connection_string = ""

        database_exist = File.Exists(Data_Path & "\order_data.db")

        If database_exist = False Then
            FileCopy(TELVIRIX_Application_Path & "\Storage\order_data.db", Data_Path & "\order_data.db")
        End If

        connection_string = "Data Source=" & Data_Path & "\order_data.db"

        connection = New SQLiteConnection(connection_string)

        Try
            connection.Open()
        Catch Ex As Exception
            Store_Barcode_Data_To_Database = False
        End Try

        If Order_Mode = 0 Then
            command = connection.CreateCommand()

            transaction = connection.BeginTransaction()

            Try
                command.CommandText = "insert into order_data (fid, fnr, gtin, yearweek) Values (?, ?, ?, ?)"

                For i = 0 To 1
                    parameter = command.CreateParameter
                    command.Parameters.Add(parameter)
                Next

                For j = 0 To 1
                    command.Parameters(j).Value = Barcode_Data(j)
                Next

                command.ExecuteNonQuery()

                transaction.Commit()

                Store_Barcode_Data_To_Database = True
            Catch Ex As Exception
                transaction.Rollback()

                Store_Barcode_Data_To_Database = False
            End Try

            transaction.Dispose()
            command.Dispose()
        End If

        If Order_Mode = 1 Then
            ' The duplicate check runs only on an open connection. If opening failed, Order_Mode 1
            ' returns False without touching the file.
            is_connection_open = connection.State = ConnectionState.Open

            If is_connection_open = True Then
                sql_query = "select * from order_data where fnr = @fnr"

                data = New DataSet

                adapter = New SQLiteDataAdapter

                adapter.SelectCommand = New SQLiteCommand(sql_query, connection)
                ' Barcode_Data(1) is the duplicate key, so callers must put the fnr at index 1.
                adapter.SelectCommand.Parameters.AddWithValue("@fnr", Barcode_Data(1))

                adapter.Fill(data)

                row_amount = data.Tables(0).Rows.Count

                ' A single matching row is enough to block the insert.
                order_enable = row_amount = 0

                If order_enable = True Then
                    command = connection.CreateCommand()

                    transaction = connection.BeginTransaction()

                    Try
                        command.CommandText = "insert into order_data (fid, fnr, gtin, yearweek) Values (?, ?, ?, ?)"

                        For i = 0 To 1
                            parameter = command.CreateParameter
                            command.Parameters.Add(parameter)
                        Next

                        For j = 0 To 1
                            command.Parameters(j).Value = Barcode_Data(j)
                        Next

                        command.ExecuteNonQuery()

                        transaction.Commit()

                        Store_Barcode_Data_To_Database = True
                    Catch Ex As Exception
                        transaction.Rollback()

                        Store_Barcode_Data_To_Database = False
                    End Try
                End If

                adapter.SelectCommand.Dispose()
                adapter.Dispose()
                data.Dispose()
            End If
        End If

        Try
            connection.Close()
            connection.Dispose()
        Catch Ex As Exception
        End Try

        Exit Function
    End Function

End Class
