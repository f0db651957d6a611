' Builds and queries the in-memory tables a runtime form uses for jobs, steps and barcode rules.
' Two methods rebuild the schemas of the shared Step_DataTable and Barcode_Rule_DataTable fields,
' disposing any earlier instance first. The Barcode_Rule table is read from a SQLite settings
' database into a detached DataTable. That table, or any with an ID column, is then searched for
' one rule row returned as strings. Separately, the rows of a job table are scanned for the
' barcode channel encoded in each Job_Barcode_Selection string.
Imports DevExpress.XtraEditors
Imports System.Data.SQLite
Imports DevExpress.Data.ExpressionEditor
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars.Docking
Imports TELVIRIX.BarcodeScanning
Imports TELVIRIX.Robot_Parameters

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Counts the rows whose Job_ID equals the argument through a DataTable.Select filter, so three
    ''' rows with Job_ID 4 give 3 and no match gives 0.
    ''' </summary>
    Private Function Read_Step_Data_Length(ByVal table As DataTable, ByVal Job_ID As Integer) As Integer
        Dim tempDataRows As DataRow()
        Dim MaxCount As Integer
        MaxCount = 0
        tempDataRows = table.Select("Job_ID=" + Job_ID.ToString)
        MaxCount = tempDataRows.Length
        Return MaxCount
    End Function
#Region "STEP DATATABLE PART"
    Private Sub Create_Step_DataTable()
        Dim Step_DataTable_State As Boolean
        ' The previous table is disposed before the field is replaced, so repeated calls start
        ' from an empty schema with no rows.
        Step_DataTable_State = Step_DataTable IsNot Nothing
        If Step_DataTable_State Then
            Step_DataTable.Dispose()
        End If
        Step_DataTable = New DataTable
        Step_DataTable.Columns.Add("Job_ID", GetType(Int16))
        Step_DataTable.Columns.Add("Index", GetType(Int16))
        Step_DataTable.Columns.Add("Command", GetType(String))
        Step_DataTable.Columns.Add("Target", GetType(String))
        Step_DataTable.Columns.Add("P1_BLOB", GetType(String))
        ' P2_BLOB and P5_BLOB are Int16 while the other parameters are text, so values stored
        ' there must fit -32768 to 32767.
        Step_DataTable.Columns.Add("P2_BLOB", GetType(Int16))
        Step_DataTable.Columns.Add("P3_BLOB", GetType(String))
        Step_DataTable.Columns.Add("P4_BLOB", GetType(String))
        Step_DataTable.Columns.Add("P5_BLOB", GetType(Int16))
    End Sub
#End Region
#Region "BARCODE RULE DB READ PART"
    ''' <summary>
    ''' Loads every row of Barcode_Rule from Settings.db under Settings_Path, so Settings_Path
    ''' must be set first.
    ''' </summary>
    Private Function Read_Barcode_Rule_Data_From_DB() As DataTable
        Dim tempDataTable As DataTable
        Dim Path As String
        Dim SqliteConnection1 As SQLiteConnection
        Dim state As Boolean
        Dim tempDataSet As DataSet
        Dim SQLiteDataAdapter1 As SQLiteDataAdapter
        Dim Sqlite_command As String
        tempDataTable = New DataTable
        ' The connection string is built from Settings_Path by concatenation, with Settings.db in
        ' that folder.
        Path = "Data Source= " + Me.Settings_Path + "\Settings.db"
        SqliteConnection1 = New SQLiteConnection(Path)
        ' A failed open is swallowed, and the state test below then skips the query, so the caller
        ' gets an empty table with no columns rather than an exception.
        Try
            SqliteConnection1.Open()
        Catch ex As Exception
        End Try
        state = SqliteConnection1.State = ConnectionState.Open
        If state Then
            Sqlite_command = "Select * From Barcode_Rule"
            tempDataSet = New DataSet
            SQLiteDataAdapter1 = New SQLiteDataAdapter
            SQLiteDataAdapter1.SelectCommand = New SQLiteCommand(Sqlite_command, SqliteConnection1)
            ' The adapter, data set and connection all go to Fill_Or_Dispose, and the first table
            ' of the data set is taken afterwards.
            Fill_Or_Dispose(SQLiteDataAdapter1, tempDataSet, SqliteConnection1)
            tempDataTable = tempDataSet.Tables(0)
            SQLiteDataAdapter1.SelectCommand.Dispose()
            SQLiteDataAdapter1.Dispose()
            tempDataSet.Dispose()
        End If
        ' Close and dispose errors are also swallowed, so the table built so far is still
        ' returned.
        Try
            SqliteConnection1.Close()
            SqliteConnection1.Dispose()
        Catch ex As Exception
        End Try

        Return tempDataTable
    End Function

    ''' <summary>
    ''' Returns every field of the row as text only when exactly one row has this ID. No match or a
    ''' duplicate ID gives the one-element array {NumberDisplayName}, so callers test for that value.
    ''' </summary>
    Private Function Read_Barcode_Rule_Data_From_DT(ByVal table As DataTable, ByVal ID As Integer) As String()
        Dim tempDataRows As DataRow()
        Dim state As Boolean

        Dim tempDataStringArray As String()
        Dim MaxCount, I As Integer
        ' The filter compares the ID column to the integer argument, so the table must have a
        ' column named ID.
        tempDataRows = table.Select("ID=" + ID.ToString)
        ' Zero rows and more than one row both fall through to the single-element fallback after
        ' the If block.
        state = tempDataRows.Length = 1
        If state Then
            ' The array is sized to the row's column count, one string per field in column order.
            ReDim tempDataStringArray(tempDataRows(0).ItemArray.Length - 1)
            MaxCount = tempDataRows(0).ItemArray.Length - 1

            For I = 0 To MaxCount
                ' ToString turns a DBNull field into an empty string, so missing values come back
                ' as "".
                tempDataStringArray(I) = tempDataRows(0).ItemArray(I).ToString
            Next
            Return tempDataStringArray
        End If
        ReDim tempDataStringArray(0)
        tempDataStringArray(0) = NumberDisplayName
        Return tempDataStringArray
    End Function
#End Region
#Region "BARCODE RULE DATATABLE PART"
    Private Sub Create_Barcode_Rule_DataTable()
        Dim Barcode_Rule_DataTable_State As Boolean

        Barcode_Rule_DataTable_State = Barcode_Rule_DataTable IsNot Nothing
        If Barcode_Rule_DataTable_State Then
            Barcode_Rule_DataTable.Dispose()
        End If
        ' Ten columns are declared; Description, Column_7, Column_8 and Column_10 are Int16 while
        ' Flag_Ch_Count and Last_Change_Date are strings.
        Barcode_Rule_DataTable = New DataTable
        Barcode_Rule_DataTable.Columns.Add("ID", GetType(Int16))
        Barcode_Rule_DataTable.Columns.Add("Name", GetType(String))
        Barcode_Rule_DataTable.Columns.Add("Description", GetType(Int16))
        Barcode_Rule_DataTable.Columns.Add("Barcode_Rule", GetType(String))
        Barcode_Rule_DataTable.Columns.Add("Flag_Ch_Count", GetType(String))
        Barcode_Rule_DataTable.Columns.Add("Last_Change_Date", GetType(String))
        Barcode_Rule_DataTable.Columns.Add("Column_7", GetType(Int16))
        Barcode_Rule_DataTable.Columns.Add("Column_8", GetType(Int16))
        Barcode_Rule_DataTable.Columns.Add("Column_9", GetType(String))
        Barcode_Rule_DataTable.Columns.Add("Column_10", GetType(Int16))
    End Sub
#End Region
#Region "JOB ID READ PART"
    ''' <summary>
    ''' Collects the Job_ID of each row whose barcode channel equals Job_Barcode_Select, in row
    ''' order. The table needs Job_Barcode_Selection and Job_ID columns. With no match it gives {0}.
    ''' </summary>
    Private Function Read_Job_ID_From_DT(ByVal table As DataTable, ByVal Job_Barcode_Select As Integer) As Integer()
        Dim Job_ID As Integer()
        Dim state, state1, state2 As Boolean
        Dim MaxCount, I As Integer
        Dim Barcode_Step_Seperate As String()
        Dim Number_Of_Parameters As Integer
        Dim Scan_Step_Seperate As String
        Dim Scan_Flag_String As String
        Dim Scan_Parameters As String()
        Dim Flag_Ch_Count As Integer
        Dim temp_Scan_Flag_Select As Integer
        Dim temp_Scan_Step As String()
        Dim tempSize, tempSize1 As Integer
        Dim tempDataString As String
        MaxCount = table.Rows.Count - 1
        For I = 0 To MaxCount
            tempDataString = table.Rows(I)("Job_Barcode_Selection").ToString
            ' The selection text is split on ';', and the number of pieces decides which piece
            ' holds the channel.
            Scan_Parameters = tempDataString.Split(New Char() {";"c})
            Number_Of_Parameters = Scan_Parameters.Length
            ' With exactly six pieces the channel is the part of the second piece before '#':
            ' "a;2#x;b;c;d;e" gives channel 2.
            If Number_Of_Parameters = 6 Then
                Scan_Step_Seperate = Scan_Parameters(1)
                Barcode_Step_Seperate = Scan_Step_Seperate.Split(New Char() {"#"c})
                Flag_Ch_Count = 0
                ' A piece that is not numeric leaves the channel at 0, and the greater-than-zero
                ' test then skips the row.
                Try
                    Flag_Ch_Count = CInt(Barcode_Step_Seperate(0))
                Catch ex As Exception
                End Try
                state = Flag_Ch_Count > 0
                If state Then
                    state1 = Flag_Ch_Count = Job_Barcode_Select
                    If state1 Then
                        state2 = Job_ID Is Nothing
                        If state2 Then
                            ' The first match creates a one-element array, and each later match
                            ' grows it by one with ReDim Preserve, so IDs keep row order and a
                            ' Job_ID on several matching rows is listed once per row.
                            ReDim Job_ID(0)
                            Job_ID(0) = CInt(table.Rows(I)("Job_ID").ToString)
                        Else
                            tempSize = Job_ID.Length
                            ReDim Preserve Job_ID(tempSize)
                            Job_ID(Job_ID.Length - 1) = CInt(table.Rows(I)("Job_ID").ToString)
                        End If
                    End If
                End If
            Else
                ' With any other piece count the channel is the part of the first piece before
                ' '#': "3#y;z" has two pieces and gives channel 3.
                Scan_Flag_String = Scan_Parameters(0)
                temp_Scan_Step = Scan_Flag_String.Split(New Char() {"#"c})
                temp_Scan_Flag_Select = 0
                Try
                    temp_Scan_Flag_Select = CInt(temp_Scan_Step(0))
                Catch ex As Exception
                End Try
                ' Channels of 0 or below never match, so selecting channel 0 gives the same {0}
                ' result as no match.
                state = temp_Scan_Flag_Select > 0
                If state Then
                    state1 = temp_Scan_Flag_Select = Job_Barcode_Select
                    If state1 Then
                        state2 = Job_ID Is Nothing
                        If state2 Then
                            ReDim Job_ID(0)
                            Job_ID(0) = CInt(table.Rows(I)("Job_ID").ToString)
                        Else
                            tempSize1 = Job_ID.Length
                            ReDim Preserve Job_ID(tempSize1)
                            Job_ID(Job_ID.Length - 1) = CInt(table.Rows(I)("Job_ID").ToString)
                        End If
                    End If
                End If
            End If
        Next
        ' No job for this rule: {0}, which the caller reads as "no job".
        If Job_ID Is Nothing Then Job_ID = New Integer() {0}
        Return Job_ID
    End Function
#End Region


End Class
