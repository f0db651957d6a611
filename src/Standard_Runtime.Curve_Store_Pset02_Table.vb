' Curve rows from a DataTable are written into the SQLite table Curve_Data inside one transaction,
' and string arrays are collected into an eight-column in-memory table. The shared state is the
' Pset02_Detail_DataTable field: Create_Pset02_Detail_DataTable must run before
' Store_Pset02_Data_To_DataTable adds rows to it. Both storing methods report success as a Boolean
' rather than throwing.
Imports System.Data.Common
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only after every row of Curve_DataTable has been inserted and committed. It
    ''' returns False if the connection cannot open or any insert throws.
    ''' </summary>
    Private Function Store_Curve_Data_To_Database(ByVal Curve_DataTable As DataTable) As Boolean
        Dim result As Boolean = False
        Dim DB_Path As String = ""
        Dim connection As SQLiteConnection
        Dim command As DbCommand
        Dim Transaction As SQLiteTransaction
        ' Curves go to Data_Path\Result\Curve_Data.db / Curve_Data.
        DB_Path = Result_Connection_String(Curve_Data_DB)

        connection = New SQLiteConnection(DB_Path)
        Try
            ' An open failure returns before any command or transaction exists, so the cleanup
            ' blocks below never see null objects.
            connection.Open()
        Catch ex As Exception
            result = False
            Return result
        End Try
        command = connection.CreateCommand()

        ' 使用事务处理来提高插入性能
        Transaction = connection.BeginTransaction()
        ' All rows share one transaction, so either every row is stored or none is.
        Try
            ' 构建插入语句
            command.CommandText = "INSERT INTO Curve_Data (Key, Variable, Value) VALUES (?, ?, ?)"
            Dim Parameter_Index As Integer
            For Parameter_Index = 0 To 10
                Dim parameter As DbParameter = command.CreateParameter()
                command.Parameters.Add(parameter)
            Next

            ' 循环插入数据
            Dim Data_Count As Integer = Curve_DataTable.Rows.Count
            Dim Pset02_Index As Integer
            For Pset02_Index = 0 To Data_Count - 1
                command.Parameters(0).Value = Curve_DataTable.Rows(Pset02_Index).Item(0)
                command.Parameters(1).Value = Curve_DataTable.Rows(Pset02_Index).Item(1).ToString
                Dim Column_Index As Integer
                For Column_Index = 2 To 10
                    command.Parameters(Column_Index).Value = Curve_DataTable.Rows(Pset02_Index).Item(Column_Index)
                Next
                ' Each row reuses the same command and parameter objects, changing only their
                ' values before each execution.
                command.ExecuteNonQuery()
            Next

            Transaction.Commit()
            result = True
        Catch ex As Exception
            ' Rollback discards every row already inserted in this call.
            Transaction.Rollback()
            result = False
        End Try

        ' Errors during cleanup are swallowed so that the result computed above is still returned.
        Try
            command.Dispose()
            Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            connection.Close()
            connection.Dispose()
        Catch ex As Exception
        End Try

        Return result
    End Function

    Private Sub Create_Pset02_Detail_DataTable()
        ' Disposing the old table and assigning a new one means each call starts with an empty
        ' table.
        If Pset02_Detail_DataTable IsNot Nothing Then
            Pset02_Detail_DataTable.Dispose()
        End If

        Pset02_Detail_DataTable = New System.Data.DataTable
        Pset02_Detail_DataTable.Columns.Add("Key", GetType(String))
        Pset02_Detail_DataTable.Columns.Add("Variable", GetType(String))
        Pset02_Detail_DataTable.Columns.Add("XM", GetType(String))
        Pset02_Detail_DataTable.Columns.Add("XU", GetType(String))
        ' YM and Xh are Short columns, so the string values added later must convert to numbers.
        ' Otherwise Rows.Add throws.
        Pset02_Detail_DataTable.Columns.Add("YM", GetType(Short))
        Pset02_Detail_DataTable.Columns.Add("YU", GetType(String))
        Pset02_Detail_DataTable.Columns.Add("Step", GetType(String))
        Pset02_Detail_DataTable.Columns.Add("Xh", GetType(Short))
    End Sub

    ''' <summary>
    ''' Each element has every "0" replaced by "000" and is then trimmed, so " 10 " becomes "1000".
    ''' A missing table, fewer than eight elements or a non-numeric Short value is caught and gives
    ''' False.
    ''' </summary>
    Private Function Store_Pset02_Data_To_DataTable(ByVal Detail_Data() As String) As Boolean
        Dim Result As Boolean = False
        Try
            Pset02_Detail_DataTable.Rows.Add(Trim(Replace(Detail_Data(0), "0", "000")),
                                             Trim(Replace(Detail_Data(1), "0", "000")),
                                             Trim(Replace(Detail_Data(2), "0", "000")),
                                             Trim(Replace(Detail_Data(3), "0", "000")),
                                             Replace(Detail_Data(4), "0", "000").Trim(),
                                             Trim(Replace(Detail_Data(5), "0", "000")),
                                             Trim(Replace(Detail_Data(6), "0", "000")),
                                             Trim(Replace(Detail_Data(7), "0", "000")))
            Result = True
        Catch ex As Exception
            Result = False
        End Try

        Return Result
    End Function

End Class
