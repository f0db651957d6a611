' Keeps tower light definitions in in-memory DataTables keyed by the name column, and loads the
' measure module table from the SQLite settings file. Every name lookup escapes apostrophes with
' Param_Samef before building the Select filter. A rename goes through Tower_Light_Name_Change,
' Station_Tower_Light_Name_Change and Pset_Tower_Light_Name_Change, which update the tower light
' table, station rows and pset rows.
Imports System.Data.SQLite

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm


#Region "TOWER_LIGHT"

    ''' <summary>
    ''' Returns every column of the row whose name matches, as strings; zero or several matches give
    ''' a one-element array holding "*".
    ''' </summary>
    Private Function Read_Tower_Light_Data_From_DT(table As DataTable, Name As String) As String()

        Dim dr() As DataRow

        ' The apostrophe would end the quoted literal in the filter, so it is replaced before the
        ' filter is built.
        If Name.Contains("'") Then
            Name = Name.Replace("'", Param_Samef)
        End If

        dr = table.Select(Param_cmd_Name & " ='" & Name & "'")

        If dr.Length = 1 Then

            Dim Setting_Data(dr(0).ItemArray.Length - 1) As String

            For i = 0 To dr(0).ItemArray.Length - 1
                Setting_Data(i) = dr(0).ItemArray(i).ToString
            Next

            Return Setting_Data
        Else
            Dim Setting_Data(0) As String
            Setting_Data(0) = "*"
            Return Setting_Data

        End If


    End Function

    ''' <summary>
    ''' Collects the first column of each row in table order; an empty table yields the "*" array
    ''' instead of an empty one.
    ''' </summary>
    Private Function Read_Tower_Light_Name_From_DT(table As DataTable) As String()

        Dim dr() As DataRow

        dr = table.Select()

        If dr.Length > 0 Then

            Dim Setting_Data(dr.Length - 1) As String
            For i = 0 To dr.Length - 1
                Setting_Data(i) = dr(i).ItemArray(0).ToString
            Next

            Return Setting_Data
        Else
            Dim Setting_Data(0) As String
            Setting_Data(0) = "*"
            Return Setting_Data
        End If


    End Function

    ''' <summary>
    ''' Any previous table is disposed and replaced, so callers holding the old reference lose its
    ''' rows.
    ''' </summary>
    Private Sub Create_Tower_Light_DataTable()
        If Tower_Light_DataTable Is Nothing = False Then
            Tower_Light_DataTable.Dispose()
        End If

        Tower_Light_DataTable = New DataTable

        Tower_Light_DataTable.Columns.Add(Param_cmd_Name, GetType(String))
        Tower_Light_DataTable.Columns.Add(Param_cmd_Type, GetType(Short))
        Tower_Light_DataTable.Columns.Add(Param_cmd_Properties, GetType(String))
    End Sub

    ''' <summary>
    ''' Writes to Settings_Tower_Light_DataTable, not the table built by
    ''' Create_Tower_Light_DataTable.
    ''' </summary>
    Private Sub Add_Tower_Light_Data_Transfer(Name As String, Type As Integer, Properties As String)

        Settings_Tower_Light_DataTable.Rows.Add(Name, Type, Properties)

    End Sub

    Private Sub Delete_Tower_Light_Data(table As DataTable, Name As String)

        Dim dr() As DataRow
        If Name.Contains("'") Then
            Name = Name.Replace("'", Param_Samef)
        End If

        dr = table.Select(Param_cmd_Name & " ='" & Name & "'")

        ' Nothing is removed unless exactly one row matches.
        If dr.Length = 1 Then
            table.Rows.Remove(dr(0))
        End If
    End Sub

    Private Sub Tower_Light_Name_Change(Old_Name As String, Name As String)

        If Old_Name.Contains("'") Then
            Old_Name = Old_Name.Replace("'", Param_Samef)
        End If

        Dim dr() As DataRow = Settings_Tower_Light_DataTable.Select(Param_cmd_Name & " ='" & Old_Name & "'")

        If dr.Length = 1 Then
            ' The new name is stored unescaped; only filter text needs escaping.
            dr(0).Item(0) = Name
        End If

    End Sub

    Private Sub Station_Tower_Light_Name_Change(Old_Name As String, Name As String)

        If Old_Name.Contains("'") Then
            Old_Name = Old_Name.Replace("'", Param_Samef)
        End If

        ' Unlike the tower light rename, every matching row is updated.
        Dim dr() As DataRow = Settings_Station_DataTable.Select(Param_cmd_Name & " ='" & Old_Name & "'")

        If dr.Length > 0 Then

            Dim Max_Col = dr.Length - 1
            For n = 0 To Max_Col
                dr(n).Item(9) = Name
            Next

        End If

    End Sub

    Private Sub Pset_Tower_Light_Name_Change(Old_Name As String, Name As String)

        ' Rows are chosen by the fixed Param_Pset name, not by the old tower light name.
        Dim dr() As DataRow = Settings_Pset_DataTable.Select(Param_cmd_Name & " ='" & Param_Pset & "'")


        If dr.Length > 0 Then

            Dim Max_Col = dr.Length - 1

            For c = 0 To Max_Col
                ' Replace works on substrings, so renaming "A" to "B" also turns "A1" into "B1"
                ' inside column 6.
                dr(c).Item(6) = dr(c).Item(6).ToString.Replace(Old_Name, Name)
            Next

        End If


    End Sub

    Private Sub Tower_Light_Single_Data_Transfer(index As Integer, Change_Value As String, Name As String)

        Dim dr() As DataRow

        If Name.Contains("'") Then
            Name = Name.Replace("'", Param_Samef)
        End If

        ' With several matches only the first row is changed; index is a column position.
        dr = Settings_Tower_Light_DataTable.Select(Param_cmd_Name & " ='" & Name & "'")

        If dr.Length > 0 Then
            dr(0).Item(index) = Change_Value

        End If
    End Sub

    Private Sub Tower_Light_Data_Transfer(Name As String, Type As Integer, Properties As String)

        Dim dr() As DataRow
        Dim tmp_name As String

        ' The escaped copy is used only for the filter, so the original Name with its apostrophe
        ' is written back.
        tmp_name = Name

        If tmp_name.Contains("'") Then
            tmp_name = tmp_name.Replace("'", Param_Samef)
        End If

        dr = Settings_Tower_Light_DataTable.Select(Param_cmd_Name & " ='" & tmp_name & "'")

        If dr.Length > 0 Then
            dr(0).Item(0) = Name
            dr(0).Item(1) = Type
            dr(0).Item(2) = Properties
        End If

    End Sub

#End Region

    Private Function Read_Measure_Module_Data_From_DB() As DataTable
        Dim dTable As DataTable
        Dim sql_it As String

        Dim ds As DataSet
        Dim da As SQLiteDataAdapter
        Dim sql As String

        dTable = New DataTable

        sql_it = "Data Source=" & Settings_Path & "Settings.db;Version=3;"

        Dim conn As New SQLiteConnection(sql_it)
        Dim exit_loop As Boolean

        ' An open failure is swallowed; the State check below then skips the query and an empty
        ' DataTable is returned.
        Try
            conn.Open()
        Catch ex As Exception
        End Try

        exit_loop = conn.State = ConnectionState.Open

        If exit_loop Then

            ' Param_Measure_Module is used as the SQL query text.
            sql = Param_Measure_Module

            ds = New DataSet
            da = New SQLiteDataAdapter()
            da.SelectCommand = New SQLiteCommand(sql, conn)

            Fill_Or_Dispose(da, ds, conn)
            ' The first table of the filled DataSet becomes the result.
            dTable = ds.Tables(0)

            da.SelectCommand.Dispose()
            da.Dispose()
            ds.Dispose()
        End If

        ' Close and Dispose run whether or not the connection opened, and their errors are
        ' ignored.
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try

        Return dTable
    End Function

End Class
