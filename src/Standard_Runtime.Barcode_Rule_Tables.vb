' Builds the in-memory tables for presets and barcode rules and reads barcode-rule and job data
' for the form. The two Create methods replace the shared fields Pset_DataTable and
' Barcode_DataTable with new tables that have columns but no rows, and dispose the old ones first.
' Read_Barcode_Data_From_DB loads the whole Barcode_Rule table from the SQLite settings file.
' Read_Barcode_Data_From_DT turns one keyed row into strings. Read_Job_ID_From_DT collects the
' Job_IDs whose barcode-selection prefix matches a number.
Imports DevExpress.XtraEditors
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' The previous table is disposed before the field is replaced, so any reference kept from an
    ''' earlier call points at a disposed table. The order in which columns are added fixes the
    ''' order of each row's ItemArray.
    ''' </summary>
    Private Sub Create_Pset_DataTable()
        Dim table_Exists As Boolean

        table_Exists = Pset_DataTable IsNot Nothing
        If table_Exists Then
            Pset_DataTable.Dispose()
        End If
        Pset_DataTable = New DataTable

        ' The Pset columns of docs/DATA_LAYOUT.md 2.6.
        Pset_DataTable.Columns.Add("Pset_ID", GetType(Integer))
        Pset_DataTable.Columns.Add("Pset_Name", GetType(String))
        Pset_DataTable.Columns.Add("Pset_Type", GetType(Integer))
        Pset_DataTable.Columns.Add("Object_Finder", GetType(String))
        Pset_DataTable.Columns.Add("Handling_Device", GetType(String))
        Pset_DataTable.Columns.Add("Model_Count", GetType(Integer))
        Pset_DataTable.Columns.Add("Turn_On_Off_Device_Name", GetType(String))
        Pset_DataTable.Columns.Add("Camera_Device_Name", GetType(String))
        Pset_DataTable.Columns.Add("PLC_Reg", GetType(Integer))
        Pset_DataTable.Columns.Add("PLC_Must", GetType(Integer))
        Pset_DataTable.Columns.Add("Default_Model_Name", GetType(String))
        Pset_DataTable.Columns.Add("Measure_Device_Name", GetType(String))
        Pset_DataTable.Columns.Add("PLC_Dev", GetType(String))
        Pset_DataTable.Columns.Add("PLC_Add", GetType(String))
        Pset_DataTable.Columns.Add("PSet_Document_Guid", GetType(String))
        Pset_DataTable.Columns.Add("Station_ID", GetType(Integer))
    End Sub

    ''' <summary>
    ''' Returns a new table with no columns and no rows when the database cannot be opened.
    ''' Otherwise it returns the first table filled from the query.
    ''' </summary>
    Private Function Read_Barcode_Data_From_DB() As DataTable
        Dim oSqlite_connect As SQLiteConnection
        Dim ds As DataSet
        Dim adapter As SQLiteDataAdapter
        Dim dt As DataTable = New DataTable
        Dim sql_connect_Successful As Boolean
        Dim connectionString As String

        ' The path and file name are joined with no separator added, so Settings_Path must already
        ' end with one.
        connectionString = "Data Source=" & Settings_Path & Settings_DB
        oSqlite_connect = New SQLiteConnection(connectionString)
        Try
            ' An open failure is swallowed here. The state check below decides whether a query is
            ' run.
            oSqlite_connect.Open()
        Catch ex As Exception
        End Try

        sql_connect_Successful = oSqlite_connect.State = ConnectionState.Open

        If sql_connect_Successful Then
            Dim Sql_String As String = "SELECT * FROM Barcode_Rule"

            ds = New DataSet
            adapter = New SQLiteDataAdapter

            adapter.SelectCommand = New SQLiteCommand(Sql_String, oSqlite_connect)
            Fill_Or_Dispose(adapter, ds, oSqlite_connect)
            ' The table is taken from the DataSet before the DataSet is disposed.
            dt = ds.Tables(0)
            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            ds.Dispose()
        End If

        ' Close and Dispose run whether or not the open succeeded. Any error from them is ignored.
        Try
            oSqlite_connect.Close()
            oSqlite_connect.Dispose()
        Catch ex As Exception
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' 搜尋指定表單格資訊,然後將其結果分開顯示該段文字在傳給回傳值
    ''' </summary>
    ''' <param name="table"></param>
    ''' <param name="ID">表單的 [keyID]欄位關鍵字 </param>
    ''' <returns> 回傳字串陣列 </returns>
    ''' <remarks></remarks>
    Private Function Read_Barcode_Data_From_DT(table As DataTable, ID As Integer) As String()
        Dim foundRows() As DataRow
        ' The filter text has the form "<CH_STRING> = 5" for ID 5, so the lookup is an equality
        ' match on that column.
        foundRows = table.Select(CH_STRING & " = " & ID.ToString)

        ' Zero matches and more than one match both give a single empty entry, so a duplicated key
        ' reads as not found.
        Dim IsFound As Boolean = foundRows.Length = 1

        If IsFound = False Then
            Dim str(0) As String
            str(0) = ""
            Return str
        End If

        ' One string per column. A DBNull value becomes an empty string. For example, a row (3,
        ' "EAN", 1) gives {"3", "EAN", "1"}. A one-column row holding an empty value cannot be
        ' told apart from the not-found result.
        Dim Str_Array(foundRows(0).ItemArray.Length - 1) As String

        For i = 0 To foundRows(0).ItemArray.Length - 1
            Str_Array(i) = foundRows(0).ItemArray(i).ToString
        Next
        Return Str_Array
    End Function

    ''' <summary>
    ''' Uses the same dispose-then-recreate pattern as Create_Pset_DataTable, with the Barcode_Rule
    ''' columns.
    ''' </summary>
    Private Sub Create_Barcode_DataTable()
        Dim table_Exists As Boolean

        table_Exists = Barcode_DataTable IsNot Nothing
        If table_Exists Then
            Barcode_DataTable.Dispose()
        End If
        Barcode_DataTable = New DataTable

        ' The Barcode_Rule columns of docs/DATA_LAYOUT.md 2.8.
        Barcode_DataTable.Columns.Add("ID", GetType(Integer))
        Barcode_DataTable.Columns.Add("Type", GetType(String))
        Barcode_DataTable.Columns.Add("Usage", GetType(Integer))
        Barcode_DataTable.Columns.Add("Name", GetType(String))
        Barcode_DataTable.Columns.Add("Length", GetType(String))
        Barcode_DataTable.Columns.Add("Character", GetType(String))
        Barcode_DataTable.Columns.Add("Start_Index", GetType(Integer))
        Barcode_DataTable.Columns.Add("End_Index", GetType(Integer))
        Barcode_DataTable.Columns.Add("Fixed_Text", GetType(String))
        Barcode_DataTable.Columns.Add("Enabled", GetType(Integer))
    End Sub

    ''' <summary>
    ''' 輸入DataTable 和 Barcode數字來查找 該Table的Barcode開頭範圍,然後回傳開頭範圍的數值
    ''' </summary>
    ''' <param name="table"> 來源DataTable </param>
    ''' <param name="Job_Barcode_Select"> 要查找的Barcode來源  </param>
    ''' <returns>
    ''' 成功 -> 回傳符合開頭Barcode數值的所有Job Table ID <br/>
    ''' 失敗 -> 回傳只含一個 0 的陣列  
    ''' </returns>
    Private Function Read_Job_ID_From_DT(ByVal table As DataTable, ByVal Job_Barcode_Select As Integer) As Integer()
        ' ID stays Nothing until the first match. Each later match grows it by one, so IDs keep
        ' the row order of the table.
        Dim ID() As Integer

        '先找出開頭相同數值 (以同樣開頭數字表示為相同類別/範圍 做動作)
        For row As Integer = 0 To table.Rows.Count - 1
            ' If the table has no Job_Barcode_Selection column, this throws.
            Dim CompareStr_3 As String = table.Rows(row).Item("Job_Barcode_Selection").ToString.Trim
            Dim Split As String() = CompareStr_3.Split(";")
            Dim Split_Size As Integer = Split.Length

            ' Only a 6- or 12-field Job_Barcode_Selection takes its prefix from the second field. Every
            ' other size, including a single field, uses the first field. Example:
            ' "A;12#3;B;C;D;E" gives "12#3", while "7#1" gives "7#1".
            Select Case Split_Size
                Case 6, 12
                    Dim CompareStr_5 As String = Split(1)
                    ' Only the text before the first "#" is compared. For example, "12#3" yields
                    ' 12.
                    Dim Barcode_Split As String() = CompareStr_5.Split("#")
                    Dim CompareInt_1 As Integer = 0
                    Try
                        CompareInt_1 = Convert.ToInt32(Barcode_Split(0)) '將馬達數字轉成整數
                    Catch ex As Exception
                    End Try

                    ' A prefix that is not numeric stays 0. Rows with a zero, negative or
                    ' unparsable prefix therefore never match, and a Job_Barcode_Select of 0 or
                    ' less can never find a row.
                    Dim Larger_than_Zero As Boolean = CompareInt_1 > 0
                    If Larger_than_Zero Then
                        Dim Same_Select As Boolean = CompareInt_1 = Job_Barcode_Select
                        If Same_Select Then
                            Dim ID_Is_Nothing As Boolean = ID Is Nothing
                            If ID_Is_Nothing Then
                                ReDim ID(0)
                                ' This is outside the Try, so a non-numeric Job_ID
                                ' throws and ends the whole search.
                                ID(0) = Convert.ToInt32(table.Rows(row).Item("Job_ID").ToString)
                            Else
                                ' ReDim Preserve to the old length adds one slot. For example, a
                                ' length of 2 becomes indices 0 to 2, and the new ID goes in the
                                ' last slot.
                                ReDim Preserve ID(ID.Length)
                                ' CInt also accepts decimal text such as "7.0", while
                                ' Convert.ToInt32 on a string accepts only integer text.
                                ID(ID.Length - 1) = CInt(table.Rows(row).Item("Job_ID").ToString)
                            End If
                        End If
                    End If
                Case Else
                    ' Split always returns at least one element, so Split(0) exists even for an
                    ' empty selection. An empty selection then converts to 0 and never matches.
                    Dim CompareStr_4 As String = Split(0)
                    Dim Barcode_Split As String() = CompareStr_4.Split("#")
                    Dim CompareInt_1 As Integer = 0
                    Try
                        CompareInt_1 = Convert.ToInt32(Barcode_Split(0)) '將馬達數字轉成整數
                    Catch ex As Exception
                    End Try

                    Dim Larger_than_Zero As Boolean = CompareInt_1 > 0
                    If Larger_than_Zero Then
                        Dim Same_Select As Boolean = CompareInt_1 = Job_Barcode_Select
                        If Same_Select Then
                            Dim ID_Is_Nothing As Boolean = ID Is Nothing
                            If ID_Is_Nothing Then
                                ReDim ID(0)
                                ID(0) = CInt(table.Rows(row).Item("Job_ID").ToString)
                            Else
                                ReDim Preserve ID(ID.Length)
                                ID(ID.Length - 1) = Convert.ToInt32(table.Rows(row).Item("Job_ID").ToString)
                            End If
                        End If
                    End If
            End Select
        Next

        ' With no match the result is {0}. A matched row whose Job_ID is 0 gives the same result.
        Dim ID_Empty As Boolean = ID Is Nothing
        If ID_Empty Then
            ReDim ID(0)
            ID(0) = 0
        End If
        Return ID
    End Function
End Class
