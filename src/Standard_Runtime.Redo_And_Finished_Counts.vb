' Reads and writes a per-step redo count, counts step rows whose Status is not 3, and rebuilds the
' table behind the production overview grid. Each database method opens its own SQLite connection
' from Result_Connection_String(Temp_Result_DB), runs one statement, then closes and disposes that
' connection, so no connection is shared between calls. A failed open gives the fallback value (0
' or False) instead of raising. Read_Redo_Count_From_Database and Update_Redo_Count_Database key
' on the same Upper_Job_ID and Step_ID pair, so a count read, changed and written back stays on
' one step row.
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarate Variable"
#End Region

    ''' <summary>
    ''' Returns the value in column index 17 of the single step row matching Job_ID and Step_ID, or
    ''' 0 when the connection does not open, the query fails, or the match is not exactly one row.
    ''' </summary>
    Private Function Read_Redo_Count_From_Database(Job_ID As Integer, Step_ID As Integer) As Integer
        Dim Result As Integer = 0
        Dim SQL_Connection_String As String = Result_Connection_String(Temp_Result_DB)
        Dim SQL_Statement As String
        Dim SQLite_Connection As New SQLiteConnection(SQL_Connection_String)
        Dim SQLite_DataAdapter As SQLiteDataAdapter
        Dim DS As DataSet
        Dim DT As DataTable
        Dim Check As Boolean
        Dim Connection_State As Boolean

        ' Open failures are swallowed here; the state check below decides whether to query, so a
        ' connection that did not open yields 0.
        Try
            SQLite_Connection.Open()
        Catch ex As Exception
            Result = 0
        End Try

        Connection_State = SQLite_Connection.State = ConnectionState.Open

        If (Connection_State = True) Then
            ' Job_ID and Step_ID are Integers, so their ToString output puts only digits and an
            ' optional minus sign into the SQL text.
            SQL_Statement = "Select * from Tightening_Step WHERE Tightening_Step.Upper_Job_ID = " & Job_ID.ToString & " AND Tightening_Step.Step_ID = " & Step_ID.ToString
            DS = New DataSet()
            SQLite_DataAdapter = New SQLiteDataAdapter()
            SQLite_DataAdapter.SelectCommand = New SQLiteCommand(SQL_Statement, SQLite_Connection)
            ' Tightening_Step is not a table of Temp_Result.db (docs/DATA_LAYOUT.md §7): the read gives 0.
            Try
                SQLite_DataAdapter.Fill(DS)
            Catch ex As Exception
                ' When Fill throws, an empty table is added so that DS.Tables(0) below still
                ' exists and its zero rows lead to the 0 result.
                DS.Tables.Add()
            End Try
            DT = DS.Tables(0)
            ' Only an exact single match is accepted: for example, two rows sharing Upper_Job_ID 5
            ' and Step_ID 2 give 0, the same as no row.
            Check = DT.Rows.Count = 1
            If Check = True Then
                ' The column is taken by position, index 17 being the eighteenth column returned
                ' by Select *, so reordering the table's columns changes what is read; a stored
                ' "2" returns 2.
                Result = CInt(DT.Rows(0).ItemArray(17).ToString())
            Else
                Result = 0
            End If
            SQLite_DataAdapter.SelectCommand.Dispose()
            SQLite_DataAdapter.Dispose()
            DS.Dispose()
        Else
            Result = 0
        End If

        ' Close and Dispose are wrapped so cleanup cannot throw, which also covers a connection
        ' whose Open failed.
        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Writes Redo_Count to the step row keyed by Job_ID and Step_ID; returns True whenever the
    ''' statement runs without an exception, even if no row matched, since the affected-row count
    ''' from ExecuteNonQuery is not checked.
    ''' </summary>
    Private Function Update_Redo_Count_Database(Redo_Count As Integer, Job_ID As Integer, Step_ID As Integer) As Boolean
        Dim Result As Boolean = False
        Dim SQL_Connection_String As String = Result_Connection_String(Temp_Result_DB)
        Dim SQL_Statement As String
        Dim SQLite_Connection As SQLiteConnection = New SQLiteConnection(SQL_Connection_String)
        Dim Connection_State As Boolean

        Try
            SQLite_Connection.Open()
        Catch ex As Exception
            Result = False
        End Try
        SQL_Statement = ""
        Connection_State = SQLite_Connection.State = ConnectionState.Open

        If Connection_State = True Then
            SQL_Statement = "UPDATE Tightening_Step SET Redo_Count = " & Redo_Count.ToString & " WHERE Tightening_Step.Upper_Job_ID = " & Job_ID.ToString & " AND Tightening_Step.Step_ID = " & Step_ID.ToString
            Dim SQLite_Command As SQLiteCommand = New SQLiteCommand(SQL_Statement, SQLite_Connection)

            Try
                SQLite_Command.ExecuteNonQuery()
                Result = True
            Catch ex As Exception
                Result = False
            End Try
            SQLite_Command.Dispose()
        Else
            Result = False
        End If

        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Counts the rows in Tightening_Step across all jobs whose Status is not 3; returns 0 if the
    ''' connection does not open or the query fails.
    ''' </summary>
    Private Function Read_Finished_Count_From_Database() As Integer
        Dim Result As Integer = 0
        Dim SQL_Connection_String As String = Result_Connection_String(Temp_Result_DB)
        Dim SQL_Statement As String
        Dim SQLite_Connection As SQLiteConnection = New SQLiteConnection(SQL_Connection_String)
        Dim Connection_State As Boolean
        Dim SQLite_DataAdapter As SQLiteDataAdapter
        Dim DS As DataSet
        Dim DT As DataTable

        Try
            SQLite_Connection.Open()
        Catch ex As Exception
            Result = 0
        End Try

        Connection_State = SQLite_Connection.State = ConnectionState.Open
        If (Connection_State = True) Then
            ' Under SQL comparison rules a row with a NULL Status is not counted, because NULL !=
            ' 3 is not true; with statuses 1, 3, 2 and NULL the result is 2.
            SQL_Statement = "Select * from Tightening_Step WHERE Status != 3"
            DS = New DataSet()
            SQLite_DataAdapter = New SQLiteDataAdapter()
            SQLite_DataAdapter.SelectCommand = New SQLiteCommand(SQL_Statement, SQLite_Connection)
            Try
                SQLite_DataAdapter.Fill(DS)
            Catch ex As Exception
                DS.Tables.Add()
            End Try
            DT = DS.Tables(0)
            ' Rows.Count of the filled or fallback empty table is the result, so a query error
            ' reads as a count of 0.
            Result = DT.Rows.Count
            SQLite_DataAdapter.SelectCommand.Dispose()
            SQLite_DataAdapter.Dispose()
            DS.Dispose()
        Else
            Result = 0
        End If

        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Replaces Tightening_Overview_DataTable with a new empty table of sixteen columns; it adds no
    ''' rows and leaves the grid's DataSource set to Nothing.
    ''' </summary>
    Private Sub Create_Pset01_Overview_DataTable()

        Dim Grid_View_Assigned As Boolean
        ' The grid is detached before the old table is disposed so it is never left bound to a
        ' disposed table.
        Production_Data_DataGridView.DataSource = Nothing
        Grid_View_Assigned = Tightening_Overview_DataTable IsNot Nothing
        If Grid_View_Assigned = True Then
            Tightening_Overview_DataTable.Dispose()
        End If

        Tightening_Overview_DataTable = New DataTable
        ' No is the only non-string column, typed Short, so a value stored in it must fit Short's
        ' range of -32768 to 32767; the other fifteen columns hold text.
        Tightening_Overview_DataTable.Columns.Add("No", GetType(Short))
        Tightening_Overview_DataTable.Columns.Add("Job_ID", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("Job_Name", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("Step_Name", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("Tightening_Name", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("Tightening_ID", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("Torque", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("Angle", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("Start_Time", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("End_Time", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("Load_Unit", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("Loader_Position", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("VPC1", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("VPC2", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("VPC3", GetType(String))
        Tightening_Overview_DataTable.Columns.Add("VPC4", GetType(String))
    End Sub

End Class
