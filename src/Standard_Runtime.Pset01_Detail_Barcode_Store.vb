' Writes two kinds of records to SQLite: the rows of an in-memory detail table into the result
' database, and a scanned order's fid and fnr into order_data.db. Each function opens its own
' connection, runs its inserts inside one transaction, then commits or rolls back, disposes its
' objects and closes the connection. Each returns True only once its commit has run. In mode 1 the
' barcode store first queries by fnr and inserts only when no row holds that number, so an order
' already stored is not stored again. A failed open returns False straight away.
Imports System.Data.SQLite
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Stores the step's bolts in Result.db / Pset01_Detail_Data (both modes). Returns True only after
    ''' the commit succeeds.
    ''' </summary>
    Private Function Store_Pset01_Detail_Data_To_Database(Mode As Integer, Pset01_Detail_DataTable As DataTable) As Boolean
        ' The result starts False, so every early exit, such as a failed open, reports that
        ' nothing was stored.
        Store_Pset01_Detail_Data_To_Database = False

        Dim connection_string As String
        Dim connection As SQLiteConnection
        Dim command As Common.DbCommand
        Dim transaction As SQLiteTransaction
        Dim parameter As Common.DbParameter
        Dim i, j As Integer

        ' Both modes store into Data_Path\Result\Result.db / Pset01_Detail_Data (mode 1 is the retry).
        connection_string = Result_Connection_String(Result_DB)

        connection = New SQLiteConnection(connection_string)

        Try
            connection.Open()
        Catch Ex As Exception
            ' A failed open disposes the connection and leaves with False before any command or
            ' transaction exists.
            connection.Dispose()
            Exit Function
        End Try

        command = connection.CreateCommand

        ' All row inserts share this transaction, so either every row of the table is committed or
        ' none is.
        transaction = connection.BeginTransaction()

        Try
            ' One parameter a column of the in-memory table, whose columns are those of Pset01_Detail_Data.
            Dim column_names As New List(Of String)
            ' Parameters are created in column order and bound to the placeholders by position;
            ' for example, a table with columns A, B and C gives "INSERT INTO Pset01_Detail_Data
            ' (A, B, C) VALUES (?, ?, ?)".
            For Each column As DataColumn In Pset01_Detail_DataTable.Columns
                column_names.Add(column.ColumnName)
                parameter = command.CreateParameter
                command.Parameters.Add(parameter)
            Next
            command.CommandText = "INSERT INTO Pset01_Detail_Data (" & String.Join(", ", column_names) & ") VALUES (" & String.Join(", ", Enumerable.Repeat("?", column_names.Count)) & ")"

            ' The one prepared command is reused for each row, and only the parameter values
            ' change. An empty table runs no insert, still commits and returns True.
            For j = 0 To Pset01_Detail_DataTable.Rows.Count - 1
                For i = 0 To column_names.Count - 1
                    ' Every value is stored as the text from ToString (DBNull gives "").
                    command.Parameters(i).Value = Pset01_Detail_DataTable.Rows(j).ItemArray(i).ToString
                Next

                command.ExecuteNonQuery()
            Next

            transaction.Commit()
            ' The stored bolts are not stored again with the next step.
            Pset01_Detail_DataTable.Rows.Clear()

            Store_Pset01_Detail_Data_To_Database = True
        Catch Ex As Exception
            ' A failed insert or commit rolls back every row of this call, and the table keeps its
            ' rows because the clear after the commit is skipped.
            transaction.Rollback()

            Store_Pset01_Detail_Data_To_Database = False
        End Try

        ' Cleanup errors are swallowed so they cannot change the result that is already set.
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

        ' When the order database is missing, a template copy from the application's Storage
        ' folder is put in its place before connecting.
        database_exist = File.Exists(Data_Path & "\order_data.db")

        If database_exist = False Then
            FileCopy(TELVIRIX_Application_Path & "\Storage\order_data.db", Data_Path & "\order_data.db")
        End If

        connection_string = "Data Source=" & Data_Path & "\order_data.db"

        connection = New SQLiteConnection(connection_string)

        Try
            connection.Open()
        Catch Ex As Exception
            connection.Dispose()
            Exit Function
        End Try

        ' Mode 0 inserts without checking for an existing fnr. Barcode_Data must hold at least two
        ' items: index 0 goes to fid and index 1 goes to fnr.
        If Order_Mode = 0 Then
            command = connection.CreateCommand()

            transaction = connection.BeginTransaction()

            Try
                command.CommandText = "insert into order_data (fid, fnr, gtin, yearweek) Values (?, ?, ?, ?)"

                ' One parameter a placeholder; only fid and fnr are given, so gtin and yearweek stay NULL.
                For i = 0 To 3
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
            is_connection_open = connection.State = ConnectionState.Open

            If is_connection_open = True Then
                ' Mode 1 looks up Barcode_Data(1) as fnr before inserting; for example, a scan
                ' whose fnr is already stored returns False and adds no row.
                sql_query = "select * from order_data where fnr = @fnr"

                data = New DataSet

                adapter = New SQLiteDataAdapter

                adapter.SelectCommand = New SQLiteCommand(sql_query, connection)
                adapter.SelectCommand.Parameters.AddWithValue("@fnr", Barcode_Data(1))

                Fill_Or_Dispose(adapter, data, connection)

                row_amount = data.Tables(0).Rows.Count

                ' Only a lookup with zero rows enables the insert, and any match leaves the result
                ' False.
                order_enable = row_amount = 0

                If order_enable = True Then
                    command = connection.CreateCommand()

                    transaction = connection.BeginTransaction()

                    Try
                        command.CommandText = "insert into order_data (fid, fnr, gtin, yearweek) Values (?, ?, ?, ?)"

                        For i = 0 To 3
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

                ' The query objects are disposed whether or not the insert ran.
                adapter.SelectCommand.Dispose()
                adapter.Dispose()
                data.Dispose()
            End If
        End If

        ' An Order_Mode other than 0 or 1 reaches this point with nothing written and returns
        ' False.
        Try
            connection.Close()
            connection.Dispose()
        Catch Ex As Exception
        End Try

        Exit Function
    End Function

End Class
