' Helpers that each open their own SQLite connection to the database named by
' Result_Connection_String(Temp_Result_DB), do one piece of work and then close and dispose that
' connection. One helper writes a result to Job_Master, one empties the running job's tables, and
' two read a single column from the Job_Process_Detail row that matches a job and process number.
' No connection or state is shared between calls, so they can be called in any order. Failures are
' caught rather than thrown: the Boolean helper returns False and the readers return "".
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Database Declare"
    ' Declare Path

#End Region
#Region "DATABASE FUNCTION"

    ''' <summary>
    ''' Stores Result in the Job_Master row whose Job_ID is 1. True means only that ExecuteNonQuery
    ''' did not throw; the number of affected rows is not checked, so a missing row still gives
    ''' True.
    ''' </summary>
    Private Function Update_Job_All_Finish_Database(Result As String) As Boolean
        Dim Connection_Temp As SQLiteConnection
        Dim Command_Temp As SQLiteCommand
        Dim Database_Path As String
        Dim Query As String
        Dim Return_Value As Boolean = False
        Dim Temp_Boolean As Boolean

        Database_Path = Result_Connection_String(Temp_Result_DB)
        Connection_Temp = New SQLiteConnection(Database_Path)
        Try
            ' A failed Open is swallowed here, and the State test below then sends control to the
            ' False branch without running any query.
            Connection_Temp.Open()
        Catch ex As Exception
            Return_Value = False
        End Try

        Query = ""
        ' Every later step depends on this test, because the command may only run on an open
        ' connection.
        Temp_Boolean = If(Connection_Temp.State = ConnectionState.Open, True, False)
        If Temp_Boolean = True Then
            Query = "UPDATE Job_Master SET Result = @Result WHERE Job_ID = 1;"
            Command_Temp = New SQLiteCommand(Query, Connection_Temp)
            Command_Temp.Parameters.AddWithValue("@Result", Result)
            Try
                Command_Temp.ExecuteNonQuery()
                Return_Value = True
            Catch ex As Exception
                Return_Value = False
            End Try
            ' The command is disposed before the connection is closed, so nothing still refers to
            ' the connection when it is released.
            Command_Temp.Dispose()
        Else
            Return_Value = False
        End If

        ' Errors during Close or Dispose are ignored, so they cannot change the value already
        ' decided.
        Try
            Connection_Temp.Close()
            Connection_Temp.Dispose()
        Catch ex As Exception
        End Try
        Return Return_Value
    End Function

    ''' <summary>
    ''' Empties the running job's tables of Temp_Result.db in the listed order. The table
    ''' definitions remain for the next job.
    ''' </summary>
    Private Function Delete_Job_Process_Detail_Temp_Database() As Boolean
        Dim Connection_Temp As SQLiteConnection
        Dim Command_Temp As SQLiteCommand
        Dim Database_Path As String
        Dim Return_Value As Boolean = False
        Dim Temp_Boolean As Boolean
        Dim Table_Name() As String
        Dim i As Integer
        Dim Array_Len As Integer
        Dim Temp_Query As String

        Database_Path = Result_Connection_String(Temp_Result_DB)
        Connection_Temp = New SQLiteConnection(Database_Path)
        Try
            Connection_Temp.Open()
        Catch ex As Exception
            Return_Value = False
        End Try

        ' The running job's tables in Temp_Result.db.
        Table_Name = {"Job_Process_Detail", "Pset01_Detail_Data", "Pset02_Detail_Data", "Pset03_Detail_Data", "Pset04_Detail_Data", "Pset05_Detail_Data", "Pset06_Detail_Data"}

        Temp_Query = ""
        Temp_Boolean = If(Connection_Temp.State = ConnectionState.Open, True, False)
        If Temp_Boolean = True Then
            ' Array_Len is the last index, so with seven names the loop runs for i = 0 to 6.
            Array_Len = Table_Name.Length - 1
            For i = 0 To Array_Len Step 1
                ' The table names come from the fixed array above and are concatenated into the
                ' SQL because a table name cannot be bound as a parameter.
                Temp_Query = "DELETE FROM " & Table_Name(i)

                Command_Temp = New SQLiteCommand(Temp_Query, Connection_Temp)
                Try
                    Command_Temp.ExecuteNonQuery()
                    ' Each pass overwrites Return_Value, so the result reflects only the last
                    ' DELETE. For example, if Job_Process_Detail fails but Pset06_Detail_Data
                    ' succeeds, the function returns True.
                    Return_Value = True
                Catch ex As Exception
                    Return_Value = False
                End Try
                Command_Temp.Dispose()
                ' The code pauses 20 ms after each table, which adds about 140 ms across the seven
                ' tables.
                System.Threading.Thread.Sleep(20)
            Next
        Else
            Return_Value = False
        End If

        Try
            Connection_Temp.Close()
            Connection_Temp.Dispose()
        Catch ex As Exception
        End Try
        Return Return_Value
    End Function

    ''' <summary>
    ''' Returns one column of the Job_Process_Detail row that matches Job_ID and PROCESS_NO. It
    ''' gives "" if the database cannot be opened or if the match does not find exactly one row.
    ''' </summary>
    Private Function Read_Export_Data_From_Database(Job_ID As Integer, Step_ID As Integer) As String
        Dim Connection_Temp As SQLiteConnection
        Dim Database_Path As String
        Dim Query As String
        Dim Return_Result As String = ""
        Dim Temp_Boolean As Boolean
        Dim Data_Table As DataTable
        Dim Return_Boolean As Boolean
        Dim Data_Set As DataSet
        Dim Adapter As SQLiteDataAdapter

        Database_Path = Result_Connection_String(Temp_Result_DB)
        Connection_Temp = New SQLiteConnection(Database_Path)
        Try
            Connection_Temp.Open()
        Catch ex As Exception
            Return_Result = ""
        End Try

        Temp_Boolean = If(Connection_Temp.State = ConnectionState.Open, True, False)
        If Temp_Boolean = True Then
            Query = "SELECT * FROM Job_Process_Detail WHERE JOB_ID = @Job_ID AND PROCESS_NO = @Step_ID"

            Data_Set = New DataSet()
            Adapter = New SQLiteDataAdapter()
            Adapter.SelectCommand = New SQLiteCommand(Query, Connection_Temp)
            ' Both ids are bound as decimal text, so Job_ID 3 is sent as "3".
            Adapter.SelectCommand.Parameters.AddWithValue("@Job_ID", Job_ID.ToString)
            Adapter.SelectCommand.Parameters.AddWithValue("@Step_ID", Step_ID.ToString)

            Fill_Or_Dispose(Adapter, Data_Set, Connection_Temp)
            ' The result is read from the first table of the DataSet that Fill_Or_Dispose was
            ' given.
            Data_Table = Data_Set.Tables.Item(0)

            ' Exactly one row is required. Zero rows, or two rows with the same job and process
            ' number, both lead to "".
            Return_Boolean = If(Data_Table.Rows.Count = 1, True, False)
            If Return_Boolean = True Then
                ' Index 15 is a position in the SELECT * column order of Job_Process_Detail (PROCESS_TYPE_NAME), so
                ' inserting or reordering columns shifts it. A DBNull value becomes "".
                Return_Result = Data_Table.Rows(0).ItemArray(15).ToString
            Else
                Return_Result = ""
            End If

            ' The command, adapter and DataSet are released here, before the shared close at the
            ' end of the function.
            Adapter.SelectCommand.Dispose()
            Adapter.Dispose()
            Data_Set.Dispose()
        Else
            Return_Result = ""
        End If

        Try
            Connection_Temp.Close()
            Connection_Temp.Dispose()
        Catch ex As Exception
        End Try
        Return Return_Result
    End Function

    ''' <summary>
    ''' Runs the same lookup as Read_Export_Data_From_Database but returns a different column of the
    ''' matching row.
    ''' </summary>
    Private Function Read_Result_ID_From_Database(Job_ID As Integer, Step_ID As Integer) As String
        Dim Connection_Temp As SQLiteConnection
        Dim Database_Path As String
        Dim Query As String
        Dim Return_Result As String = ""
        Dim Temp_Boolean As Boolean
        Dim Data_Table As DataTable
        Dim Return_Boolean As Boolean
        Dim Data_Set As DataSet
        Dim Adapter As SQLiteDataAdapter

        Database_Path = Result_Connection_String(Temp_Result_DB)
        Connection_Temp = New SQLiteConnection(Database_Path)
        Try
            Connection_Temp.Open()
        Catch ex As Exception
            Return_Result = ""
        End Try

        Temp_Boolean = If(Connection_Temp.State = ConnectionState.Open, True, False)
        If Temp_Boolean = True Then
            Query = "SELECT * FROM Job_Process_Detail WHERE JOB_ID = @Job_ID AND PROCESS_NO = @Step_ID"

            Data_Set = New DataSet()
            Adapter = New SQLiteDataAdapter()
            Adapter.SelectCommand = New SQLiteCommand(Query, Connection_Temp)
            Adapter.SelectCommand.Parameters.AddWithValue("@Job_ID", Job_ID.ToString)
            Adapter.SelectCommand.Parameters.AddWithValue("@Step_ID", Step_ID.ToString)

            Fill_Or_Dispose(Adapter, Data_Set, Connection_Temp)
            Data_Table = Data_Set.Tables.Item(0)

            Return_Boolean = If(Data_Table.Rows.Count = 1, True, False)
            If Return_Boolean = True Then
                ' Column 9 is also a position in the SELECT * column order, so it moves if the
                ' table's columns change. ToString turns a DBNull value into "".
                Return_Result = Data_Table.Rows(0).ItemArray(9).ToString
            Else
                Return_Result = ""
            End If

            Adapter.SelectCommand.Dispose()
            Adapter.Dispose()
            Data_Set.Dispose()
        Else
            Return_Result = ""
        End If

        Try
            Connection_Temp.Close()
            Connection_Temp.Dispose()
        Catch ex As Exception
        End Try
        ' On any failure path Return_Result is still "", the value it was given at declaration.
        Return Return_Result
    End Function

#End Region

End Class
