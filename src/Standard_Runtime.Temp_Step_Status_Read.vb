Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.Native.WebClientUIControl
Imports System.Data.OleDb
Imports DevExpress.Diagram.Core.Serialization.Visio
Imports System.Data.SQLite
Imports DevExpress.XtraPdfViewer

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Gives the steps of the running job that already have a status; Job_Process_Detail rows are
    ''' returned with all their columns, unfiltered by job.
    ''' </summary>
    Private Function Read_All_Temp_Job_Process_Data_Finish() As DataTable
        Dim Adapter As SQLiteDataAdapter
        Dim Ds As DataSet
        Dim SQLStr As String
        Dim Tbl As DataTable
        Dim dbPath As String
        Dim myConnection As SQLiteConnection
        Dim IsConnectionOpen As Boolean

        ' Tbl starts as a new table, so a failed open returns an empty table with no columns
        ' rather than Nothing.
        Tbl = New DataTable
        ' The running job's steps are the rows of Temp_Result.db / Job_Process_Detail.
        dbPath = Result_Connection_String(Temp_Result_DB)
        myConnection = New SQLiteConnection(dbPath)

        Try
            myConnection.Open()
        Catch ex As Exception
        End Try
        ' A failed open is swallowed above and only checked here, so callers get an empty table
        ' instead of an exception.
        IsConnectionOpen = (myConnection.State = ConnectionState.Open)
        If IsConnectionOpen = True Then
            ' Rows whose PROCESS_STATUS is NULL are left out as well, since an SQL comparison with
            ' NULL is never true.
            SQLStr = "SELECT * FROM Job_Process_Detail WHERE PROCESS_STATUS <> ''"
            Ds = New DataSet
            Adapter = New SQLiteDataAdapter()

            Adapter.SelectCommand = New SQLiteCommand(SQLStr, myConnection)
            Fill_Or_Dispose(Adapter, Ds, myConnection)
            Tbl = Ds.Tables(0)
            Adapter.SelectCommand.Dispose()
            Adapter.Dispose()
            Ds.Dispose()
        End If

        Try
            ' This runs whether or not the query ran, so the connection is released on both paths;
            ' any error while closing is ignored.
            myConnection.Close()
            myConnection.Dispose()
        Catch ex As Exception
        End Try


        Return Tbl
    End Function

    ''' <summary>
    ''' Each call opens Temp_Result.db afresh, finds the row for one job and step, and turns its
    ''' PROCESS_STATUS text into the code below.
    ''' </summary>
    Private Function Read_Step_Status(Job_ID As Integer, Step_ID As Integer) As Integer
        Dim Adapter As SQLiteDataAdapter
        Dim Ds As DataSet
        Dim SQLStr As String
        ' Return codes: 0 means no result or unknown, 1 means PASS, 2 means FAIL.
        Dim Status As Integer = 0
        Dim myConnection As SQLiteConnection
        Dim IsConnectionOpen As Boolean
        Dim dbPath As String
        Dim Row_Count As Integer
        Dim Col_Count As Integer
        Dim Ans As String

        dbPath = Result_Connection_String(Temp_Result_DB)
        myConnection = New SQLiteConnection(dbPath)

        Try
            myConnection.Open()
        Catch ex As Exception
        End Try
        IsConnectionOpen = (myConnection.State = ConnectionState.Open)
        If IsConnectionOpen = True Then
            SQLStr = "SELECT * FROM Job_Process_Detail WHERE JOB_ID = @Job_ID AND PROCESS_NO = @Step_ID"
            Ds = New DataSet
            Adapter = New SQLiteDataAdapter()
            Adapter.SelectCommand = New SQLiteCommand(SQLStr, myConnection)
            ' Both IDs are bound as parameters in text form, so Job_ID 7 is sent as "7" instead of
            ' being joined into the SQL string.
            Adapter.SelectCommand.Parameters.AddWithValue("@Job_ID", Job_ID.ToString)
            Adapter.SelectCommand.Parameters.AddWithValue("@Step_ID", Step_ID.ToString)
            Fill_Or_Dispose(Adapter, Ds, myConnection)
            Row_Count = Ds.Tables(0).Rows.Count
            Col_Count = Ds.Tables(0).Columns.Count
            ' A status is read only when exactly one row matches; zero or several rows give 0.
            If Row_Count = 1 Then
                ' The step state is PROCESS_STATUS. Any text other than the three below leaves
                ' Status at 0.
                Ans = Ds.Tables(0).Rows(0)("PROCESS_STATUS").ToString
                ' NONE maps to 0, the same as a missing row or unknown text, so callers cannot
                ' tell a step marked NONE from one with no row.
                If Ans = "NONE" Then
                    Status = 0
                ElseIf Ans = "PASS" Then
                    Status = 1
                ElseIf Ans = "FAIL" Then
                    Status = 2
                End If
            Else
                Status = 0
            End If
            Adapter.SelectCommand.Dispose()
            Adapter.Dispose()
            Ds.Dispose()
        End If

        Try
            myConnection.Close()
            myConnection.Dispose()
        Catch ex As Exception
        End Try
        ' Status is also 0 when the database could not be opened, because the query block is then
        ' skipped.
        Return Status

    End Function

End Class
