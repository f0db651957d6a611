' Builds and reads the lookup tables the runtime form uses for IO boxes, protocol modules and
' position modules. Two methods load the Protocol and Position_Module tables from Settings.db
' under Settings_Path into DataTables. The _From_DT methods then query those in-memory tables by
' name or type and return string arrays or a number. The Create_ methods rebuild the shared
' IO_Box_DataTable and Protocol_Module_DataTable fields, closing any previous instance first. Each
' lookup that returns a string array falls back to a one-element "---" array when nothing suitable
' matches, so callers always get at least one entry.
Imports System.Data.SQLite
Imports DevExpress.XtraEditors

Partial Public Class Multi_Runtime
    Inherits XtraForm

    Private Function Read_IO_Box_Name_From_DT(ByVal table As DataTable) As String()
        ' The IO boxes of the device list (Device_Type 3, docs/DATA_LAYOUT.md 2.4).
        Dim Row_IO_Box() As DataRow = table.Select("Device_Type = 3")
        ' With no matching rows this declares an array with upper bound -1, which is empty, so the
        ' zero-row case below returns a placeholder instead.
        Dim Name_Item_IO_Box(Row_IO_Box.Length - 1) As String

        For i As Integer = 0 To Row_IO_Box.Length - 1
            Name_Item_IO_Box(i) = Row_IO_Box(i).Item("Device_Name").ToString.Trim
        Next

        If Row_IO_Box.Length = 0 Then
            Dim temp(0) As String
            temp(0) = "---"
            Return temp
        End If
        Return Name_Item_IO_Box
    End Function

    Private Function Read_IO_Box_Type_From_DT(ByVal table As DataTable) As Integer
        Dim io_type As Integer
        Dim Row_IO_Box() As DataRow = table.Select()

        If Row_IO_Box.Length > 0 Then
            ' Takes the third field of the first row in Select's order. For example, a first row
            ' of ("Box1", "Main", "2") gives 2, and an empty table gives 0. CInt throws if that
            ' field is not numeric.
            io_type = CInt(Row_IO_Box(0).ItemArray(2).ToString)
        Else
            io_type = 0
        End If

        Return io_type
    End Function

    Private Sub Create_IO_Box_DataTable()
        ' The field is replaced, so any previous table is passed to CloseDataTable before the new
        ' schema is built.
        If IO_Box_DataTable IsNot Nothing Then
            Call CloseDataTable(IO_Box_DataTable)
        End If
        IO_Box_DataTable = New DataTable
        IO_Box_DataTable.Columns.Add("Name", GetType(String))
        IO_Box_DataTable.Columns.Add("Type", GetType(Integer))
        IO_Box_DataTable.Columns.Add("Enable", GetType(Int16))
        IO_Box_DataTable.Columns.Add("IP", GetType(String))
        IO_Box_DataTable.Columns.Add("Port", GetType(String))
        IO_Box_DataTable.Columns.Add("Index", GetType(Int16))
    End Sub

    Private Function Read_Protocol_Module_Data_From_DB() As DataTable
        Dim Result As DataTable = New DataTable
        Dim cnn As SQLiteConnection
        Dim db_path As String = "Data Source=" & Settings_Path & "\Settings.db;"
        Dim sql As String
        Dim dataadapter As SQLiteDataAdapter
        Dim ds As DataSet
        Dim open As Boolean

        cnn = New SQLiteConnection(db_path)
        ' Open failures are swallowed, and the state check below decides whether to query. If the
        ' connection is not open, the empty table created above is returned.
        Try
            Call OpenConnection(cnn)
        Catch ex As Exception
        End Try
        open = cnn.State = ConnectionState.Open
        If open Then
            ' Only the Name column is loaded, so a table filled here gives one-field results from
            ' the name lookup below.
            sql = "SELECT Name FROM Protocol"

            ds = New DataSet()
            dataadapter = New SQLiteDataAdapter()
            dataadapter.SelectCommand = New SQLiteCommand(sql, cnn)
            Fill_Or_Dispose(dataadapter, ds, cnn)

            Result = ds.Tables(0)

            dataadapter.SelectCommand.Dispose()
            dataadapter.Dispose()
            ds.Dispose()
        End If

        ' Closing and disposing run even when opening failed, and any error there is ignored.
        Try
            Call CloseConnection(cnn)
            cnn.Dispose()
        Catch ex As Exception
        End Try

        Return Result
    End Function

    Private Function Read_Protocol_Module_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Row_Module() As DataRow
        Dim Item_Module() As String
        Dim change As Boolean

        ' Single quotes are doubled so the name stays inside the quoted filter literal. For
        ' example, Bob's becomes Bob''s and matches the stored Bob's.
        If Name.Contains("'") Then
            Name = Replace(Name, "'", "''")
        End If

        ' LIKE without wildcards behaves as an equality test, but a * or % inside Name still acts
        ' as a wildcard.
        Row_Module = table.Select("Name LIKE '" & Name & "'")

        ' Only a single match counts, and zero or several matches fall through to the "---"
        ' result. DBNull fields become empty strings.
        If Row_Module.Length = 1 Then
            ReDim Item_Module(Row_Module(0).ItemArray.Length - 1)

            For i As Integer = 0 To Item_Module.Length - 1
                Item_Module(i) = Row_Module(0).ItemArray(i).ToString
            Next

            change = True
        End If

        If change Then
            Return Item_Module
        Else
            Dim item_err(0) As String
            item_err(0) = "---"
            Return item_err
        End If

    End Function

    Private Sub Create_Protocol_Module_DataTable()
        If Protocol_Module_DataTable IsNot Nothing Then
            Call CloseDataTable(Protocol_Module_DataTable)
        End If
        Protocol_Module_DataTable = New DataTable
        Protocol_Module_DataTable.Columns.Add("Name", GetType(String))
        Protocol_Module_DataTable.Columns.Add("Item_Type", GetType(String))
        Protocol_Module_DataTable.Columns.Add("Value", GetType(String))
        Protocol_Module_DataTable.Columns.Add("Min_Value", GetType(String))
        Protocol_Module_DataTable.Columns.Add("Max_Value", GetType(String))
    End Sub

    Private Function Read_Position_Module_Data_From_DB() As DataTable
        Dim Result As DataTable = New DataTable
        Dim cnn As SQLiteConnection
        Dim db_path As String = "Data Source=" & Settings_Path & "\Settings.db;"
        Dim sql As String
        Dim dataadapter As SQLiteDataAdapter
        Dim ds As DataSet
        Dim open As Boolean

        cnn = New SQLiteConnection(db_path)
        Try
            Call OpenConnection(cnn)
        Catch ex As Exception

        End Try
        open = cnn.State = ConnectionState.Open
        If open Then
            sql = "SELECT * FROM Position_Module"

            ds = New DataSet()
            dataadapter = New SQLiteDataAdapter()
            dataadapter.SelectCommand = New SQLiteCommand(sql, cnn)
            Fill_Or_Dispose(dataadapter, ds, cnn)

            Result = ds.Tables(0)

            dataadapter.SelectCommand.Dispose()
            dataadapter.Dispose()
            ds.Dispose()
        End If

        Try
            Call CloseConnection(cnn)
            cnn.Dispose()
        Catch ex As Exception

        End Try

        Return Result
    End Function

    Private Function Read_Position_Module_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Row_Module() As DataRow
        Dim Item_Module() As String
        Dim change As Boolean

        If Name.Contains("'") Then
            Name = Replace(Name, "'", "''")
        End If

        ' Unlike the protocol lookup, the name and each returned value are trimmed, so stray
        ' spaces do not affect matching or output.
        Row_Module = table.Select("Name LIKE '" & Name.Trim & "'")

        If Row_Module.Length = 1 Then
            ReDim Item_Module(Row_Module(0).ItemArray.Length - 1)

            For i As Integer = 0 To Item_Module.Length - 1
                Item_Module(i) = Row_Module(0).ItemArray(i).ToString.Trim
            Next

            change = True
        End If

        If change Then
            Return Item_Module
        Else
            Dim item_err(0) As String
            item_err(0) = "---"
            Return item_err
        End If

    End Function


    Private Function Read_Position_Module_Name_From_DT(ByVal table As DataTable) As String()
        ' The % wildcard keeps rows whose Name starts with Save_Position, such as Save_Position_1.
        Dim Row_Position() As DataRow = table.Select("Name LIKE 'Save_Position%'")
        Dim Name_Item_IO_Box(Row_Position.Length - 1) As String

        For i As Integer = 0 To Row_Position.Length - 1
            ' The lower-case "name" still finds the Name column because DataTable column lookup
            ' ignores case when no other column differs only in case.
            Name_Item_IO_Box(i) = Row_Position(i).Item("name").ToString.Trim
        Next

        If Row_Position.Length = 0 Then
            Dim temp(0) As String
            temp(0) = "---"
            Return temp
        End If
        Return Name_Item_IO_Box
    End Function

End Class
