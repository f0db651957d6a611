' Loads rows from a SQLite database file and reshapes them on a background thread for display in a
' grid. A toolbar click starts Search_BackgroundWorker, whose DoWork handler calls
' Read_ASD_Data_From_DB. It then builds a parent table and a child table linked by a relation, and
' posts the DataSet to DataTable_Display on the UI thread through BeginInvoke. Control_Update gets
' False when a search starts and True when the worker completes, and any exception from the work
' is shown in a message box then.
Imports System.Data.SQLite

Partial Public Class ASD_Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Search_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    Dim Temp_InitialDirectory As String = ""
    Dim rm As New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly)

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The stored setting is read once, at construction; if it is missing, the default built on
        ' the application's startup folder is used.
        Me.Data_Path = GetSetting("", "", "", Application.StartupPath & "")

        If Trim(Me.Data_Path) = "" Then
            Me.Data_Path = ""
        End If

    End Sub


    ''' <summary>
    ''' Returns the first result table of the query, or a column-less empty table if the connection
    ''' is not Open. Failures while closing or disposing at the end are ignored.
    ''' </summary>
    Private Function Read_ASD_Data_From_DB() As DataTable

        Dim SQL_Connection As SQLiteConnection
        Dim SQL_comm As String
        Dim Connection_String As String
        Dim conn_was_open_before_SQL_comm As Boolean ' remember the state of the connection
        Dim sqlDataAdapter As SQLiteDataAdapter
        Dim DataSet As DataSet
        Dim DataTable As DataTable

        DataTable = New DataTable()

        Connection_String = "Data Source=" & Data_Path & ""

        SQL_Connection = New SQLiteConnection(Connection_String)
        Try
            SQL_Connection.Open()
        Catch ex As Exception
            ' Disposes before rethrowing so a failed open leaves no connection behind; the
            ' exception reaches DoWork and then RunWorkerCompleted.
            SQL_Connection.Dispose()
            Throw
        End Try

        ' Open errors are passed on to the caller; this state check still decides whether to query.
        ' If the connection is not open, an empty table with no columns is returned.
        conn_was_open_before_SQL_comm = (SQL_Connection.State = ConnectionState.Open)

        If conn_was_open_before_SQL_comm Then

            SQL_comm = ""

            DataSet = New DataSet()
            sqlDataAdapter = New SQLiteDataAdapter()

            sqlDataAdapter.SelectCommand = New SQLiteCommand(SQL_comm, SQL_Connection)
            Fill_Or_Dispose(sqlDataAdapter, DataSet, SQL_Connection)

            ' Only the first filled table is kept; the adapter and DataSet are disposed while that
            ' table is returned.
            DataTable = DataSet.Tables(0)

            sqlDataAdapter.SelectCommand.Dispose()
            sqlDataAdapter.Dispose()
            DataSet.Dispose()

        End If

        Try

            SQL_Connection.Close()
            SQL_Connection.Dispose()

        Catch ex As Exception

        End Try

        Read_ASD_Data_From_DB = DataTable

    End Function

    Private Sub Start_Search_BarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Start_Search_BarButtonItem.ItemClick
        Try
            ' RunWorkerAsync throws if the worker is already busy; that is swallowed, so clicking
            ' during a search starts nothing new.
            Me.Search_BackgroundWorker.RunWorkerAsync()

        Catch ex As Exception

        End Try

        ' Runs even when the start failed; the matching Control_Update(True) comes from
        ' RunWorkerCompleted.
        Control_Update(False)

    End Sub

    Private Sub Search_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Search_BackgroundWorker.DoWork

        Dim DateiTabelle As DataTable
        Dim Starten As Boolean
        Dim Errechnet_Tabelle, Berechnet_Tabelle As DataTable
        Dim DataSet As DataSet
        Dim i, j As Integer
        Dim Nr As String
        Dim Datum, Dateiname As Object
        Dim Wert_1, Wert_2, Wert_3, Wert_4 As Object

        DateiTabelle = Read_ASD_Data_From_DB()

        ' With no source rows nothing is posted, and the grid keeps what it showed before.
        Starten = DateiTabelle.Rows.Count > 0

        If Starten Then

            Errechnet_Tabelle = New DataTable

            Errechnet_Tabelle.Columns.Add("Date", GetType(DateTime))
            Errechnet_Tabelle.Columns.Add("Filename", GetType(System.String))

            Berechnet_Tabelle = New DataTable

            Berechnet_Tabelle.Columns.Add("Date", GetType(DateTime))
            Berechnet_Tabelle.Columns.Add("Filename", GetType(System.String))
            Berechnet_Tabelle.Columns.Add("", GetType(System.String))
            Berechnet_Tabelle.Columns.Add("", GetType(System.String))
            Berechnet_Tabelle.Columns.Add("", GetType(System.String))
            Berechnet_Tabelle.Columns.Add("", GetType(System.String))
            Berechnet_Tabelle.Columns.Add("", GetType(System.String))

            ' Each source row yields one parent row and four child rows numbered "1" to "4"; for
            ' example, 3 source rows give 3 parent rows and 12 child rows.
            For i = 0 To DateiTabelle.Rows.Count - 1

                Datum = DateiTabelle.Rows(i)("Date")
                Dateiname = DateiTabelle.Rows(i)("Filename")

                Errechnet_Tabelle.Rows.Add(New Object() {Datum, Dateiname})

                For j = 0 To 3

                    Nr = (j + 1).ToString

                    Wert_1 = DateiTabelle.Rows(i)("" & Nr)
                    Wert_2 = DateiTabelle.Rows(i)("" & Nr)
                    Wert_3 = DateiTabelle.Rows(i)("" & Nr)
                    Wert_4 = DateiTabelle.Rows(i)("" & Nr)

                    Berechnet_Tabelle.Rows.Add(New Object() {Datum, Dateiname, Nr, Wert_1, Wert_2, Wert_3, Wert_4})

                Next

            Next

            DataSet = New DataSet()

            DataSet.Tables.AddRange(New DataTable() {Errechnet_Tabelle, Berechnet_Tabelle})

            Dim relasjon(0) As DataRelation
            Dim column1(1), column2(1) As DataColumn

            column1(0) = DataSet.Tables(0).Columns(0)
            column1(1) = DataSet.Tables(0).Columns(1)

            column2(0) = DataSet.Tables(1).Columns(0)
            column2(1) = DataSet.Tables(1).Columns(1)

            ' Links the tables on Date plus Filename; False creates no constraints, so duplicate
            ' pairs in the parent table are allowed.
            relasjon(0) = New DataRelation("ASD_Files", column1, column2, False)

            DataSet.Relations.AddRange(relasjon)

            Try
                ' With a one-element argument array, the EventHandler receives the DataSet as its
                ' sender on the UI thread.
                Me.BeginInvoke(New EventHandler(AddressOf DataTable_Display), New Object() {DataSet})
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Search_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Search_BackgroundWorker.RunWorkerCompleted
        Control_Update(True)
        ' e.Error carries any exception thrown in DoWork, including database open failures.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
        End If
    End Sub

    Private Sub DataTable_Display(sender As Object, e As EventArgs)

        Dim DataSet As DataSet
        Dim DataSet_Copy As DataSet

        DataSet = sender

        DataSet_Copy = DataSet.Copy

        ' The bound parent table stays in the DataSet, so its ASD_Files relation to the child rows
        ' remains reachable.
        Me.ASD_GridControl.DataSource = DataSet.Tables(0)

    End Sub

    Private Sub Export_Data_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Export_Data_BarButtonItem.ItemClick

        Me.Export_Data_Format_FlyoutPanel.ShowPopup()

    End Sub

End Class
