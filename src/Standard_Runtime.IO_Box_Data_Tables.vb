' Loads settings from a SQLite database and turns DataTable rows into string arrays for the
' runtime form. Two methods each open a connection, read a whole table (IO_Box or Protocol) and
' close it again. Two others build empty in-memory schemas for card readers and IO boxes. The
' lookup methods then pick a row by Name, or list every name, and copy each column as text, so
' callers index the results by column position. A failed open or an unmatched name gives a
' fallback value instead of an exception.
Imports System.Security.Cryptography
Imports TELVIRIX_Logger
Imports HslCommunication
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraCharts
Imports System.Data.SQLite
Imports DevExpress.XtraEditors.ButtonsPanelControl

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Folder prefix for the database file. It is joined to Settings_DB with no separator added, so
    ''' one of the two must supply it.
    ''' </summary>
    Dim Settings_Path As String

    'Card Reader
    Dim Card_Reader_DataTable As DataTable

    'IO_Box
    Dim IO_Box_DataTable As DataTable
    ''' <summary>
    ''' Returns every column of the one row whose Name matches, as text in column order. With the
    ''' card reader schema that is eleven entries, with Name at index 0 and HF_Message at index 10.
    ''' </summary>
    Private Function Read_Card_Reader_Data_From_DT(table As DataTable, Name As String) As String()

        ' Apostrophes are removed so the name cannot end the filter literal early. A stored name
        ' that itself contains one, such as "A'1", is looked up as "A1" and then finds no row.
        If Name.Contains("'") Then Name = Name.Replace("'", "")

        Dim DT_Array As DataRow() = table.Select($"[Name] = '{Name}'")

        ' Only exactly one match counts. Zero matches and duplicate names both return a single
        ' empty entry, which Initial reads as no card reader.
        Dim mode As Boolean = (DT_Array.Length = 1)

        Dim Result_String_Array() As String
        Dim Result_Array As Integer
        If mode Then
            Result_Array = DT_Array(0).ItemArray.Length - 1
            Array.Resize(Result_String_Array, DT_Array(0).ItemArray.Length - 1 + 1)

            For i As Integer = 0 To Result_Array
                Result_String_Array(i) = DT_Array(0).ItemArray(i).ToString()
            Next
        Else
            ' Debug.Print writes only in debug builds, so a failed lookup is silent in release.
            Debug.Print($"Table Name : {table.TableName}")
            Array.Resize(Result_String_Array, 1)
            Result_String_Array(0) = ""
        End If

        Return Result_String_Array
    End Function
    ''' <summary>
    ''' Only the schema is built here, and rows are added elsewhere. Any earlier table is disposed
    ''' and replaced, so a reference still held to it no longer points at the field's table.
    ''' </summary>
    Private Sub Create_Card_Reader_DataTable()
        Dim mode As Boolean = Card_Reader_DataTable IsNot Nothing
        If mode Then
            Card_Reader_DataTable.Dispose()
        End If
        Card_Reader_DataTable = New DataTable

        ' The Card_Reader columns of docs/DATA_LAYOUT.md 2.4. Their order sets the index order of
        ' the array returned by Read_Card_Reader_Data_From_DT.
        Card_Reader_DataTable.Columns.Add("Name", GetType(String))
        Card_Reader_DataTable.Columns.Add("ID", GetType(String))
        Card_Reader_DataTable.Columns.Add("Company_Name", GetType(String))
        Card_Reader_DataTable.Columns.Add("Type_Value", GetType(String))
        Card_Reader_DataTable.Columns.Add("Port_Name", GetType(String))
        Card_Reader_DataTable.Columns.Add("Barcode_Format", GetType(String))
        Card_Reader_DataTable.Columns.Add("Barcode_Encryption", GetType(String))
        Card_Reader_DataTable.Columns.Add("Barcode_Message", GetType(String))
        Card_Reader_DataTable.Columns.Add("HF_Format", GetType(String))
        Card_Reader_DataTable.Columns.Add("HF_Encryption", GetType(String))
        Card_Reader_DataTable.Columns.Add("HF_Message", GetType(String))
    End Sub
    ''' <summary>
    ''' Opens the settings database, reads all of IO_Box, and closes the connection whether or not
    ''' the query ran. If the open fails, the error is logged and an empty table with no columns is
    ''' returned.
    ''' </summary>
    Private Function Read_IO_Box_Data_From_DB() As DataTable

        Dim dt As DataTable = New DataTable

        Dim conn As SQLiteConnection = New SQLiteConnection($"Data Source={Settings_Path}{Settings_DB}")

        Try
            conn.Open()
        Catch ex As Exception
            Logger.Error(ex.ToString)
        End Try

        Dim mode As Boolean = conn.State = ConnectionState.Open
        If mode Then
            Dim Read_Protocol_Character_SQl As String = $"SELECT * FROM IO_Box"

            Dim data As DataSet = New DataSet()
            Dim Data_Adapter As SQLiteDataAdapter = New SQLiteDataAdapter

            Data_Adapter.SelectCommand = New SQLiteCommand(Read_Protocol_Character_SQl, conn)
            Fill_Or_Dispose(Data_Adapter, data, conn)
            dt = data.Tables(0)

            Data_Adapter.SelectCommand.Dispose()
            Data_Adapter.Dispose()
            data.Dispose()
        End If

        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            Logger.Error(ex.ToString)
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Same lookup as Read_Card_Reader_Data_From_DT, but the fallback entry is the text "Nothing",
    ''' not an empty string, so callers of the two methods must test for different markers.
    ''' </summary>
    Private Function Read_IO_Box_Data_From_DT(table As DataTable, Name As String) As String()

        If Name.Contains("'") Then Name = Name.Replace("'", "")

        Dim DT_Array As DataRow() = table.Select($"[Name] = '{Name}'")

        Dim mode As Boolean = (DT_Array.Length = 1)
        Dim Result_String_Array() As String
        Dim Result_Array_Length As Integer
        If mode Then
            Array.Resize(Result_String_Array, DT_Array(0).ItemArray.Length - 1 + 1)
            Result_Array_Length = DT_Array(0).ItemArray.Length - 1

            For i As Integer = 0 To Result_Array_Length
                Result_String_Array(i) = DT_Array(0).ItemArray(i).ToString
            Next
        Else
            Debug.Print($"Table Name : {table.TableName}")
            Array.Resize(Result_String_Array, 1)
            Result_String_Array(0) = "Nothing"
        End If

        Return Result_String_Array

    End Function
    ''' <summary>
    ''' Lists column 0 of every row in table order. With the IO_Box schema this is Name, so three
    ''' boxes give a three-entry array of names.
    ''' </summary>
    Private Function Read_IO_Box_Name_From_DT(table As DataTable) As String()

        Dim data_array = table.Select()

        Dim Result_String_Array() As String
        Dim mode As Boolean = data_array.Length > 0
        If mode Then
            ReDim Result_String_Array(data_array.Length - 1)
            Dim max_count As Integer = data_array.Length - 1

            For i As Integer = 0 To max_count
                Result_String_Array(i) = data_array(i).ItemArray(0).ToString
            Next
        Else
            ' An empty table gives a single empty entry, which Initial reads as no IO box.
            ReDim Result_String_Array(0)
            Result_String_Array(0) = ""
        End If

        Return Result_String_Array

    End Function
    ''' <summary>
    ''' Reads Module_Type from the first row only, so if the table holds several boxes their other
    ''' types are ignored. An empty table gives 0.
    ''' </summary>
    Private Function Read_IO_Box_Type_From_DT(table As DataTable) As Integer
        Dim data_array = table.Select()
        Dim result As Integer = 0
        Dim mode As Boolean = data_array.Length > 0
        If mode Then
            'Data Type이 숫자라서 그냥 변환
            result = CInt(data_array(0).ItemArray(2).ToString)
        End If

        Return result
    End Function
    ''' <summary>
    ''' Only the schema is built. Unlike the card reader table, three columns are typed Integer, so
    ''' rows need numeric values there, though the lookup methods still return them as text.
    ''' </summary>
    Private Sub Create_IO_Box_DataTable()

        Dim mode As Boolean = IO_Box_DataTable IsNot Nothing
        If mode Then
            IO_Box_DataTable.Dispose()
        End If
        IO_Box_DataTable = New DataTable

        ' The IO_Box columns of docs/DATA_LAYOUT.md 2.4: Read_IO_Box_Data_From_DT returns seven
        ' strings, and index 2 is Module_Type, which Read_IO_Box_Type_From_DT reads.
        IO_Box_DataTable.Columns.Add("Name", GetType(String))
        IO_Box_DataTable.Columns.Add("Input_Delay", GetType(Integer))
        IO_Box_DataTable.Columns.Add("Module_Type", GetType(Integer))
        IO_Box_DataTable.Columns.Add("IP_Address", GetType(String))
        IO_Box_DataTable.Columns.Add("Port_No", GetType(String))
        IO_Box_DataTable.Columns.Add("Input_Type", GetType(Integer))
        IO_Box_DataTable.Columns.Add("UART_Port", GetType(String))

    End Sub
    ''' <summary>
    ''' The Protocol columns of docs/DATA_LAYOUT.md 2.4, with Name first.
    ''' </summary>
    Private Function Read_Protocol_Module_Data_From_DB() As DataTable

        ' Follows the same open, read-all, close pattern as Read_IO_Box_Data_From_DB, against the
        ' Protocol table. A failed open again yields an empty table with no columns.
        Dim dt As DataTable = New DataTable

        Dim conn As SQLiteConnection = New SQLiteConnection($"Data Source={Settings_Path}{Settings_DB}")

        Try
            conn.Open()
        Catch ex As Exception
            Logger.Error(ex.ToString)
        End Try

        Dim mode As Boolean = conn.State = ConnectionState.Open
        If mode Then
            ' All Protocol

            '전문 Layout을 읽어온다!
            Dim Read_Protocol_Character_SQl As String = "SELECT * FROM Protocol"

            Dim dset As DataSet = New DataSet
            Dim adapt As SQLiteDataAdapter = New SQLiteDataAdapter

            adapt.SelectCommand = New SQLiteCommand(Read_Protocol_Character_SQl, conn)
            Fill_Or_Dispose(adapt, dset, conn)

            dt = dset.Tables(0)
            adapt.SelectCommand.Dispose()
            adapt.Dispose()

            dset.Dispose()
        End If

        ' Closing runs on both paths, including after a failed open, and an error here is only
        ' logged, so the method still returns dt.
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            Logger.Error(ex.ToString)
        End Try

        Return dt

    End Function
End Class
