' Measure module and socket tray records are kept in DataTables keyed by a Name column, and these
' helpers read, add, rename, edit and delete rows by that name. Each name lookup first strips
' "ID#" from the requested name, then builds a DataTable.Select filter with single quotes doubled
' so the name stays a literal. Read helpers return string arrays, and fall back to a one-element
' array holding "Tag" when no usable row exists. Pset_Measure_Module_Name_Change carries a module
' rename into the Handling_Device references of Settings_Pset_DataTable. Socket tray rows are
' loaded from Settings.db under Settings_Path.
Imports System.Data.SQLite
Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Function Read_Measure_Module_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim data_array() As String
        ' Like treats [#] as a literal '#', so "ID#Probe" matches while "ID1" does not, because a
        ' bare # would mean a digit.
        Dim isID_Request As Boolean = Name Like "ID[#]*"

        If isID_Request Then
            ' Replace removes every "ID#" in the string, not just the prefix, so "ID#Probe" is
            ' looked up as "Probe".
            Name = Name.Replace("ID#", "")
        End If

        ' Doubling quotes keeps the filter valid: a name O'Neil becomes Name='O''Neil'.
        Dim search As DataRow() = table.Select("Name" & "=" & "'" & Name.Replace("'", "''") & "'")
        ' Both no match and duplicate matches fall through to the "Tag" result, so callers only
        ' get data for a unique name.
        Dim Is_One_Line As Boolean = search.Length = 1
        If Is_One_Line Then
            ' The array has one entry per column; for a table built by
            ' Create_Measure_Module_DataTable that is three entries: Name, Type, Properties.
            Dim array_length As Integer = search(0).ItemArray.Length - 1
            ReDim data_array(array_length)
            For i = 0 To array_length
                data_array(i) = search(0).ItemArray(i).ToString
            Next
        Else
            ReDim data_array(0)
            data_array(0) = "Tag"

        End If

        Return data_array
    End Function

    Private Function Read_Measure_Module_Name_From_DT(ByVal table As DataTable) As String()
        Dim data_array() As String
        ' Select with no filter returns every row, and column 0 is read as the name.
        Dim row() As DataRow = table.Select()
        Dim exist As Boolean = row.Length > 0
        Dim n As Integer
        If exist Then
            ReDim data_array(row.Length - 1)
            For n = 0 To row.Length - 1
                data_array(n) = row(n).ItemArray(0).ToString
            Next
        Else
            ' An empty table yields {"Tag"} rather than an empty array.
            ReDim data_array(0)
            data_array(0) = "Tag"
        End If

        Read_Measure_Module_Name_From_DT = data_array
    End Function

    Private Sub Create_Measure_Module_DataTable()
        If Measure_Module_DataTable Is Nothing Then

        Else
            ' The old table is disposed before the field is replaced. This builds
            ' Measure_Module_DataTable, which is not the Settings_Measure_Module_DataTable the
            ' transfer helpers edit.
            Measure_Module_DataTable.Dispose()
        End If
        Measure_Module_DataTable = New DataTable
        Measure_Module_DataTable.Columns.Add("Name", GetType(String))
        Measure_Module_DataTable.Columns.Add("Type", GetType(Short))
        Measure_Module_DataTable.Columns.Add("Properties", GetType(String))

    End Sub

    Private Sub Add_Measure_Module_Data_Transfer(ByVal Name As String, ByVal Type As Integer, ByVal Properties As String)
        ' Values go in column order, and there is no duplicate check, so adding an existing name
        ' makes the unique-match readers and Delete_Measure_Module_Data skip that name.
        Settings_Measure_Module_DataTable.Rows.Add(Name, Type, Properties)
    End Sub

    Private Sub Delete_Measure_Module_Data(ByVal table As DataTable, ByVal Name As String)


        Dim Is_ID_Name As Boolean = Name Like "ID[#]*"
        If Is_ID_Name Then
            Name = Name.Replace("ID#", "")
        End If

        Dim rows() As DataRow = table.Select("Name" & "=" & "'" & Name.Replace("'", "''") & "'")
        Dim good_one As Boolean = rows.Length = 1

        ' Nothing is removed when the name is missing or appears more than once.
        If good_one Then
            table.Rows.Remove(rows(0))

        End If

    End Sub

    Private Sub Measure_Module_Name_Change(ByVal Old_Name As String, ByVal Name As String)
        Dim table As DataTable = Settings_Measure_Module_DataTable
        ' Only the old name is stripped of "ID#"; the new name is stored exactly as given.
        Dim ID_Name As Boolean = Old_Name Like "ID[#]*"
        If ID_Name Then
            Old_Name = Old_Name.Replace("ID#", "")

        End If
        Dim rows() As DataRow = table.Select("Name" & "=" & "'" & Old_Name.Replace("'", "''") & "'")
        Dim good_one As Boolean = rows.Length = 1
        If good_one Then

            ' Item(0) is the Name column, so only the name changes and Type and Properties stay.
            rows(0).Item(0) = Name

        Else
            ' An unknown or duplicated old name leaves the table unchanged.
            Exit Sub

        End If


    End Sub

    Private Sub Pset_Measure_Module_Name_Change(ByVal Old_Name As String, ByVal Name As String)
        Dim table As DataTable = Settings_Pset_DataTable
        ' A data input parameter set names its measure module in Handling_Device (column 4), and
        ' every matching row is updated, not just the first.
        Dim rows() As DataRow = table.Select("Handling_Device" & "=" & "'" & Old_Name.Replace("'", "''") & "'")
        Dim good_one As Boolean = rows.Length > 0
        Dim k As Integer
        If good_one Then
            For k = 0 To rows.Length - 1
                ' Replace works on any substring, so each occurrence of Old_Name inside column 4
                ' changes.
                rows(k).Item(4) = rows(k).Item(4).ToString.Replace(Old_Name, Name)

            Next
        Else
            Exit Sub
        End If


    End Sub

    Private Sub Measure_Module_Single_Data_Transfer(ByVal index As Integer, ByVal Change_Value As String, ByVal Name As String)
        Dim table As DataTable = Settings_Measure_Module_DataTable
        Dim rows() As DataRow
        Dim Is_ID_Name As Boolean = Name Like "ID[#]*"
        If Is_ID_Name Then
            Name = Name.Replace("ID#", "")

        End If

        rows = table.Select("Name" & "=" & "'" & Name.Replace("'", "''") & "'")
        Dim notEmpty As Boolean = rows.Length > 0
        If notEmpty Then
            ' Only the first matching row is changed, even when the name is duplicated. index is
            ' the column position, for example 2 for Properties.
            rows(0).Item(index) = Change_Value
        Else
            Exit Sub
        End If


    End Sub

    Private Sub Measure_Module_Data_Transfer(ByVal Name As String, ByVal Type As Integer, ByVal Properties As String)
        Dim table As DataTable = Settings_Measure_Module_DataTable
        Dim origin_name As String = Name
        Dim rows() As DataRow
        Dim Is_ID_Name As Boolean = Name Like "ID[#]*"
        If Is_ID_Name Then
            origin_name = Name.Replace("ID#", "")

        End If

        rows = table.Select("Name" & "=" & "'" & origin_name.Replace("'", "''") & "'")
        Dim notEmpty As Boolean = rows.Length > 0
        If notEmpty Then

        Else
            Exit Sub
        End If


        rows(0).Item(0) = Name
        rows(0).Item(1) = Type
        rows(0).Item(2) = Properties

    End Sub

    Private Function Read_Socket_Tray_Data_From_DB() As DataTable
        Dim table As New DataTable
        Dim db_path = "Data Source=" & Settings_Path & "Settings.db;"
        Dim db_connect As New SQLiteConnection(db_path)
        Try
            ' An open failure is swallowed here; the State check below decides whether to query.
            db_connect.Open()
        Catch ex As Exception
        End Try
        Dim Connected As Boolean = db_connect.State = ConnectionState.Open
        If Connected Then
            Dim Command As String = "SELECT * FROM Socket_Tray"
            Dim DB_Dataset As New DataSet
            Dim sql_adapter As New SQLiteDataAdapter
            sql_adapter.SelectCommand = New SQLiteCommand(Command, db_connect)
            Fill_Or_Dispose(sql_adapter, DB_Dataset, db_connect)
            ' The first table of the filled DataSet becomes the result.
            table = DB_Dataset.Tables(0)
            sql_adapter.SelectCommand.Dispose()
            sql_adapter.Dispose()
            DB_Dataset.Dispose()
        End If
        ' Close and dispose errors are ignored. When the connection never opened, the empty table
        ' created at the start is returned.
        Try
            db_connect.Close()
            db_connect.Dispose()
        Catch ex As Exception
        End Try
        Read_Socket_Tray_Data_From_DB = table
    End Function

    ''' <summary>
    ''' Reads a socket tray row with the same rules as the measure module reader: "ID#" is stripped,
    ''' and only a unique match yields data.
    ''' </summary>
    Private Function Read_Socket_Tray_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim data_array() As String
        Dim isID_Request As Boolean = Name Like "ID[#]*"

        If isID_Request Then
            Name = Name.Replace("ID#", "")
        End If

        Dim rows() As DataRow = table.Select("Name" & "=" & "'" & Name.Replace("'", "''") & "'")
        Dim Is_One_Line As Boolean = rows.Length = 1
        If Is_One_Line Then
            Dim array_length As Integer = rows(0).ItemArray.Length - 1
            ReDim data_array(array_length)
            For n = 0 To array_length
                data_array(n) = rows(0).ItemArray(n).ToString
            Next
        Else
            ReDim data_array(0)
            data_array(0) = "Tag"

        End If

        Read_Socket_Tray_Data_From_DT = data_array
    End Function

    Private Function Read_Socket_Tray_Name_From_DT(ByVal table As DataTable) As String()
        Dim data_array() As String
        ' All rows are returned in table order, with column 0 taken as the tray name.
        Dim rows() As DataRow = table.Select()
        Dim exist As Boolean = rows.Length > 0
        Dim n As Integer
        If exist Then
            ReDim data_array(rows.Length - 1)
            For n = 0 To rows.Length - 1
                data_array(n) = rows(n).ItemArray(0).ToString
            Next
        Else
            ReDim data_array(0)
            data_array(0) = "Tag"
        End If

        Read_Socket_Tray_Name_From_DT = data_array
    End Function

End Class
