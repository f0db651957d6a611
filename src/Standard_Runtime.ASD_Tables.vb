' Reads records from SQLite database files under Settings_Path and shapes them into DataTables and
' string arrays for the form. The two work lookups each open their own connection, run a lookup
' bound to a name parameter, and report only whether any row came back. Read_ASD_Data_From_DB
' loads a whole table once. Read_ASD_Data_From_DT and Read_ASD_Name_From_DT then query that
' in-memory copy without touching the database. The Create routines rebuild the empty three-column
' tables held in form fields, disposing any earlier instance first.
Option Strict Off
Option Explicit On

Imports TELVIRIX.Universal
Imports TELVIRIX.Standard_Runtime
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports Sygole.HFReader


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "ASD"

#Region "DataTable Read From Sqlite"

#Region "Socket Tray"

    ''' <summary>
    ''' Returns True when the name matches at least one row. A connection that did not open and an
    ''' empty result both give False, so callers cannot tell a missing file from a missing name.
    ''' </summary>
    Private Function Read_Socket_Tray_Work_From_DB(Name As String) As Boolean
        Dim ConnectionStr As String

        Dim sCmd As String
        Dim SqlDb_Work As SQLiteConnection
        Dim SqlDataAdapter_Work As SQLiteDataAdapter
        Dim Ds_Work As DataSet
        Dim Row_Amount As Integer
        Dim Is_Row_Exist As Boolean
        Dim Is_Db_Open As Boolean
        Dim Is_Work_Exist As Boolean

        Is_Work_Exist = False

        ' The connection string joins a fixed prefix, the settings folder and a fixed suffix, and
        ' each call builds a fresh connection from it.
        ConnectionStr = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(19172) & Settings_Path & vF1TUh2Ga6vMEy2WHEGg(337842)

        SqlDb_Work = New SQLiteConnection(ConnectionStr)

        ' An open failure is swallowed here and detected afterwards through the connection state,
        ' so a missing or locked file does not throw from this call.
        Try
            SqlDb_Work.Open()
        Catch ex As Exception
        End Try

        Is_Db_Open = SqlDb_Work.State = ConnectionState.Open

        If Is_Db_Open = True Then

            ' The name is bound as a parameter; the quotes that enclosed the pasted value are dropped.
            sCmd = vF1TUh2Ga6vMEy2WHEGg(886042).TrimEnd("'"c) & "@Name" & dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(338688).TrimStart("'"c)

            Ds_Work = New DataSet()
            SqlDataAdapter_Work = New SQLiteDataAdapter()
            SqlDataAdapter_Work.SelectCommand = New SQLiteCommand(sCmd, SqlDb_Work)
            ' Because the name is bound rather than pasted, quotes or other SQL characters inside
            ' it are matched literally instead of changing the query text.
            SqlDataAdapter_Work.SelectCommand.Parameters.AddWithValue("@Name", Name)

            Fill_Or_Dispose(SqlDataAdapter_Work, Ds_Work, SqlDb_Work)

            ' Only the row count matters here; the row contents are discarded.
            Row_Amount = Ds_Work.Tables(0).Rows.Count

            Is_Row_Exist = Row_Amount > 0

            If Is_Row_Exist = True Then
                Is_Work_Exist = True
            Else
                Is_Work_Exist = False
            End If

            SqlDataAdapter_Work.SelectCommand.Dispose()
            SqlDataAdapter_Work.Dispose()
            Ds_Work.Dispose()
        Else
            Is_Work_Exist = False
        End If

        ' Close and Dispose run on both paths, so the connection is released even when the open
        ' failed.
        Try
            SqlDb_Work.Close()
            SqlDb_Work.Dispose()
        Catch ex As Exception
        End Try

        Return Is_Work_Exist

    End Function
#End Region

#End Region

#Region "DDL"


#Region "Socket Tray"
    ''' <summary>
    ''' Rebuilds Socket_Tray_DataTable as an empty table with a String, a Short and a String column.
    ''' Its first two column names come from the same lookups used in Create_ASD_DataTable. Rows
    ''' held in the old table are lost.
    ''' </summary>
    Private Sub Create_Socket_Tray_DataTable()

        Dim IsDtReady As Boolean
        IsDtReady = Socket_Tray_DataTable IsNot Nothing
        If IsDtReady = True Then
            Socket_Tray_DataTable.Dispose()
        End If

        Socket_Tray_DataTable = New DataTable()
        Socket_Tray_DataTable.Columns.Add(vF1TUh2Ga6vMEy2WHEGg(109182), GetType(String))
        Socket_Tray_DataTable.Columns.Add(vF1TUh2Ga6vMEy2WHEGg(339252), GetType(Short))
        Socket_Tray_DataTable.Columns.Add(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(339264), GetType(String))

    End Sub

#End Region

#End Region


#Region "DataTable Create"

    ''' <summary>
    ''' Loads the full result of one query. If the database cannot be opened, the caller gets an
    ''' empty DataTable with no columns rather than Nothing.
    ''' </summary>
    Private Function Read_ASD_Data_From_DB() As DataTable

        Dim ConnectionStr As String
        Dim sCmd As String
        Dim SqlDb_Recipe As SQLiteConnection
        Dim SqlDataAdapter_Recipe As SQLiteDataAdapter
        Dim Ds_Recipe As DataSet
        Dim Dt_Recipe As DataTable
        Dim Is_Db_Open As Boolean

        Dt_Recipe = New DataTable()

        ConnectionStr = vF1TUh2Ga6vMEy2WHEGg(19172) & Settings_Path & vF1TUh2Ga6vMEy2WHEGg(19204)

        SqlDb_Recipe = New SQLiteConnection(ConnectionStr)

        Try
            SqlDb_Recipe.Open()
        Catch ex As Exception
        End Try

        Is_Db_Open = SqlDb_Recipe.State = ConnectionState.Open

        If Is_Db_Open = True Then

            sCmd = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(339200)

            Ds_Recipe = New DataSet()
            SqlDataAdapter_Recipe = New SQLiteDataAdapter()
            SqlDataAdapter_Recipe.SelectCommand = New SQLiteCommand(sCmd, SqlDb_Recipe)

            Fill_Or_Dispose(SqlDataAdapter_Recipe, Ds_Recipe, SqlDb_Recipe)
            ' The table is taken out before the DataSet is disposed, and this same table object is
            ' what gets returned.
            Dt_Recipe = Ds_Recipe.Tables(0)

            SqlDataAdapter_Recipe.SelectCommand.Dispose()
            SqlDataAdapter_Recipe.Dispose()
            Ds_Recipe.Dispose()
        End If

        Try
            SqlDb_Recipe.Close()
            SqlDb_Recipe.Dispose()
        Catch ex As Exception
        End Try

        Return Dt_Recipe

    End Function
    ''' <summary>
    ''' Finds one record by name in an in-memory table and returns every column as text. DBNull
    ''' values become empty strings through ToString.
    ''' </summary>
    Private Function Read_ASD_Data_From_DT(table As DataTable, Name As String) As String()

        Dim Recipe_ParaArray() As String
        Dim Recipe_Dr() As DataRow
        Dim Para_Exist As Boolean

        Dim Row_Count As Integer
        Dim Is_FirstLastColumn_Part As Boolean

        ' The substring checked here is also the one that ends the filter expression at the Select
        ' call below. Any occurrence of it in the name is therefore replaced before the name is
        ' spliced in.
        Is_FirstLastColumn_Part = Name.Contains(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(19306))

        If Is_FirstLastColumn_Part = True Then

            Name = Name.Replace(vF1TUh2Ga6vMEy2WHEGg(19306), vF1TUh2Ga6vMEy2WHEGg(19312))

        End If

        ' The filter is built by concatenation, so the name becomes part of the expression text
        ' itself.
        Recipe_Dr = table.Select(vF1TUh2Ga6vMEy2WHEGg(19320) & Name & vF1TUh2Ga6vMEy2WHEGg(19306))

        ' Exactly one match is required. With one matching row of three columns the result has
        ' length 3; with no match or with duplicates it is a one-element array holding a fixed
        ' fallback value.
        Para_Exist = Recipe_Dr.Length = 1

        If Para_Exist = True Then

            ReDim Recipe_ParaArray(Recipe_Dr(0).ItemArray.Length - 1)

            For Row_Count = 0 To Recipe_Dr(0).ItemArray.Length - 1 Step 1
                Recipe_ParaArray(Row_Count) = Recipe_Dr(0).ItemArray(Row_Count).ToString()
            Next

        Else

            ReDim Recipe_ParaArray(0)

            Recipe_ParaArray(0) = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(18974)

        End If

        Return Recipe_ParaArray

    End Function

    ''' <summary>
    ''' Returns the first column of every row in the order Select yields them, for example three
    ''' rows give three names. An empty table gives a one-element array holding the same fallback
    ''' value as Read_ASD_Data_From_DT, so a length of 1 does not by itself mean one real name.
    ''' </summary>
    Private Function Read_ASD_Name_From_DT(table As DataTable) As String()

        Dim isParaExist As Boolean
        Dim RowCout As Integer
        Dim Para_Array() As String
        Dim Para_Dr() As DataRow

        Para_Dr = table.Select()

        isParaExist = Para_Dr.Length > 0

        If isParaExist = True Then
            ReDim Para_Array(Para_Dr.Length - 1)

            For RowCout = 0 To Para_Dr.Length - 1 Step 1
                Para_Array(RowCout) = Para_Dr(RowCout).ItemArray(0).ToString()
            Next
        Else
            ReDim Para_Array(0)
            Para_Array(0) = vF1TUh2Ga6vMEy2WHEGg(18974)
        End If

        Return Para_Array

    End Function

    ''' <summary>
    ''' Follows the same steps as Read_Socket_Tray_Work_From_DB, but against another database file
    ''' and query text fetched by their own indices.
    ''' </summary>
    Private Function Read_ASD_Work_From_DB(Name As String) As Boolean

        Dim ConnectionStr As String

        Dim sCmd As String
        Dim SqlDb_Work As SQLiteConnection
        Dim SqlDataAdapter_Work As SQLiteDataAdapter
        Dim Ds_Work As DataSet
        Dim Row_Amount As Integer
        Dim Is_Row_Exist As Boolean
        Dim Is_Db_Open As Boolean
        Dim Is_Work_Exist As Boolean

        Is_Work_Exist = False

        ConnectionStr = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(19172) & Settings_Path & dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(337812)

        SqlDb_Work = New SQLiteConnection(ConnectionStr)

        Try
            SqlDb_Work.Open()
        Catch ex As Exception
        End Try

        Is_Db_Open = SqlDb_Work.State = ConnectionState.Open

        If Is_Db_Open = True Then

            ' The name is bound as a parameter; the quotes that enclosed the pasted value are dropped.
            sCmd = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(886196).TrimEnd("'"c) & "@Name" & vF1TUh2Ga6vMEy2WHEGg(338688).TrimStart("'"c)

            Ds_Work = New DataSet()
            SqlDataAdapter_Work = New SQLiteDataAdapter()
            SqlDataAdapter_Work.SelectCommand = New SQLiteCommand(sCmd, SqlDb_Work)
            SqlDataAdapter_Work.SelectCommand.Parameters.AddWithValue("@Name", Name)

            Fill_Or_Dispose(SqlDataAdapter_Work, Ds_Work, SqlDb_Work)

            Row_Amount = Ds_Work.Tables(0).Rows.Count

            Is_Row_Exist = Row_Amount > 0

            If Is_Row_Exist = True Then
                Is_Work_Exist = True
            Else
                Is_Work_Exist = False
            End If

            SqlDataAdapter_Work.SelectCommand.Dispose()
            SqlDataAdapter_Work.Dispose()
            Ds_Work.Dispose()
        Else
            Is_Work_Exist = False
        End If

        Try
            SqlDb_Work.Close()
            SqlDb_Work.Dispose()
        Catch ex As Exception
        End Try

        Return Is_Work_Exist

    End Function

#End Region

#Region "DDL"

    ''' <summary>
    ''' Replaces ASD_DataTable with a fresh empty table of a String, a Short and a String column.
    ''' The old instance is disposed first, so any code still holding a reference to it is left with
    ''' a disposed table.
    ''' </summary>
    Private Sub Create_ASD_DataTable()

        Dim IsDtReady As Boolean

        IsDtReady = ASD_DataTable IsNot Nothing
        If IsDtReady = True Then
            ASD_DataTable.Dispose()
        End If

        ASD_DataTable = New DataTable()

        ASD_DataTable.Columns.Add(vF1TUh2Ga6vMEy2WHEGg(109182), GetType(String))
        ASD_DataTable.Columns.Add(vF1TUh2Ga6vMEy2WHEGg(339252), GetType(Short))
        ASD_DataTable.Columns.Add(vF1TUh2Ga6vMEy2WHEGg(339264), GetType(String))

    End Sub
#End Region

#End Region

End Class
