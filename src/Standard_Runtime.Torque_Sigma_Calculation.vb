' Computes a sigma figure for torque readings in the job report database on a background worker.
' The worker reads every Torque_Data value, newest ID first. It sets upper and lower limits from
' the newest reading and gets the mean and standard deviation through DataTable.Compute. The
' results go into the form's Max_Value, Min_Value, StDev_Value, Average_Value and Sigma_Value
' fields, which the completion handler does not read.
Imports System.ComponentModel
Imports System.Data.SQLite


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Calc_Sigama_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Calc_Sigama_BackgroundWorker.DoWork

        ' GET PRODUCT SET UP ID FROM NEWLY CREATES JOB REPORT
        Dim Pset_ID As Integer
        ' The worker must be started with an argument whose text converts to an integer.
        Pset_ID = CInt(e.Argument.ToString)

        ' NEW QUERY TO READ TORQUE DATA FROM SQL
        Dim Torque_Data As DataTable
        ' Rows come newest first, so row 0 below is the latest report, and its reading sets the
        ' limits at 105% and 95%; for example, 100 gives 105 and 95. An empty table makes Rows(0)
        ' throw, and the worker passes that to RunWorkerCompleted as e.Error.
        Torque_Data = Read_Torque_Data_From_Db(Pset_ID)

        ' FIND MAXIMUM VALUE AND +5%
        Max_Value = CSng(Torque_Data.Rows(0).ItemArray(0).ToString) * 1.05

        ' FIND MINIMUM VALUE AND -5%
        Min_Value = CSng(Torque_Data.Rows(0).ItemArray(0).ToString) * 0.95

        ' COMPUTE STANDARD DEVIATION VALUE
        StDev_Value = Compute_StDev(Torque_Data, "Torque_Data")

        ' COMPUTE AVERAGE VALUE
        Average_Value = Compute_Average(Torque_Data, "Torque_Data")

        'COMPUTE SIGMA VALUES
        Sigma_Value = Compute_Sigma(Max_Value, Min_Value, Average_Value, StDev_Value)

    End Sub

    Private Sub Calc_Sigama_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Calc_Sigama_BackgroundWorker.RunWorkerCompleted

    End Sub

    Private Function Read_Torque_Data_From_Db(Pset_ID As Integer) As DataTable
        Dim Cycle_Data As New DataTable
        Dim connetionString As String
        Dim sqlCnn As SQLiteConnection
        Dim CountDB_Records As Integer
        Dim myDs As DataSet
        Dim sqlAdapter As SQLiteDataAdapter

        Dim Sql_File_Found As Boolean
        ' When the database is missing under Data_Path, the copy next to the executable is copied
        ' there first.
        Sql_File_Found = My.Computer.FileSystem.FileExists(Data_Path & "\TELVIRIX_DB.db3")
        If Sql_File_Found = False Then
            FileCopy(Application.StartupPath & "\TELVIRIX_DB.db3", Data_Path & "\TELVIRIX_DB.db3")
        End If
        connetionString = "Data Source=" & Data_Path & "\TELVIRIX_DB.db3"

        sqlCnn = New SQLiteConnection
        ' Open failures are swallowed, so the state check below skips the query and an empty
        ' DataTable is returned.
        Try
            sqlCnn = New SQLiteConnection(connetionString)
            sqlCnn.Open()
        Catch ex As Exception
        End Try

        If sqlCnn.State = ConnectionState.Open Then
            Dim Sql_Statement As String
            Sql_Statement = "SELECT Torque_Data FROM Job_Report_Main
                            ORDER BY ID DESC"

            myDs = New DataSet
            sqlAdapter = New SQLiteDataAdapter

            sqlAdapter.SelectCommand = New SQLiteCommand(Sql_Statement, sqlCnn)
            Fill_Or_Dispose(sqlAdapter, myDs, sqlCnn)
            Cycle_Data = CType(myDs.Tables(0), DataTable)
            CountDB_Records = myDs.Tables(0).Rows.Count
        End If

        Try
            sqlCnn.Close()
            sqlCnn.Dispose()
        Catch ex As Exception
        End Try

        Return Cycle_Data

    End Function

    Private Function Compute_StDev(ByVal table As DataTable, ByVal Value_Name As String) As Single
        Dim Value_Table As DataTable = table.Clone
        ' The clone has no rows, so its column type can still be changed to Single before the
        ' values are copied in.
        Value_Table.Columns(0).DataType = GetType(Single)
        Dim newRow As DataRow

        ' Copy all data values as numbers
        For Each row As DataRow In table.Rows
            newRow = Value_Table.NewRow
            ' The column name is fixed here, so Value_Name must be Torque_Data for the Compute
            ' expression to match.
            newRow("Torque_Data") = CSng(row("Torque_Data"))
            Value_Table.Rows.Add(newRow)
        Next

        Dim Result As Single = 0

        ' If Compute yields DBNull, as for an empty table, CSng throws and the catch leaves Result
        ' at 0.
        Try
            Result = CSng(Value_Table.Compute("STDEV(" & Value_Name & ")", ""))
        Catch ex As Exception
        End Try

        Return Result

    End Function

    Private Function Compute_Average(ByVal table As DataTable, ByVal Value_Name As String) As Single
        Dim Value_Table As DataTable = table.Clone
        Value_Table.Columns(0).DataType = GetType(Single)
        Dim newRow As DataRow
        For Each row As DataRow In table.Rows
            newRow = Value_Table.NewRow
            newRow("Torque_Data") = CSng(row("Torque_Data"))
            Value_Table.Rows.Add(newRow)
        Next
        Dim Sum As Single = 0

        ' The same fallback applies here: a DBNull average leaves 0.
        Try
            Sum = CSng(Value_Table.Compute("AVG(" & Value_Name & ")", ""))
        Catch ex As Exception
        End Try

        Return Sum

    End Function

    ''' <summary>
    ''' Returns how many standard deviations the mean lies from the nearer limit. For example,
    ''' limits 105 and 95 with mean 101 and StDev 2 give Sigma_U 2 and Sigma_L 3, so 2 is returned.
    ''' </summary>
    Private Function Compute_Sigma(Max_Value As Single, Min_Value As Single, Average_Value As Single, StDev As Single) As Single

        Dim Sigma As Single = 0
        Dim Sigma_U As Single
        Dim Sigma_L As Single

        ' Single division by a zero StDev yields Infinity or NaN instead of throwing.
        Sigma_U = (Max_Value - Average_Value) / StDev
        Sigma_L = (Average_Value - Min_Value) / StDev

        ' The smaller side wins; a NaN Sigma_U fails this test, so Sigma_U is returned.
        If Sigma_U >= Sigma_L Then
            Sigma = Sigma_L
        Else
            Sigma = Sigma_U
        End If

        Return Sigma
    End Function

End Class
