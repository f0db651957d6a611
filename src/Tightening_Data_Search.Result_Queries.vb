' Reads tightening results from the Result.db SQLite file under Data_Path and shows selected
' torque data as curves. Both readers open their own connection, fill a DataTable and close the
' connection again. If the database cannot be opened, they return an empty table instead of
' raising an error. The double-click handler collects the Torque cells of the grid rows and passes
' them as strings to a modal Torque_Curve_Display dialog.
Imports DevExpress.XtraCharts
Imports System.Data.SQLite
Imports DevExpress.XtraPrinting
Imports DevExpress.Data.Browsing
Imports DevExpress.XtraGrid.Views.Grid
Imports Sygole.HFReader

Partial Public Class Tightening_Data_Search
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the joined tightening rows whose Tightening_Date falls inclusively between the dates
    ''' in DateEdit1 and DateEdit2.
    ''' </summary>
    Private Function Read_Master_Result_Data_From_DB() As DataTable
        Dim Return_Data_Table As New DataTable
        Dim DB_Connect As String = "Data Source=" & Data_Path & "\Result\Result.db"
        Dim SQLite_Connection As SQLiteConnection
        Dim SQLite_Data_Adapter As SQLiteDataAdapter
        Dim Query As String
        Dim DB_Data_Set As DataSet
        Dim Is_DB_Open As Boolean

        SQLite_Connection = New SQLiteConnection(DB_Connect)
        Try
            SQLite_Connection.Open()
        Catch ex As Exception

        End Try

        ' The open error is swallowed above, so the connection state decides whether to query. If
        ' the connection is closed, the empty table created at the start is returned.
        Is_DB_Open = SQLite_Connection.State = ConnectionState.Open
        If Is_DB_Open Then
            ' The tightenings (Pset01_Detail_Data) whose date (yyyy-MM-dd) is in the date range, with
            ' the worker of their step (Job_Process_Detail, whose PROCESS_ID is their result ID).
            Query = "SELECT Pset01_Detail_Data.*, Job_Process_Detail.USER_NAME FROM Pset01_Detail_Data LEFT JOIN Job_Process_Detail ON PROCESS_ID = Merge_Result_ID " &
                    "WHERE Tightening_Date >= @Start_Date AND Tightening_Date <= @End_Date"

            DB_Data_Set = New DataSet
            SQLite_Data_Adapter = New SQLiteDataAdapter
            SQLite_Data_Adapter.SelectCommand = New SQLiteCommand(Query, SQLite_Connection)
            ' Both bounds are the editors' dates in the stored format.
            SQLite_Data_Adapter.SelectCommand.Parameters.AddWithValue("@Start_Date", Format(DateEdit1.DateTime, "yyyy-MM-dd"))
            SQLite_Data_Adapter.SelectCommand.Parameters.AddWithValue("@End_Date", Format(DateEdit2.DateTime, "yyyy-MM-dd"))
            Fill_Or_Dispose(SQLite_Data_Adapter, DB_Data_Set, SQLite_Connection)
            ' The single SELECT fills only the first table of the set.
            Return_Data_Table = DB_Data_Set.Tables(0)

            SQLite_Data_Adapter.SelectCommand.Dispose()
            SQLite_Data_Adapter.Dispose()
            DB_Data_Set.Dispose()
        End If

        ' The connection is closed and disposed whether or not it was opened.
        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception

        End Try

        Return Return_Data_Table

    End Function
    ''' <summary>
    ''' Returns every row and column of the table whose name is passed in str. If the open or the
    ''' query fails, the empty table created at the start is returned.
    ''' </summary>
    Private Function Read_Slave_Result_Data_From_DB(str As String) As DataTable

        Dim Return_Data_Table As New DataTable
        Dim DB_Connect As String = "Data Source=" & Data_Path & "\Result\Result.db"
        Dim SQLite_Connection As SQLiteConnection
        Dim SQLite_Data_Adapter As SQLiteDataAdapter
        Dim Query As String
        Dim DB_Data_Set As DataSet
        Dim Is_DB_Open As Boolean

        SQLite_Connection = New SQLiteConnection(DB_Connect)
        Try
            SQLite_Connection.Open()
        Catch ex As Exception

        End Try

        Is_DB_Open = SQLite_Connection.State = ConnectionState.Open
        If Is_DB_Open Then
            Try
                ' str is put straight into the SQL text as a table name, not as a parameter.
                Query = "SELECT * FROM " & str & " "

                DB_Data_Set = New DataSet
                SQLite_Data_Adapter = New SQLiteDataAdapter
                SQLite_Data_Adapter.SelectCommand = New SQLiteCommand(Query, SQLite_Connection)
                SQLite_Data_Adapter.Fill(DB_Data_Set)
                Return_Data_Table = DB_Data_Set.Tables(0)

                SQLite_Data_Adapter.SelectCommand.Dispose()
                SQLite_Data_Adapter.Dispose()
                DB_Data_Set.Dispose()

            Catch ex As Exception

            End Try
        End If

        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception

        End Try

        Return Return_Data_Table

    End Function

    ''' <summary>
    ''' Builds one torque string per row. It uses the selected rows if there are any, otherwise the
    ''' focused row.
    ''' </summary>
    Private Sub Detail_GridView_DoubleClick(sender As Object, e As EventArgs) Handles Detail_GridView.DoubleClick
        Dim Gridview_Temp As GridView = CType(sender, GridView)

        Dim row_handles() As Integer = Gridview_Temp.GetSelectedRows()
        Dim Data() As String

        If row_handles.Length > 0 Then
            Dim Last_Tightening_Index As Short = 0
            ' At most 10 selected rows are used. For example, 14 selected rows give 10 entries
            ' with indices 0 to 9, and 3 selected rows give 3 entries.
            Dim row_count As Boolean = row_handles.Length > 10
            If row_count Then
                Last_Tightening_Index = 10
            Else
                Last_Tightening_Index = CShort(row_handles.Length)
            End If

            ' ReDim takes the upper bound, so the array gets exactly Last_Tightening_Index
            ' elements.
            ReDim Data(Last_Tightening_Index - 1)

            For time_Index As Integer = 0 To Last_Tightening_Index - 1
                Try
                    ' If a cell is empty, ToString throws, the error is caught, and that element
                    ' stays Nothing.
                    Data(time_Index) = Gridview_Temp.GetRowCellValue(row_handles(time_Index), "Torque").ToString
                Catch ex As Exception

                End Try
            Next
        Else
            ' With no selection, the array has a single element, taken from the focused row.
            ReDim Data(0)

            Try
                Data(0) = Gridview_Temp.GetRowCellValue(Gridview_Temp.FocusedRowHandle, "Torque").ToString
            Catch ex As Exception

            End Try
        End If

        ' The dialog is shown modally and disposed as soon as it closes.
        Dim Torque_Curve_Display_Temp As New Torque_Curve_Display(Data, 0, Nothing)
        Torque_Curve_Display_Temp.ShowDialog()
        Torque_Curve_Display_Temp.Dispose()

    End Sub

End Class
