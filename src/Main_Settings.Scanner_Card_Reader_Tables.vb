' Keeps the settings form's in-memory device tables in step with edits, and loads card reader
' records from the SQLite settings database. Barcode scanner rows are added, deleted, renamed and
' overwritten by their name, which sits in the first column. A rename is carried into the Pset and
' Station tables, which point to a scanner by name. Card reader records are read from the database
' into a DataTable and looked up by name. Each lookup escapes backslashes and doubles single
' quotes before putting the name into a DataTable.Select filter.
Imports System.Data.SQLite

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "Station"
#Region "Barcode Scanner"
    Private Sub Add_Barcode_Scanner_Data_Transfer(Name As String, Type As Integer, Port As String, BaudRate As String, Parity As String,
                                                  DataBits As String, StopBits As String, NewLine As String, Ethernet_IP As String,
                                                  Ethernet_Port As Integer, Properties As String)
        ' The arguments must follow the table's column order, because Rows.Add fills the columns
        ' by position.
        Settings_Barcode_Scanner_DataTable.Rows.Add(Name, Type, Port, BaudRate, Parity, DataBits, StopBits, NewLine, Ethernet_IP, Ethernet_Port, Properties)
    End Sub

    Private Sub Delete_Barcode_Scanner_Data(table As DataTable, Name As String)
        Dim contains_backslash As Boolean = Name.Contains("\")
        If contains_backslash Then
            Name = Name.Replace("\", "\\")
        End If
        ' A row is removed only when exactly one row matches, so a missing name or a duplicated
        ' name leaves the table unchanged.
        Dim row_search As DataRow() = table.Select("[" & table.Columns(0).ColumnName & "] = '" & Name.Replace("'", "''") & "'")
        Dim done As Boolean = row_search.Length = 1
        If done Then
            table.Rows.Remove(row_search(0))
        End If
    End Sub
    Private Sub Barcode_Scanner_Name_Change(Old_Name As String, Name As String)
        Dim Table As DataTable = Settings_Barcode_Scanner_DataTable
        Dim contains_backslash As Boolean = Old_Name.Contains("\")
        If contains_backslash Then
            Old_Name = Old_Name.Replace("\", "\\")
        End If
        Dim Find_row As DataRow() = Table.Select("[" & Table.Columns(0).ColumnName & "] = '" & Old_Name.Replace("'", "''") & "'")

        Dim done As Boolean = Find_row.Length = 1
        If done Then
            ' Only the first column is rewritten, and only when the old name matches exactly one
            ' row.
            Find_row(0).Item(0) = Name
        End If
    End Sub
    Private Sub Pset_Barcode_Scanner_Name_Change(Old_Name As String, Name As String)
        Dim Table As DataTable = Settings_Pset_DataTable
        Dim contains_backslash As Boolean = Old_Name.Contains("\")
        If contains_backslash Then
            Old_Name = Old_Name.Replace("\", "\\")
        End If
        ' Column 4 holds the scanner name here, and every matching row is renamed, because many
        ' Pset rows can use the same scanner.
        Dim Find_row As DataRow() = Table.Select("[" & Table.Columns(4).ColumnName & "] = '" & Old_Name.Replace("'", "''") & "'")
        Dim rowfound As Boolean = Find_row.Length > 0
        If rowfound Then
            For Pos As Integer = 0 To Find_row.Length - 1
                Find_row(Pos).Item(4) = Name
            Next
        End If
    End Sub
    Private Sub Station_Barcode_Scanner_Name_Change(Old_Name As String, Name As String)
        Dim Table As DataTable = Settings_Station_DataTable
        Dim contains_backslash As Boolean = Old_Name.Contains("\")
        If contains_backslash Then
            Old_Name = Old_Name.Replace("\", "\\")
        End If
        ' Column 3 holds the scanner name in the Station table, and each matching row is renamed.
        Dim Find_row As DataRow() = Table.Select("[" & Table.Columns(3).ColumnName & "] = '" & Old_Name.Replace("'", "''") & "'")
        Dim rowfound As Boolean = Find_row.Length > 0
        If rowfound Then
            For Pos As Integer = 0 To Find_row.Length - 1
                Find_row(Pos).Item(3) = Name
            Next
        End If
    End Sub
    Private Sub Barcode_Scanner_Single_Data_Transfer(index As Integer, Change_Value As String, Name As String)
        Dim Table As DataTable = Settings_Barcode_Scanner_DataTable
        Dim contains_backslash As Boolean = Name.Contains("\")
        If contains_backslash Then
            Name = Name.Replace("\", "\\")
        End If
        Dim Find_row As DataRow() = Table.Select("""" & Name & """")
        Dim rowfound As Boolean = Find_row.Length > 0
        If rowfound Then
            ' index must be a valid column index of the scanner table, and only the first row in
            ' the result is changed.
            Find_row(0).Item(index) = Change_Value
        End If
    End Sub
    Private Sub Barcode_Scanner_Data_Transfer(Name As String, Type As Integer, Port As String, BaudRate As String, Parity As String,
                                               DataBits As String, StopBits As String, NewLine As String, Ethernet_IP As String,
                                               Ethernet_Port As String, Properties As String)
        Dim Table As DataTable = Settings_Barcode_Scanner_DataTable
        ' The escaped copy is kept apart so the name written back into column 0 below is not
        ' escaped.
        Dim Search_Name As String = Name

        Dim contains_backslash As Boolean = Search_Name.Contains("\")
        If contains_backslash Then
            Search_Name = Search_Name.Replace("\", "\\")
        End If

        Dim Find_row As DataRow() = Table.Select("""" & Search_Name & """")


        Dim rowfound As Boolean = Find_row.Length > 0

        If Not rowfound Then
            ' If no row is found, nothing is written, so this method can't create a new scanner
            ' entry; Add_Barcode_Scanner_Data_Transfer does that.
            Exit Sub
        End If

        ' The eleven fields are written in the same order as the columns filled by
        ' Add_Barcode_Scanner_Data_Transfer.
        Find_row(0).Item(0) = Name
        Find_row(0).Item(1) = Type
        Find_row(0).Item(2) = Port
        Find_row(0).Item(3) = BaudRate
        Find_row(0).Item(4) = Parity
        Find_row(0).Item(5) = DataBits
        Find_row(0).Item(6) = StopBits
        Find_row(0).Item(7) = NewLine
        Find_row(0).Item(8) = Ethernet_IP
        Find_row(0).Item(9) = Ethernet_Port
        Find_row(0).Item(10) = Properties

    End Sub
#End Region
#End Region

#Region "Card Reader"
    Private Function Read_Card_Reader_Data_From_DB() As DataTable
        Dim result As DataTable = New DataTable
        ' Settings_Path is joined to the file name directly, so it has to end with a path
        ' separator.
        Dim TELVIRIX_Connection_String As String = "Data Source = " & Settings_Path & "Settings.db"
        Dim SQLConnect As New SQLiteConnection(TELVIRIX_Connection_String)                                       'Connection to the database
        Dim SQL As String
        SQL = "SELECT * FROM Card_Reader"
        Dim ds As New DataSet
        Dim dp As SQLiteDataAdapter

        ' Any failure in opening or filling is swallowed, and the caller then gets the empty table
        ' created above instead of an exception.
        Try
            SQLConnect.Open()
            dp = New SQLiteDataAdapter
            dp = New SQLiteDataAdapter(SQL, SQLConnect)
            dp.Fill(ds)
            result = ds.Tables(0)
        Catch ex As Exception
        Finally
            If dp IsNot Nothing Then dp.Dispose()
        End Try

        ' Closing is guarded on its own, so an error on close can't stop the method from returning
        ' its result.
        Try
            SQLConnect.Close()
        Catch ex As Exception
        End Try

        ds.Dispose()
        Return result
    End Function
    Private Function Read_Card_Reader_Data_From_DT(table As DataTable, Name As String) As String()
        Dim result As String()
        Dim contains_backslash As Boolean = Name.Contains("\")
        If contains_backslash Then
            Name = Name.Replace("\", "\\")
        End If
        ' This filter uses the column called Name, not the first column by index as the scanner
        ' lookups do.
        Dim row_search As DataRow() = table.Select("Name = '" & Name.Replace("'", "''") & "'")
        Dim done As Boolean = row_search.Length = 1

        If Not done Then
            Dim res(0) As String
            res(0) = "Failed"
            ' A one-element array holding "Failed" marks a missing or duplicated name, so callers
            ' must test for it before reading fields by index.
            Return res
        End If

        Dim count As Integer
        Dim last_index As Integer = row_search(0).ItemArray.Length - 1
        Dim temp(last_index) As String
        result = temp
        ' Each field is copied as text in column order, and a null field becomes an empty string.
        ' For example, with 11 columns last_index is 10 and the array gets 11 entries.
        Do Until count > last_index
            result(count) = row_search(0).ItemArray(count).ToString
            count += 1
        Loop

        Return result
    End Function
    Private Sub Create_Card_Reader_DataTable()
        Dim Table_Not_Created As Boolean = Card_Reader_DataTable Is Nothing
        If Table_Not_Created Then
            Card_Reader_DataTable = New DataTable
        End If
        ' Columns are added even when the table already exists, so a second call on the same table
        ' fails with a duplicate column name; this must run once per table.
        Card_Reader_DataTable.Columns.Add("Name", GetType(String))
        Card_Reader_DataTable.Columns.Add("ID", GetType(String))
        ' The third field holds the port name, as every writer and reader of the row takes it
        ' (docs/DATA_LAYOUT.md 2.4).
        Card_Reader_DataTable.Columns.Add("Company_Name", GetType(String))
        ' This column order sets the field indexes of the array that Read_Card_Reader_Data_From_DT
        ' returns.
        Card_Reader_DataTable.Columns.Add("Type_Value", GetType(String))
        Card_Reader_DataTable.Columns.Add("Port_Name", GetType(String))
        Card_Reader_DataTable.Columns.Add("Barcode_Format", GetType(String))
        Card_Reader_DataTable.Columns.Add("Barcode_Encryption", GetType(String))
        Card_Reader_DataTable.Columns.Add("Barcode_Message", GetType(String))
        Card_Reader_DataTable.Columns.Add("HF_Format", GetType(String))
        Card_Reader_DataTable.Columns.Add("HF_Encryption", GetType(String))
        Card_Reader_DataTable.Columns.Add("HF_Message", GetType(String))
    End Sub
#End Region

End Class
