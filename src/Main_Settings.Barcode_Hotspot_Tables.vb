' Reads barcode rules and hotspot settings into string arrays for the settings form. Hotspot rows
' are loaded once from the Hotspot table of the SQLite Settings.db, and the Read_*_From_DT helpers
' then filter that in-memory DataTable by Pset_ID and Hotspot_ID. Barcode lookups work the same
' way on Barcode_DataTable, whose schema Create_Barcode_DataTable builds. When a lookup finds
' nothing usable, most helpers return a one-element array holding Work_Station_Name instead of an
' empty array, so callers must check for that shape.
Imports System.Data.SQLite

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "barcode"
#Region "load setting "
    Private Function Read_Barcode_Data_From_DT(table As DataTable, ID As Integer) As String()
        Dim row() As DataRow
        Dim checker As Boolean
        Dim Line As Integer
        Dim Data() As String
        ' Exactly one matching row is required, so zero rows and duplicate IDs both lead to the
        ' Work_Station_Name fallback. On success every column is returned trimmed, in column
        ' order, so a row of the ten-column barcode schema yields ten strings, with ID at index 0
        ' and Enabled at index 9.
        Row = table.Select("ID=" & ID.ToString)
        checker = Row.Length = 1
        If checker Then
            Line = Row(0).ItemArray.Length - 1
            ReDim Data(Line)
        Else
            ReDim Data(0)
            Data(0) = Work_Station_Name
            Return Data
        End If

        For i = 0 To Line

            Data(i) = Row(0).Item(i).ToString.Trim
        Next


        Return Data
    End Function
    Private Sub Create_Barcode_DataTable()
        Dim CheckTable As Boolean = Barcode_DataTable IsNot Nothing
        If CheckTable Then
            ' Disposing the old table before replacing it discards every row it held, so rules
            ' must be reloaded after each call.
            Barcode_DataTable.Dispose()
        End If
        Barcode_DataTable = New DataTable
        ' Column order matters because Read_Barcode_Data_From_DT returns values by position, so
        ' reordering or inserting columns shifts every index callers read.
        Barcode_DataTable.Columns.Add("ID", GetType(Short))
        Barcode_DataTable.Columns.Add("Type", GetType(String))
        Barcode_DataTable.Columns.Add("Usage", GetType(Short))
        Barcode_DataTable.Columns.Add("Name", GetType(String))
        Barcode_DataTable.Columns.Add("Length", GetType(String))
        Barcode_DataTable.Columns.Add("Character", GetType(String))
        Barcode_DataTable.Columns.Add("Start_Index", GetType(Short))
        Barcode_DataTable.Columns.Add("End_Index", GetType(Short))
        Barcode_DataTable.Columns.Add("Fixed_Text", GetType(String))
        Barcode_DataTable.Columns.Add("Enabled", GetType(Short))

    End Sub
    ''' <summary>
    ''' Each entry joins the rule's ID and trimmed Name with a space, e.g. "3" and " QR " give "3
    ''' QR".
    ''' </summary>
    Private Function Read_Barcode_Name(table As DataTable) As String()
        Dim Data_Column() As String
        Dim Last_index As Integer
        Try
            ' Select with no filter returns every row in table order. An empty table, or any error
            ' such as a missing ID or Name column, yields the Work_Station_Name fallback.
            Dim row() As DataRow = table.Select
            Dim check As Boolean = row.Length > 0
            If check Then
                ReDim Data_Column(row.Length - 1)
                Last_index = row.Length - 1
                For i = 0 To Last_index

                    Data_Column(i) = row(i).Item("ID").ToString & " " & _
                        row(i).Item("Name").ToString.Trim
                Next
            Else
                ReDim Data_Column(0)
                Data_Column(0) = Work_Station_Name
            End If
        Catch ex As Exception
            ReDim Data_Column(0)
            Data_Column(0) = Work_Station_Name
        End Try

        Return Data_Column
    End Function
#End Region


#End Region 'barcode
#Region "hot spot"
    Private Function Read_Hotspot_Data_From_DB() As DataTable
        Dim hotspot As DataTable
        Dim cn As SQLiteConnection
        Dim da As SQLiteDataAdapter
        Dim ds As DataSet
        Dim oledb_state As Boolean

        Dim sql_cmd As String
        Dim Location_DB As String

        hotspot = New DataTable
        ' Settings_Path is concatenated directly, so it must end with a path separator for the
        ' file name to resolve.
        Location_DB = "Data Source=" & Settings_Path & "Settings.db"
        cn = New SQLiteConnection(Location_DB)

        ' An open failure is swallowed. The state check below then skips the query, and an empty
        ' DataTable with no columns is returned.
        Try
            cn.Open()
        Catch ex As Exception

        End Try

        oledb_state = cn.State = ConnectionState.Open
        Try
        If oledb_state Then
            sql_cmd = "Select * from Hotspot"
            ds = New DataSet
            da = New SQLiteDataAdapter
            da.SelectCommand = New SQLiteCommand(sql_cmd, cn)
            ' Fill puts the query result into the DataSet's first table. The Finally block closes
            ' the connection whether or not the query succeeds.
            da.Fill(ds)
            hotspot = ds.Tables(0)
            da.SelectCommand.Dispose()
            da.Dispose()
            ds.Dispose()
        End If

        Finally
        Try
            cn.Close()
            cn.Dispose()
        Catch ex1 As Exception

        End Try
        End Try

        Return hotspot
    End Function
    Private Function Read_Hotspot_Data_From_DT(table As DataTable, Pset_ID As Integer, Hotspot_ID As Integer) As String()
        Dim row() As DataRow
        Dim checker As Boolean
        Dim Line As Integer
        Dim Index() As String
        ' This uses the same exactly-one rule as the barcode lookup, keyed on the pair. For
        ' example, Pset_ID 2 and Hotspot_ID 5 build the filter "Pset_ID = 2 AND Hotspot_ID = 5".
        Row = table.Select("Pset_ID = " & Pset_ID.ToString & " AND Hotspot_ID = " & Hotspot_ID.ToString)
        checker = Row.Length = 1
        If checker Then
            Line = Row(0).ItemArray.Length - 1
            ReDim Index(Line)
        Else
            ReDim Index(0)
            Index(0) = Work_Station_Name
            Return Index
        End If

        For i = 0 To Line

            Index(i) = Row(0).Item(i).ToString.Trim
        Next


        Return Index
    End Function
    Private Function Read_Hotspot_Size_From_DT(table As DataTable, Pset_ID As Integer) As String()
        Dim row() As DataRow
        Dim Index() As String
        Dim Line As Integer

        Row = table.Select("Pset_ID = " & Pset_ID.ToString)

        Dim checker = Row.Length > 0
        If checker Then
            ReDim Index(Row.Length - 1)
        Else
            ReDim Index(0)
            Index(0) = Work_Station_Name
            Return Index
        End If
        Line = Row.Length - 1
        For i = 0 To Line

            ' One Size is returned per hotspot row of the set, in the order the rows appear in the
            ' table.
            Index(i) = Row(i).Item("Size").ToString.Trim
        Next


        Return Index
    End Function
    Private Function Read_Hotspot_Data_Length(table As DataTable, Pset_ID As Integer) As Integer
        Dim row() As DataRow = table.Select("Pset_ID = " & Pset_ID.ToString)
        ' Returns 0 when the set has no rows, whereas the array readers return a one-element
        ' fallback, so this count and their lengths can differ.
        Return row.Length
    End Function
    Private Function Read_Hotspot_Tool_Name_From_DT(table As DataTable, Pset_ID As Integer) As String()
        Dim row() As DataRow
        Dim checker As Boolean
        Dim name As String()
        Dim Name_Table As DataTable

        Dim Line As Integer
        Row = table.Select("Pset_ID = " & Pset_ID.ToString & " AND Hotspot_Name <> ''")

        checker = Row.Length > 0
        If checker Then
            ' Matched rows are copied into a clone with the same schema so that ToTable(True, ...)
            ' can drop duplicate names; for example, names A, A, B give {A, B}. Duplicates are
            ' removed before trimming, so "A" and "A " stay as two entries.
            Dim Matched_Rows_Table As DataTable = table.Clone
            For i = 0 To row.Length - 1
                Matched_Rows_Table.ImportRow(row(i))
            Next
            Dim Matched_Rows_View As DataView = Matched_Rows_Table.DefaultView
            Dim ColNames() As String = {"Hotspot_Name"}
            Name_Table = Matched_Rows_View.ToTable(True, ColNames)
        Else
            name = New String() {Work_Station_Name}
            Return name
        End If
        Line = Name_Table.Rows.Count - 1
        ReDim name(Line)
        For i = 0 To Line

            name(i) = Name_Table.Rows(i).Item(0).ToString.Trim
        Next
        Return name
    End Function


#End Region

End Class
