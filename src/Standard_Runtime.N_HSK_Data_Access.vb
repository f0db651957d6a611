' Reads job, Pset and curve records from the TELVIRIX.sqlite file under Data_Path for the runtime
' form. Each method opens its own SQLite connection and checks its State rather than relying on
' the open call. It then runs one query and closes and disposes the connection whatever the
' outcome. The read methods return the rows as a DataTable and store the last Row_ID in a form
' field. Read_Pset_Data_N_HSK_From_DB sets Pset01_Data_Rowid, which Update_Pset_Data_N_HSK_From_DB
' then uses, so that read must run first.
Imports TELVIRIX.Standard
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports HslCommunication.Profinet.Siemens
Imports DevExpress.XtraEditors.Repository
Imports MyHotspot
Imports System.Drawing.Drawing2D
Imports HslCommunication
Imports DevExpress.CodeParser
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports TELVIRIX_Logger

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Returns True only when the connection opened and the query on row Job_Data_Rowid ran without
    ''' an exception. A failed open or a failed query both give False.
    ''' </summary>
    Private Function Update_Job_Process_Data_N_HSK_From_DB() As Boolean
        Dim Update_OK As Boolean = False
        Dim Open_OK As Boolean
        Dim Connection_String As String
        Dim Select_Str As String
        Dim SQLiteConnection As SQLiteConnection
        Dim SQLiteCommand As SQLiteCommand

        ' Data_Path is joined directly to the file name, so it must end with a path separator,
        ' e.g. "D:\Station\" gives "D:\Station\TELVIRIX.sqlite".
        Connection_String = "Data Source=" & Data_Path & "TELVIRIX.sqlite;Version=3;"
        SQLiteConnection = New SQLiteConnection(Connection_String)
        ' An open failure is swallowed here, and the State check below decides whether the query
        ' runs.
        Try
            SQLiteConnection.Open()
        Catch ex As Exception
            Update_OK = False
        End Try

        Select_Str = ""
        Open_OK = SQLiteConnection.State = ConnectionState.Open
        If Open_OK Then

            ' Job_Data_Rowid is appended as text, so 42 gives "...where Row_ID=42".
            Select_Str = "Select * from Vision_Job_Processing_Table where Row_ID=" & Job_Data_Rowid.ToString

            SQLiteCommand = New SQLiteCommand(Select_Str, SQLiteConnection)
            Try
                ' No rows are read back, and only whether the call raises an exception affects the
                ' result.
                SQLiteCommand.ExecuteNonQuery()
                Update_OK = True
            Catch ex As Exception
                Update_OK = False
            End Try
            SQLiteCommand.Dispose()

        Else
            Update_OK = False
        End If

        ' Close and Dispose run on every path, including after a failed open, and errors from them
        ' are ignored.
        Try
            SQLiteConnection.Close()
            SQLiteConnection.Dispose()
        Catch ex As Exception
        End Try

        Return Update_OK
    End Function

    ''' <summary>
    ''' Returns this station's Pset_Table rows of the given type in Row_ID order, or an empty
    ''' DataTable when the connection does not open.
    ''' </summary>
    Private Function Read_Pset_Data_N_HSK_From_DB(Pset_Type As String) As DataTable
        Dim Open_OK As Boolean
        Dim Has_Row As Boolean
        Dim Pset_Data_Table As DataTable
        Dim Connection_String As String
        Dim Select_Str As String
        Dim SQLiteConnection As SQLiteConnection
        Dim SQLiteDataAdapter As SQLiteDataAdapter
        Dim DataSet As DataSet

        Pset_Data_Table = New DataTable
        Connection_String = "Data Source=" & Data_Path & "TELVIRIX.sqlite;Version=3;"
        SQLiteConnection = New SQLiteConnection(Connection_String)
        Try
            SQLiteConnection.Open()
        Catch ex As Exception
        End Try

        Open_OK = SQLiteConnection.State = ConnectionState.Open
        If Open_OK Then

            Select_Str = "Select * From Pset_Table " &
                        "where Station_Name=@Station_Name " &
                        "and Pset_Type=@Pset_Type " &
                        "order by Row_ID"

            DataSet = New DataSet
            SQLiteDataAdapter = New SQLiteDataAdapter
            SQLiteDataAdapter.SelectCommand = New SQLiteCommand(Select_Str, SQLiteConnection)
            ' Station_Name is trimmed before binding, so it matches stored names against the
            ' trimmed value.
            SQLiteDataAdapter.SelectCommand.Parameters.AddWithValue("@Station_Name", Me.Station_Name.Trim)
            ' A Nothing Pset_Type is bound as an empty string, which matches only rows whose type
            ' is empty.
            SQLiteDataAdapter.SelectCommand.Parameters.AddWithValue("@Pset_Type", If(Pset_Type, ""))
            Fill_Or_Dispose(SQLiteDataAdapter, DataSet, SQLiteConnection)
            Pset_Data_Table = DataSet.Tables(0)
            SQLiteDataAdapter.SelectCommand.Dispose()
            SQLiteDataAdapter.Dispose()
            DataSet.Dispose()

        End If

        Try
            SQLiteConnection.Close()
            SQLiteConnection.Dispose()
        Catch ex As Exception
        End Try

        ' The filter changes only DefaultView, not Rows, so the count below still includes every
        ' fetched row. Single quotes are doubled for filter syntax, so A'B becomes
        ' Pset_Type='A''B'.
        Pset_Data_Table.DefaultView.RowFilter = "Pset_Type='" & If(Pset_Type, "").Replace("'", "''") & "'"
        Has_Row = Pset_Data_Table.Rows.Count > 0
        If Has_Row Then
            ' Rows are ordered by Row_ID, so the last row holds the highest id, and Row_IDs 3, 7,
            ' 12 store 12. With no rows, Pset01_Data_Rowid keeps its previous value.
            Pset01_Data_Rowid = CLng(Pset_Data_Table.Rows(Pset_Data_Table.Rows.Count - 1)("Row_ID"))
        End If

        Return Pset_Data_Table
    End Function


    ''' <summary>
    ''' Runs a query on Pset_Table for the given type at row Pset01_Data_Rowid. It returns True only
    ''' if the query executes without an exception.
    ''' </summary>
    Private Function Update_Pset_Data_N_HSK_From_DB(Pset_Type As String) As Boolean
        Dim Update_OK As Boolean = False
        Dim Open_OK As Boolean
        Dim Connection_String As String
        Dim Select_Str As String
        Dim SQLiteConnection As SQLiteConnection
        Dim SQLiteCommand As SQLiteCommand

        Connection_String = "Data Source=" & Data_Path & "TELVIRIX.sqlite;Version=3;"
        SQLiteConnection = New SQLiteConnection(Connection_String)
        Try
            SQLiteConnection.Open()
        Catch ex As Exception
            Update_OK = False
        End Try

        Select_Str = ""
        Open_OK = SQLiteConnection.State = ConnectionState.Open
        If Open_OK Then

            ' The type is bound as a parameter while the row id is appended as text. A type that
            ' does not match that row still executes and returns True.
            Select_Str = "Select * from Pset_Table where Pset_Type=@Pset_Type and Row_ID = " & Pset01_Data_Rowid.ToString

            SQLiteCommand = New SQLiteCommand(Select_Str, SQLiteConnection)
            SQLiteCommand.Parameters.AddWithValue("@Pset_Type", If(Pset_Type, ""))
            Try
                SQLiteCommand.ExecuteNonQuery()
                Update_OK = True
            Catch ex As Exception
                Update_OK = False
            End Try
            SQLiteCommand.Dispose()

        Else
            Update_OK = False
        End If

        Try
            SQLiteConnection.Close()
            SQLiteConnection.Dispose()
        Catch ex As Exception
        End Try

        Return Update_OK
    End Function

    ''' <summary>
    ''' Returns all Curve_Table rows in Row_ID order, or an empty DataTable if the connection does
    ''' not open.
    ''' </summary>
    Private Function Read_Curve_Data_N_HSK_From_DB() As DataTable
        Dim Open_OK As Boolean
        Dim Curve_Data_Table As DataTable
        Dim Connection_String As String
        Dim Select_Str As String
        Dim Has_Row As Boolean
        Dim SQLiteConnection As SQLiteConnection
        Dim SQLiteDataAdapter As SQLiteDataAdapter
        Dim DataSet As DataSet

        Curve_Data_Table = New DataTable
        Connection_String = "Data Source=" & Data_Path & "TELVIRIX.sqlite;Version=3;"
        SQLiteConnection = New SQLiteConnection(Connection_String)
        Try
            SQLiteConnection.Open()
        Catch ex As Exception
        End Try

        Open_OK = SQLiteConnection.State = ConnectionState.Open
        If Open_OK Then
            Select_Str = "Select * from Curve_Table " &
                            "order by Row_ID"

            DataSet = New DataSet
            SQLiteDataAdapter = New SQLiteDataAdapter
            SQLiteDataAdapter.SelectCommand = New SQLiteCommand(Select_Str, SQLiteConnection)
            Fill_Or_Dispose(SQLiteDataAdapter, DataSet, SQLiteConnection)
            Curve_Data_Table = DataSet.Tables(0)
            SQLiteDataAdapter.SelectCommand.Dispose()
            SQLiteDataAdapter.Dispose()
            DataSet.Dispose()
        End If

        Try
            SQLiteConnection.Close()
            SQLiteConnection.Dispose()
        Catch ex As Exception
        End Try

        ' An empty RowFilter leaves every row visible in DefaultView.
        Curve_Data_Table.DefaultView.RowFilter = ""
        Has_Row = Curve_Data_Table.Rows.Count > 0
        If Has_Row Then
            ' Curve_Data_Rowid takes the Row_ID of the last, highest-numbered row and is left
            ' unchanged when the table is empty.
            Curve_Data_Rowid = CLng(Curve_Data_Table.Rows(Curve_Data_Table.Rows.Count - 1)("Row_ID"))
        End If

        Return Curve_Data_Table
    End Function

End Class
