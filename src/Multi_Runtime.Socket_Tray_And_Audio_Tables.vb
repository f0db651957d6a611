' Loads the Socket_Tray and Audio tables from the SQLite settings database and looks up their rows
' by name, and builds empty three-column tables for the measure module, socket tray and audio
' lists on the form. Each Read_*_From_DB call opens its own connection to the path from
' GET_Data_Base_Path(Settings_Path), copies the whole table into memory and closes it. The
' Read_*_From_DT helpers then work only on that in-memory copy: one returns the first column of
' every row, the other returns all fields of a single row matched by name. The Create_* routines
' replace the shared form fields Measure_Module_DataTable, Socket_Tray_DataTable and
' Audio_DataTable.
Imports System.Data.SqlClient
Imports DevExpress.Data.Helpers
Imports System.Data.OleDb
Imports TELVIRIX_Logger
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Register"

#Region "Component - Measure_Module"
    ''' <summary>
    ''' Disposes any earlier table before replacing the field, so each call starts with no rows and
    ''' the columns Name (String), No (Short) and one column with an empty name (String).
    ''' </summary>
    Private Sub Create_Measure_Module_DataTable()
        If Measure_Module_DataTable Is Nothing = False Then
            Measure_Module_DataTable.Dispose()
        End If

        Measure_Module_DataTable = New DataTable
        Measure_Module_DataTable.Columns.Add("Name", GetType(String))
        Measure_Module_DataTable.Columns.Add("No", GetType(Short))
        Measure_Module_DataTable.Columns.Add("", GetType(String))
    End Sub
#End Region
#Region "Component - Socket_Tray"
    ''' <summary>
    ''' Returns every row of Socket_Tray, or an empty DataTable with no columns if the connection
    ''' could not be opened.
    ''' </summary>
    Private Function Read_Socket_Tray_Data_From_DB() As DataTable
        Dim DB_Table As New DataTable
        Dim SQL_CmdStr As String
        Dim DB_Path As String = GET_Data_Base_Path(Settings_Path)

        Dim SQL_lite As New Data.SQLite.SQLiteConnection(DB_Path)
        Dim SQL_ConnectionState As Boolean
        Try
            SQL_lite.Open()
        Catch ex As Exception
        End Try
        ' Open errors are swallowed above, so the connection state alone decides whether the query
        ' runs.
        SQL_ConnectionState = SQL_lite.State = ConnectionState.Open
        Try
        If SQL_ConnectionState Then
            SQL_CmdStr = "Select * From Socket_Tray"
            Dim DataSet As New DataSet
            Dim SQL_DataAdapter As New Data.SQLite.SQLiteDataAdapter
            SQL_DataAdapter.SelectCommand = New Data.SQLite.SQLiteCommand(SQL_CmdStr, SQL_lite)
            SQL_DataAdapter.Fill(DataSet)
            DB_Table = DataSet.Tables(0)
            SQL_DataAdapter.SelectCommand.Dispose()
            SQL_DataAdapter.Dispose()
            DataSet.Dispose()
        End If
        Finally
        ' Runs in Finally so the connection is released even when Fill throws; errors from Close
        ' or Dispose are ignored.
        Try
            SQL_lite.Close()
            SQL_lite.Dispose()
        Catch ex As Exception
        End Try
        End Try

        Return DB_Table
    End Function
    ''' <summary>
    ''' Returns all fields of the one row whose Name matches, each converted to text and trimmed, or
    ''' a one-element array holding the fixed marker string when zero or several rows match.
    ''' </summary>
    Private Function Read_Socket_Tray_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Reburn_String() As String
        Dim Contaion_Flag As Boolean
        Dim Dr As DataRow()
        ' Apostrophes are removed rather than escaped, so "Tray'A" is looked up as "TrayA" and the
        ' filter literal stays well formed.
        Contaion_Flag = Name.Contains("'")
        If Contaion_Flag Then
            Name = Name.Replace("'", "")
        End If
        ' LIKE in DataTable.Select treats * and % as wildcards, so a name containing them can
        ' match several rows and fall through to the marker result.
        Dr = table.Select("Name LIKE " + "'" + Name.Trim + "'")
        If Dr.Length = 1 Then
            ReDim Reburn_String(Dr(0).ItemArray.Length - 1)
            For i As Integer = 0 To Dr(0).ItemArray.Length - 1
                Reburn_String(i) = Dr(0).Item(i).ToString.Trim
            Next
        Else
            ReDim Reburn_String(0)
            Reburn_String(0) = "重複名稱"
        End If
        Return Reburn_String
    End Function
    ''' <summary>
    ''' Collects the first column of every row, trimmed, in table order; an empty table yields the
    ''' one-element marker array instead of an empty one.
    ''' </summary>
    Private Function Read_Socket_Tray_Name_From_DT(ByVal table As DataTable) As String()
        Dim Reburn_String() As String
        Dim Dr As DataRow()
        Dim Dr_Length As Boolean
        Dr = table.Select()
        Dr_Length = Dr.Length > 0
        If Dr_Length Then
            ReDim Reburn_String(Dr.Length - 1)
            For i As Integer = 0 To Dr.Length - 1
                Reburn_String(i) = Dr(i).ItemArray(0).ToString().Trim
            Next
        Else
            ReDim Reburn_String(0)
            Reburn_String(0) = "重複名稱"
        End If
        Return Reburn_String
    End Function
    ''' <summary>
    ''' Same reset as the measure module table: the old table is disposed and replaced with one that
    ''' has the same three columns.
    ''' </summary>
    Private Sub Create_Socket_Tray_DataTable()
        If Socket_Tray_DataTable Is Nothing = False Then
            Socket_Tray_DataTable.Dispose()
        End If

        Socket_Tray_DataTable = New DataTable
        Socket_Tray_DataTable.Columns.Add("Name", GetType(String))
        Socket_Tray_DataTable.Columns.Add("No", GetType(Short))
        Socket_Tray_DataTable.Columns.Add("", GetType(String))
    End Sub
#End Region
#Region "Component - Audio"
    ''' <summary>
    ''' Same flow as Read_Socket_Tray_Data_From_DB, but reading the Audio table.
    ''' </summary>
    Private Function Read_Audio_Data_From_DB() As DataTable
        Dim DB_Table As New DataTable
        Dim SQL_CmdStr As String
        Dim DB_Path As String = GET_Data_Base_Path(Settings_Path)

        Dim SQL_lite As New Data.SQLite.SQLiteConnection(DB_Path)
        Dim SQL_ConnectionState As Boolean
        Try
            SQL_lite.Open()
        Catch ex As Exception
        End Try
        SQL_ConnectionState = SQL_lite.State = ConnectionState.Open

        Try
        If SQL_ConnectionState Then
            SQL_CmdStr = "Select * From Audio"
            Dim DataSet As New DataSet
            Dim SQL_DataAdapter As New Data.SQLite.SQLiteDataAdapter
            SQL_DataAdapter.SelectCommand = New Data.SQLite.SQLiteCommand(SQL_CmdStr, SQL_lite)
            SQL_DataAdapter.Fill(DataSet)
            DB_Table = DataSet.Tables(0)
            SQL_DataAdapter.SelectCommand.Dispose()
            SQL_DataAdapter.Dispose()
            DataSet.Dispose()
        End If
        Finally
        Try
            SQL_lite.Close()
            SQL_lite.Dispose()
        Catch ex As Exception
        End Try
        End Try

        Return DB_Table
    End Function
    ''' <summary>
    ''' Works like the socket tray lookup, except that neither the search name nor the returned
    ''' values are trimmed, so surrounding spaces take part in the match.
    ''' </summary>
    Private Function Read_Audio_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Reburn_String() As String
        Dim Contaion_Flag As Boolean
        Dim Dr As DataRow()
        Contaion_Flag = Name.Contains("'")
        If Contaion_Flag Then
            Name = Name.Replace("'", "")
        End If
        Dr = table.Select("Name LIKE " + "'" + Name + "'")
        If Dr.Length = 1 Then
            ReDim Reburn_String(Dr(0).ItemArray.Length - 1)
            For i As Integer = 0 To Dr(0).ItemArray.Length - 1
                Reburn_String(i) = Dr(0).Item(i).ToString
            Next
        Else
            ReDim Reburn_String(0)
            Reburn_String(0) = "重複名稱"
        End If
        Return Reburn_String

    End Function
    ''' <summary>
    ''' Returns the first column of every row untrimmed, or the one-element marker array when the
    ''' table is empty.
    ''' </summary>
    Private Function Read_Audio_Name_From_DT(ByVal table As DataTable) As String()
        Dim Reburn_String() As String, Dr As DataRow(), Dr_Length As Boolean
        Dr = table.Select()
        Dr_Length = Dr.Length > 0
        If Dr_Length Then
            ReDim Reburn_String(Dr.Length - 1)
            For i As Integer = 0 To Dr.Length - 1
                Reburn_String(i) = Dr(i).ItemArray(0).ToString
            Next
        Else
            ReDim Reburn_String(0)
            Reburn_String(0) = "重複名稱"
        End If

        Return Reburn_String
    End Function
    ''' <summary>
    ''' Disposes and rebuilds Audio_DataTable with the same Name, No and unnamed columns as the
    ''' other two tables.
    ''' </summary>
    Private Sub Create_Audio_DataTable()
        If Audio_DataTable Is Nothing = False Then
            Audio_DataTable.Dispose()
        End If

        Audio_DataTable = New DataTable
        Audio_DataTable.Columns.Add("Name", GetType(String))
        Audio_DataTable.Columns.Add("No", GetType(Short))
        Audio_DataTable.Columns.Add("", GetType(String))
    End Sub
#End Region

#End Region

End Class
