' Keeps protocol module settings in in-memory DataTables keyed by the Name column, and loads the
' Position_Module table from the SQLite settings file. Lookups build a DataTable.Select filter
' from a name after doubling its apostrophes, while writes store the name unescaped. Readers
' return a one-element array holding "NA" when nothing matches, and editors do nothing when the
' name is not found. Edits address columns by index 0 to 3, the same order
' Create_Protocol_Module_DataTable gives its table: Name, Type, Communication_Parameter,
' Properties.
Imports System.Data.SQLite
Imports TELVIRIX.TELVIRIX_Logger
Imports Newtonsoft.Json
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.Office.Utils
Imports DevExpress.Utils.Extensions

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    'old_________________________________________________________________________________________________

    Private Function Read_Protocol_Module_Data_From_DT(table As DataTable, Name As String) As String()
        ' Returns every field of the row as text only when exactly one row has the given name;
        ' zero matches or duplicates both give {"NA"}, so a caller can't tell a missing module
        ' from a duplicated one.
        Dim rows() As DataRow
        Dim Data_Length As Integer
        Dim Result_DataList() As String
        Dim Contains, One As Boolean

        ' The filter below wraps the name in single quotes, so a raw apostrophe would end the
        ' literal. It is doubled, as the filter syntax escapes it.
        Contains = Name.Contains("'")
        If Contains Then Name = Name.Replace("'", "''")

        rows = table.Select("Name = '" & Name & "'")

        One = rows.Length = 1

        If One Then
            ' The array is sized to the row's column count, so four fields give indices 0 to 3.
            ReDim Result_DataList(rows(0).ItemArray.Length - 1)
            Data_Length = rows(0).ItemArray.Length - 1

            For count = 0 To Data_Length

                Result_DataList(count) = rows(0).ItemArray(count).ToString

            Next
        Else
            ReDim Result_DataList(0)
            Result_DataList(0) = "NA"
        End If

        Return Result_DataList
    End Function

    ''' <summary>
    ''' Lists the first column of every row in table order; an empty table gives {"NA"}, which looks
    ''' the same as a single module named NA.
    ''' </summary>
    Private Function Read_Protocol_Module_Name_From_DT(table As DataTable) As String()
        Dim rows() As DataRow, have_data As Boolean
        Dim Data_Length, i As Integer
        Dim Result_DataList() As String

        rows = table.Select()

        have_data = rows.Length > 0
        If Not have_data Then
            ReDim Result_DataList(0)
            Result_DataList(0) = "NA"

            Return Result_DataList
        End If

        ReDim Result_DataList(rows.Length() - 1)

        Data_Length = rows.Length() - 1

        '*****************************************************************************

        For i = 0 To Data_Length
            Result_DataList(i) = rows(i).ItemArray(0).ToString
        Next

        Return Result_DataList
    End Function

    ''' <summary>
    ''' Parses the third field (index 2) of the first row as an integer and returns 0 for an empty
    ''' table; CInt throws if that text is not numeric.
    ''' </summary>
    Private Function Read_Protocol_Module_Type_From_DT(table As DataTable) As Integer
        Dim rows() As DataRow
        Dim have_data As Boolean
        Dim result As Integer

        rows = table.Select()

        have_data = rows.Length > 0

        If Not have_data Then
            result = 0
            Return result

        End If

        result = CInt(rows(0).ItemArray(2).ToString)

        Return result

    End Function

    ''' <summary>
    ''' Disposes any previous table and replaces it with an empty one of four text columns, so
    ''' earlier rows are dropped.
    ''' </summary>
    Private Sub Create_Protocol_Module_DataTable()
        Dim Have_Table As Boolean

        Have_Table = Protocol_Module_DataTable IsNot Nothing
        If Have_Table Then Protocol_Module_DataTable.Dispose()

        Protocol_Module_DataTable = New DataTable
        Protocol_Module_DataTable.Columns.Add("Name", GetType(String))
        Protocol_Module_DataTable.Columns.Add("Type", GetType(String))
        Protocol_Module_DataTable.Columns.Add("Communication_Parameter", GetType(String))
        Protocol_Module_DataTable.Columns.Add("Properties", GetType(String))

    End Sub

    ''' <summary>
    ''' Appends without checking for an existing name, so two rows can share a name, after which
    ''' lookups here that demand exactly one match return "NA" or skip.
    ''' </summary>
    Private Sub Add_Protocol_Module_Data_Transfer(Name As String, Type As String, Communication_Parameter As String, Properties As String)
        Settings_Protocol_Module_DataTable.Rows.Add(Name, Type, Communication_Parameter, Properties)
    End Sub

    ''' <summary>
    ''' Removes the row only when exactly one matches; with none or with duplicates the table is
    ''' left unchanged.
    ''' </summary>
    Private Sub Delete_Protocol_Module_Data(table As DataTable, Name As String)
        Dim rows() As DataRow
        Dim Contains, One As Boolean

        Contains = Name.Contains("'")

        If Contains Then Name = Name.Replace("'", "''")

        rows = table.Select("Name = '" & Name & "'")

        One = rows.Length = 1

        If Not One Then Exit Sub

        table.Rows.Remove(rows(0))
    End Sub

    ''' <summary>
    ''' Renames only when exactly one row matches the old name.
    ''' </summary>
    Private Sub Protocol_Module_Name_Change(Old_Name As String, Name As String)
        Dim Settings_DataTable As DataTable
        Dim rows() As DataRow
        Dim One, Contains As Boolean

        Settings_DataTable = Settings_Protocol_Module_DataTable

        Contains = Old_Name.Contains("'")

        If Contains Then Old_Name = Old_Name.Replace("'", "''")

        rows = Settings_DataTable.Select("Name = '" & Old_Name & "'")

        One = rows.Length = 1
        If Not One Then Exit Sub

        ' The new name is written as given. Only the lookup key is escaped.
        rows(0)(0) = Name
    End Sub
    ''' <summary>
    ''' Acts on Pset rows whose Module column equals the old name, rewriting column index 6 by plain
    ''' text replacement and leaving Module itself as is. For example, with old "A" and new "B", the
    ''' text "A;A2" becomes "B;B2".
    ''' </summary>
    Private Sub Pset_Protocol_Module_Name_Change(Old_Name As String, Name As String)
        Dim Settings_DataTable As DataTable
        Dim rows() As DataRow
        Dim END_NO, i As Integer
        Dim Have_Data As Boolean

        Settings_DataTable = Settings_Pset_DataTable
        rows = Settings_DataTable.Select("Module = '" & Old_Name.Replace("'", "''") & "'")
        Have_Data = rows.Length > 0
        If Not Have_Data Then Exit Sub

        END_NO = rows.Length - 1

        For i = 0 To END_NO


            ' The unescaped old name is used here because this is a string replace, not a filter.
            rows(i)(6) = rows(i)(6).ToString.Replace(Old_Name, Name)

        Next

    End Sub
    ''' <summary>
    ''' Writes one field by column index into the first matching row, even if several rows share the
    ''' name; an index out of range throws.
    ''' </summary>
    Private Sub Protocol_Module_Single_Data_Transfer(index As Integer, Change_Value As String, Name As String)
        Dim Settings_DataTable As DataTable
        Dim rows() As DataRow
        Dim Contains, Have_Data As Boolean

        Settings_DataTable = Settings_Protocol_Module_DataTable

        Contains = Name.Contains("'")

        If Contains Then Name = Name.Replace("'", "''")

        rows = Settings_DataTable.Select("Name = '" & Name & "'")
        Have_Data = rows.Length > 0
        If Not Have_Data Then Exit Sub

        rows(0)(index) = Change_Value

    End Sub

    ''' <summary>
    ''' Overwrites all four fields of the first row matching the name. The escaped copy goes into
    ''' Change_Name, so the original can still be written back to column 0.
    ''' </summary>
    Private Sub Protocol_Module_Data_Transfer(Name As String, Type As String, Communication_Parameter As String, Properties As String)
        Dim Settings_DataTable As DataTable
        Dim rows() As DataRow
        Dim Change_Name As String
        Dim Contains, Have_Data As Boolean

        Settings_DataTable = Settings_Protocol_Module_DataTable

        Change_Name = Name

        Contains = Change_Name.Contains("'")

        If Contains Then Change_Name = Change_Name.Replace("'", "''")

        rows = Settings_DataTable.Select("Name = '" & Change_Name & "'")

        Have_Data = rows.Length > 0

        If Not Have_Data Then Exit Sub

        rows(0)(0) = Name

        rows(0)(1) = Type
        rows(0)(2) = Communication_Parameter
        rows(0)(3) = Properties

    End Sub
    ''' <summary>
    ''' Returns the whole Position_Module table, or an empty DataTable when the connection can't
    ''' open, because open errors are swallowed.
    ''' </summary>
    Private Function Read_Position_Module_Data_From_DB() As DataTable
        Dim DataSet As DataSet
        Dim DT As DataTable
        Dim DataAdapter As SQLiteDataAdapter
        Dim SQL As String
        Dim sqlConnectionStringBuilder As String
        Dim conn As SQLiteConnection
        Dim isOpen As Boolean

        DT = New DataTable

        ' The file name is appended directly to Settings_Path, so that path must end with a
        ' separator.
        sqlConnectionStringBuilder = "Data Source=" & Settings_Path & "Settings.db;" & "Version=3;New=False;Compress=True"

        conn = New SQLiteConnection(sqlConnectionStringBuilder)

        Try
            conn.Open()
        Catch ex As Exception
        End Try

        isOpen = conn.State = ConnectionState.Open
        If isOpen Then

            SQL = "SELECT * FROM Position_Module"

            DataSet = New DataSet()

            DataAdapter = New SQLiteDataAdapter()
            DataAdapter.SelectCommand = New SQLiteCommand(SQL, conn)

            Fill_Or_Dispose(DataAdapter, DataSet, conn)

            ' The table is taken from the set before the set is disposed, and it is then returned
            ' to the caller.
            DT = DataSet.Tables(0)
            DataAdapter.SelectCommand.Dispose()
            DataAdapter.Dispose()

            DataSet.Dispose()
        End If

        ' Close and dispose run whether or not the query ran, and their errors are ignored.
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try

        Read_Position_Module_Data_From_DB = DT

    End Function
End Class
