' Lets a double-click on the status label rerun application loading, and reads from a per-order
' SQLite file the sorted, distinct names of jobs whose process data is marked finished. The read
' returns an empty table instead of raising when the file cannot be opened.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports TELVIRIX_Logger
Imports System.Data.Odbc
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    '===============================================================================================================================
    Private Sub Status_LabelControl_DoubleClick(sender As Object, e As EventArgs) Handles Status_LabelControl.DoubleClick

        ' Reruns the whole load routine on demand from the status label.
        Application_Load()

    End Sub

    '=================================================================================================================================================================================================
    Private Function Read_All_Order_Job_Process_Data_Finish(Current_Order_Name As String) As DataTable

        ' Each order is its own database file under Data_Path, named by the order; for example,
        ' order A1 gives "Data Source= " followed by Data_Path and "\A1".
        Dim Connection_String As String = "Data Source= " & Data_Path & "\" & Current_Order_Name
        Dim Connection_open As Boolean
        Dim SQLiteCommand_String As String
        Dim SQLiteDataAdapter_Local As SQLiteDataAdapter
        Dim SQLiteDataSet As DataSet


        Dim SQliteConnection As New SQLiteConnection(Connection_String)

        Try
            SQliteConnection.Open()
        Catch ex As Exception
        Finally
        End Try

        ' Open errors are swallowed above, so the connection state alone decides whether to query.
        Connection_open = (SQliteConnection.State = ConnectionState.Open)

        ' Starts empty so a failed open still returns a usable table with no rows.
        Dim order_Job_Data As New DataTable

        If Connection_open = True Then
            ' DISTINCT collapses a job that has several finished process rows into one name.
            SQLiteCommand_String = "Select
                                    DISTINCT Job_Name
                                    From [Order_Process_Data]
                                    WHERE Process_Data_Finish=1 
                                    Order By Job_Name"

            SQLiteDataSet = New DataSet
            SQLiteDataAdapter_Local = New SQLiteDataAdapter

            SQLiteDataAdapter_Local.SelectCommand = New SQLiteCommand(SQLiteCommand_String, SQliteConnection)
            Fill_Or_Dispose(SQLiteDataAdapter_Local, SQLiteDataSet, SQliteConnection)
            order_Job_Data = SQLiteDataSet.Tables(0)
            SQLiteDataAdapter_Local.SelectCommand.Dispose()
            SQLiteDataAdapter_Local.Dispose()
            SQLiteDataSet.Dispose()
        End If

        ' Close and dispose run whether or not the open succeeded, and any errors here are
        ' ignored.
        Try
            SQliteConnection.Close()
            SQliteConnection.Dispose()
        Catch ex As Exception
        Finally
        End Try

        Return order_Job_Data

    End Function
    '=================================================================================================================================================================================================
End Class
