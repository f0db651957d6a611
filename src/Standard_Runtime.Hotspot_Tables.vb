' Loads hotspot rows from the SQLite settings database into a DataTable and answers lookups
' against such a table by Pset_ID, hotspot and tool name. Read_Hotspot_Data_From_DB fills the
' table, and the _From_DT readers filter it with DataTable.Select and return string arrays. Every
' reader returns the one-element array {"NoHS"} when nothing qualifies, so callers test for that
' marker rather than for an empty array. Create_Hotspot_DataTable rebuilds the shared
' Hotspot_DataTable field with a typed but empty column layout, replacing any earlier instance.
Imports DevExpress.XtraEditors
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Returns a DataTable with no columns when the connection cannot be opened, because the open
    ''' error is swallowed and only an Open state leads to a query.
    ''' </summary>
    Private Function Read_Hotspot_Data_From_DB() As DataTable
        Dim table As DataTable = New DataTable
        Dim connection_String As String = "" & Settings_Path & ""
        Dim connection As SQLiteConnection = New SQLiteConnection(connection_String)

        Try
            connection.Open()
        Catch ex As Exception
        End Try

        Dim b_Open As Boolean = connection.State = ConnectionState.Open
        If b_Open Then
            Dim query As String = ""
            Dim data_Set As DataSet = New DataSet
            Dim adapter As SQLiteDataAdapter = New SQLiteDataAdapter
            adapter.SelectCommand = New SQLiteCommand(query, connection)
            Fill_Or_Dispose(adapter, data_Set, connection)
            ' Takes the first table the fill produced. The adapter, command and DataSet are
            ' disposed afterwards, while the returned table stays referenced.
            table = data_Set.Tables(0)
            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            data_Set.Dispose()
        End If

        ' Runs whether or not the open succeeded. Errors from closing or disposing are ignored, so
        ' a failure here does not stop the table from being returned.
        Try
            connection.Close()
            connection.Dispose()
        Catch ex As Exception
        End Try
        Return table

    End Function

    Private Function Read_Hotspot_Data_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer, ByVal Hotspot_ID As Integer) As String()
        Dim row() As DataRow
        ' Both IDs are integers, so their values cannot break the filter text. For Pset_ID 3 and
        ' Hotspot_ID 7 the filter reads "Pset_ID=3 AND Hotspot_ID=7".
        row = table.Select("Pset_ID=" & Pset_ID.ToString & " AND Hotspot_ID=" & Hotspot_ID.ToString)

        Dim int As Integer
        Dim Data(0) As String
        ' True only when exactly one row matches. Zero matches and duplicate matches both fall to
        ' the "NoHS" branch.
        Dim b_multi_Row As Boolean = row.Length = 1

        If b_multi_Row Then
            ' Copies every column of the matched row as text, in column order, so a null field
            ' becomes an empty string.
            ReDim Data(row(0).ItemArray.Length - 1)
            For int = 0 To row(0).ItemArray.Length - 1
                Data(int) = row(0).ItemArray(int).ToString
            Next
        Else
            ReDim Data(0)
            Data(0) = "NoHS"
        End If
        Return Data

    End Function
    Private Function Read_Master_Multi_Tool_Hotspot_ID_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer, ByVal Tool_Name As String) As String()
        ' A single quote in the name would end the quoted literal in the Select filter, so each
        ' one is doubled: A'B becomes A''B.
        Dim b_Null_Tool_Name As Boolean = Tool_Name.Contains("'")
        If b_Null_Tool_Name Then
            Tool_Name = Tool_Name.Replace("'", "''")
        End If

        Dim row() As DataRow
        ' The hotspots of the tool, ordered by Hotspot_ID. The layout keeps no master/slave column
        ' (docs/DATA_LAYOUT.md 2.7), so every hotspot of a tool is its own master.
        row = table.Select("Pset_ID=" & Pset_ID.ToString & " AND Hotspot_Tool_Name='" & Tool_Name & "'", "Hotspot_ID")

        Dim int As Integer
        Dim Data(0) As String
        Dim b_multi_Row As Boolean = row.Length > 0

        If b_multi_Row Then
            ReDim Data(row.Length - 1)

            For int = 0 To row.Length - 1
                ' Takes the second column of each row, which in the layout of
                ' Create_Hotspot_DataTable is Hotspot_ID. Because of the sort, rows for IDs 4 and
                ' 2 give {"2","4"}.
                Data(int) = row(int).ItemArray(1).ToString
            Next
        Else
            ReDim Data(0)
            Data(0) = "NoHS"
        End If
        Return Data
    End Function
    Private Function Read_Slave_Multi_Tool_Hotspot_ID_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer, ByVal Tool_Name As String) As String()
        Dim b_Null_Tool_Name As Boolean = Tool_Name.Contains("'")
        If b_Null_Tool_Name Then
            Tool_Name = Tool_Name.Replace("'", "''")
        End If

        Dim row() As DataRow
        ' Uses the same escaping and output as the master reader, but matches the tool name
        ' against the Tool_Master_ID column, so the table passed in must contain that column.
        row = table.Select("Pset_ID=" & Pset_ID.ToString & " AND Tool_Master_ID='" & Tool_Name & "'", "Hotspot_ID")

        Dim int As Integer
        Dim Data(0) As String
        Dim b_multi_Row As Boolean = row.Length > 0

        If b_multi_Row Then
            ReDim Data(row.Length - 1)

            For int = 0 To row.Length - 1
                Data(int) = row(int).ItemArray(1).ToString
            Next
        Else
            ReDim Data(0)
            Data(0) = "NoHS"
        End If
        Return Data
    End Function
    Private Function Read_Hotspot_Size_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer) As String()
        Dim row() As DataRow
        ' Sorted by Hotspot_ID, so the sizes come back in hotspot order for the given Pset.
        row = table.Select("Pset_ID=" & Pset_ID.ToString, "Hotspot_ID")

        Dim int As Integer
        Dim Data(0) As String
        Dim b_multi_Row As Boolean = row.Length > 0

        If b_multi_Row Then
            ReDim Data(row.Length - 1)

            For int = 0 To row.Length - 1
                ' Hotspot_Size is read by name and is stored as text.
                Data(int) = row(int).Item("Hotspot_Size").ToString
            Next
        Else
            ReDim Data(0)
            Data(0) = "NoHS"
        End If
        Return Data
    End Function

    Private Function Read_Hotspot_Tool_Name_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer) As String()
        Dim row() As DataRow = table.Select("Pset_ID=" & Pset_ID.ToString & "")
        Dim sorted_table As DataTable
        Dim View As DataView
        Dim Tool_Name_table As DataTable

        Dim int As Integer
        Dim Data(0) As String

        Dim b_multi_Row As Boolean = row.Length > 0
        If b_multi_Row Then
            ' Clone copies only the schema. The matching rows are then imported so that the
            ' distinct pass sees just this Pset.
            sorted_table = table.Clone

            For int = 0 To row.Length - 1
                sorted_table.ImportRow(row(int))
            Next

            View = sorted_table.DefaultView
            ' Keeps one row per distinct tool name. For example, tool names A, A and B give the
            ' array {"A","B"}.
            Tool_Name_table = View.ToTable(True, New String() {"Hotspot_Tool_Name"})
            ReDim Data(Tool_Name_table.Rows.Count - 1)
            For int = 0 To Tool_Name_table.Rows.Count - 1
                Data(int) = Tool_Name_table.Rows(int)(0).ToString
            Next
        Else
            ReDim Data(0)
            Data(0) = "NoHS"
        End If
        Return Data

    End Function
    Private Sub Create_Hotspot_DataTable()
        ' A rebuild discards the previous table and its rows. Anything still holding the old
        ' instance keeps a disposed object.
        Dim bool_Hotspot_DataTable As Boolean = Hotspot_DataTable IsNot Nothing
        If bool_Hotspot_DataTable Then
            Hotspot_DataTable.Dispose()
        End If
        Hotspot_DataTable = New DataTable
        ' The Hotspot columns of docs/DATA_LAYOUT.md 2.7.
        Hotspot_DataTable.Columns.Add("Pset_ID", GetType(Integer))
        ' Hotspot_ID is the second column, which is the position the multi-tool readers read with
        ' ItemArray(1).
        Hotspot_DataTable.Columns.Add("Hotspot_ID", GetType(Integer))
        Hotspot_DataTable.Columns.Add("Hotspot_Tool_Name", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Size", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Parameter_ID", GetType(Integer))
        Hotspot_DataTable.Columns.Add("Hotspot_Properities", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Position_Value", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Position_Offset_Value", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Start_Color", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_OK_Color", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_NG_Color", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Oval_Type", GetType(Integer))
        Hotspot_DataTable.Columns.Add("Hotspot_Starting_Condition_Properties", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Pset_Check", GetType(Integer))
        Hotspot_DataTable.Columns.Add("Hotspot_Torque_Value_Unit", GetType(Integer))
        Hotspot_DataTable.Columns.Add("Hotspot_Starting_Condition_Output_Properties", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Starting_Condition_All_Signal", GetType(Integer))
        Hotspot_DataTable.Columns.Add("Hotspot_Socket_Tray_Properties", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Socket_Properties", GetType(String))

    End Sub
End Class
