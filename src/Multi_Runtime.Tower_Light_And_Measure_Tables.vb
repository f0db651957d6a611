' Loads tower light and measure module settings from the Settings.db SQLite file under
' Settings_Path into DataTables, then pulls names, whole rows or a type value out of such tables
' as trimmed strings. Each DB reader opens its own connection, copies one whole table and closes
' again. It returns an empty table when the file cannot be opened. The _From_DT helpers work only
' on the table passed in, so a table must be read or created before they are called. The Create_
' methods replace the shared table fields with fresh, empty tables that have fixed columns.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.IO
Imports HslCommunication
Imports HslCommunication.Profinet.Omron
Imports DevExpress.Utils
Imports System.Management

Imports MyHotspot
Imports DevExpress.XtraCharts

Imports System.Data.SQLite

Imports System.Net.Mail

Partial Public Class Multi_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Reads the third column (index 2) of the first row from the unfiltered Select and converts
    ''' its text with CInt, returning 0 when there are no rows; in the table built by
    ''' Create_Position_Module_DataTable that column is Column_3.
    ''' </summary>
    Private Function Read_Position_Module_Type_From_DT(table As DataTable) As Integer
        Dim Type As Integer
        Dim Row() As DataRow
        Dim Data_Exists As Boolean
        Row = table.Select
        Data_Exists = Row.Length > 0
        If Data_Exists = True Then
            Type = CInt(Row(0)(2).ToString)
        Else
            Type = 0
        End If
        Read_Position_Module_Type_From_DT = Type
    End Function
    ''' <summary>
    ''' Disposes any earlier table before assigning a new one, so each call leaves the field holding
    ''' an empty table with these five columns in this order; index-based readers depend on that
    ''' order.
    ''' </summary>
    Private Sub Create_Position_Module_DataTable()
        Dim Table_Exists As Boolean
        Table_Exists = Not Position_Module_DataTable Is Nothing
        If Table_Exists = True Then
            Position_Module_DataTable.Dispose()
        End If
        Position_Module_DataTable = New DataTable
        Position_Module_DataTable.Columns.Add("Name", GetType(String))
        Position_Module_DataTable.Columns.Add("Type", GetType(Short))
        Position_Module_DataTable.Columns.Add("Column_3", GetType(String))
        Position_Module_DataTable.Columns.Add("bcr", GetType(Short))
        Position_Module_DataTable.Columns.Add("Column_5", GetType(Short))
    End Sub
    Private Function Read_Tower_Light_Data_From_DB() As DataTable
        Dim DataTable As New DataTable
        Dim File As String = "Data Source=" & Settings_Path & "\Settings.db"
        Dim conn As New SQLiteConnection(File)
        ' Open failures are swallowed here; the State check below decides whether to query, so a
        ' missing or locked file yields the empty DataTable created above.
        Try
            conn.Open()
        Catch ex As Exception

        End Try
        Dim Do_Connect As Boolean
        Do_Connect = conn.State = ConnectionState.Open
        If Do_Connect Then
            Dim query As String
            query = "Select * FROM Tower_Light"
            Dim DataSet As New DataSet
            Dim adapter As New SQLiteDataAdapter
            adapter.SelectCommand = New SQLiteCommand(query, conn)
            ' Fill_Or_Dispose receives the connection together with the adapter and DataSet, and
            ' the first table of the DataSet is then taken as the result.
            Fill_Or_Dispose(adapter, DataSet, conn)
            DataTable = DataSet.Tables(0)
            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            DataSet.Dispose()
        End If
        ' Close and Dispose run whether or not the open succeeded, and any error from them is
        ' ignored.
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception

        End Try
        Read_Tower_Light_Data_From_DB = DataTable
    End Function
    Private Function Read_Tower_Light_Data_From_DT(table As DataTable, Name As String) As String()
        Dim Stat As String()
        Dim Row() As DataRow
        Dim Is_Multi As Boolean
        Dim i As Integer
        Dim Len As Integer
        Dim Has_S As Boolean
        ' A leading apostrophe causes every apostrophe in the name to be removed, so "'A1" becomes
        ' "A1".
        Has_S = Name.StartsWith("'")
        If Has_S = True Then
            Name = Name.Replace("'", "")
        End If
        ' Any remaining quotes are doubled to keep the filter expression valid, so O'Neil is
        ' searched as Name='O''Neil'.
        Row = table.Select("Name='" & Name.Trim.Replace("'", "''") & "'")
        ' Is_Multi is set only when exactly one row matches; zero or several matches both return
        ' the one-element array {"-"}.
        Is_Multi = Row.Length = 1
        If Is_Multi = True Then
            Len = Row(0).ItemArray.Length - 1
            ReDim Stat(Len)
            ' Every column of the matched row is copied as trimmed text, so the array length
            ' equals the table's column count, for example 3 for a three-column table.
            For i = 0 To Len
                Stat(i) = Row(0).ItemArray(i).ToString.Trim
            Next
        Else
            ReDim Stat(0)
            Stat(0) = "-"
        End If
        Read_Tower_Light_Data_From_DT = Stat
    End Function
    Private Function Read_Tower_Light_Name_From_DT(table As DataTable) As String()
        Dim Row() As DataRow
        Dim Table_Is_Not_Empty As Boolean
        Row = table.Select
        Table_Is_Not_Empty = Row.Length > 0
        ' An empty table gives {"-"}, the same marker the data readers return for no match.
        If Table_Is_Not_Empty = False Then
            Dim Stat(0) As String
            Stat(0) = "-"
            Read_Tower_Light_Name_From_DT = Stat
            Exit Function
        End If
        Dim Len As Integer = Row.Length - 1
        Dim i As Integer
        Dim Stat2(Len) As String
        ' Names come from the first column of each row, trimmed, in the order Select returns the
        ' rows.
        For i = 0 To Len
            Stat2(i) = Row(i).ItemArray(0).ToString.Trim
        Next i
        Read_Tower_Light_Name_From_DT = Stat2
    End Function
    ''' <summary>
    ''' Like the position module version, this disposes any previous table and leaves the field
    ''' holding an empty three-column table.
    ''' </summary>
    Private Sub Create_Tower_Light_DataTable()
        Dim Table_Exists As Boolean
        Table_Exists = Not Tower_Light_DataTable Is Nothing
        If Table_Exists = True Then
            Tower_Light_DataTable.Dispose()
        End If
        Tower_Light_DataTable = New DataTable
        Tower_Light_DataTable.Columns.Add("Name", GetType(String))
        Tower_Light_DataTable.Columns.Add("Type", GetType(Short))
        Tower_Light_DataTable.Columns.Add("Column_3", GetType(String))
    End Sub
    ''' <summary>
    ''' Follows the same pattern as Read_Tower_Light_Data_From_DB but reads the Measure_Module
    ''' table; a file that cannot be opened yields an empty DataTable.
    ''' </summary>
    Private Function Read_Measure_Module_Data_From_DB() As DataTable
        Dim dt1 As New DataTable
        Dim File As String = "Data Source=" & Settings_Path & "\Settings.db"
        Dim conn As New SQLiteConnection(File)
        Dim Do_Connect As Boolean
        Dim query As String
        Try
            conn.Open()
        Catch ex As Exception

        End Try
        Do_Connect = conn.State = ConnectionState.Open
        If Do_Connect Then
            query = "Select * FROM Measure_Module"
            Dim DataSet As New DataSet
            Dim adapter As New SQLiteDataAdapter
            adapter.SelectCommand = New SQLiteCommand(query, conn)
            Fill_Or_Dispose(adapter, DataSet, conn)
            dt1 = DataSet.Tables(0)
            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            DataSet.Dispose()
        End If
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception

        End Try
        Read_Measure_Module_Data_From_DB = dt1
    End Function
    Private Function Read_Measure_Module_Data_From_DT(table As DataTable, Name As String) As String()
        Dim Stat As String()
        Dim Row() As DataRow
        Dim Is_Multi As Boolean
        Dim Is_BCR As Boolean
        Dim i As Integer
        Dim Len As Integer
        ' Is_BCR only records whether the name starts with an apostrophe, in which case all
        ' apostrophes are stripped; the lookup otherwise matches the tower light version.
        Is_BCR = Name.StartsWith("'")
        If Is_BCR Then
            Name = Name.Replace("'", "")
        End If
        Row = table.Select("Name='" & Name.Trim.Replace("'", "''") & "'")
        Is_Multi = Row.Length = 1
        If Is_Multi Then
            Len = Row(0).ItemArray.Length - 1
            ReDim Stat(Len)
            For i = 0 To Len
                Stat(i) = Row(0).ItemArray(i).ToString.Trim
            Next
        Else
            ReDim Stat(0)
            Stat(0) = "-"
        End If
        Read_Measure_Module_Data_From_DT = Stat
    End Function
    ''' <summary>
    ''' Returns the trimmed first-column value of each row, or {"-"} for an empty table, in the same
    ''' way as Read_Tower_Light_Name_From_DT.
    ''' </summary>
    Private Function Read_Measure_Module_Name_From_DT(table As DataTable) As String()
        Dim Row() As DataRow
        Dim Table_Not_Empty As Boolean
        Dim Len As Integer
        Dim i As Integer
        Dim Stat As String()
        Row = table.Select
        Table_Not_Empty = Row.Length > 0
        If Table_Not_Empty = False Then
            ReDim Stat(0)
            Stat(0) = "-"
            Read_Measure_Module_Name_From_DT = Stat
            Exit Function
        End If
        Len = Row.Length - 1
        ReDim Stat(Len)
        For i = 0 To Len
            Stat(i) = Row(i).ItemArray(0).ToString.Trim
        Next i
        Read_Measure_Module_Name_From_DT = Stat
    End Function
End Class
