' Loads job data from the SQLite settings database and serves it to the form as DataTables and
' string arrays. Read_Job_Data_From_DB returns every row of one query, and the Read_..._From_DT
' functions pull one job's fields, or every row's barcode selection, out of such a table.
' Create_Job_DataTable and Create_Current_Job_DataTable rebuild the form's Job_DataTable and
' Current_Job_DataTable fields, disposing the old instances. Job_Single_Data_Transfer_1 writes
' into Job_DataTable and so needs Create_Job_DataTable to have run first.
' Change_Current_Job_Status then updates the per-step rows that Create_Current_Job_DataTable
' produced.
Imports System.Data.SQLite
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"


#End Region

#Region "Job Data Management"
    Private Function Read_Job_Data_From_DB() As DataTable
        Dim SQL_Select As String
        Dim Adapter As SQLiteDataAdapter
        Dim Temp_DT As DataTable
        Dim Temp_DS As DataSet
        Dim Conn As SQLiteConnection

        Dim Connection As String
        Dim Conn_State As Boolean

        Temp_DT = New DataTable

        ' The connection string joins a resource prefix, the settings folder and the database file
        ' name.
        Connection = My.Resources.Connection & Settings_Path & My.Resources.SQLite_Temp
        Conn = New SQLiteConnection(Connection)

        Try
            ' If opening fails, the state check below stays false and the function returns the
            ' empty table created above.
            Conn.Open()
        Catch ex As Exception

        End Try

        Conn_State = Conn.State = ConnectionState.Open

        If Conn_State Then
            SQL_Select = My.Resources.SQL_Get_All_Data
            Temp_DS = New DataSet
            Adapter = New SQLiteDataAdapter

            Adapter.SelectCommand = New SQLiteCommand(SQL_Select, Conn)
            Fill_Or_Dispose(Adapter, Temp_DS, Conn)

            ' The query's rows are the first table the fill leaves in the DataSet.
            Temp_DT = Temp_DS.Tables(0)

            Adapter.SelectCommand.Dispose()
            Adapter.Dispose()
            ' Temp_DT is still referenced after the DataSet is disposed and is what the caller
            ' receives.
            Temp_DS.Dispose()
        End If

        Try
            Conn.Close()
            Conn.Dispose()
        Catch ex As Exception

        End Try


        Return Temp_DT


    End Function

    ''' <summary>
    ''' The Job columns (docs/DATA_LAYOUT.md 2.9) in the order the job's readers take them by
    ''' position: 0 ID, 1 name, 2 description, 3 step count, 4 cycle mode, 5 barcode selection, 6 type,
    ''' 7 signal device, 8 step mode, 9 signal properties, 10 initial video, 11 OK picture, 12 NG
    ''' picture, 13 external abort, 14 data reserve, 15 Excel output. The signal properties have no
    ''' column of their own (Nothing here) and come back empty.
    ''' </summary>
    Private Shared ReadOnly Job_Data_Columns() As String = {"Job_ID", "Job_Name", "Job_Description", "Job_Step_Count", "Job_Cycle_Mode", "Job_Barcode_Selection", "Job_Type", "Job_Signal_Device", "Job_Step_Mode", Nothing, "Job_Initial_Video", "Job_OK_Picture", "Job_NG_Picture", "Job_External_Abort_Properties", "Job_Data_Reserve", "Job_Excel_Output"}

    ''' <summary>
    ''' Requires exactly one row for the job. Zero or duplicate matches return a one-element array
    ''' holding the no-job-selected resource text, so callers can tell the cases apart by length.
    ''' </summary>
    Private Function Read_Job_Data_From_DT(table As DataTable, Job_ID As Integer) As String()
        Dim Temp_Select() As DataRow
        Dim Temp_string() As String
        Dim If_One_Row As Boolean


        Temp_Select = table.Select(My.Resources.UI_Job_ID_Filter & Job_ID.ToString)

        If Temp_Select.Length = 1 Then
            If_One_Row = True
        Else
            If_One_Row = False
        End If

        If If_One_Row Then
            ' Sized from Job_Data_Columns, so a match always yields 16 entries, e.g. index 3 holds
            ' the step count as text.
            Temp_string = New String(Job_Data_Columns.Length - 1) {}

            For i = 0 To Job_Data_Columns.Length - 1 Step 1
                ' A column name of Nothing gives an empty string, and DBNull values also become
                ' empty strings through ToString.
                Temp_string(i) = If(Job_Data_Columns(i) Is Nothing, "", Temp_Select(0)(Job_Data_Columns(i)).ToString)
            Next

        Else
            Temp_string = New String(0) {}

            Temp_string(0) = My.Resources.UI_No_Job_Selected

        End If

        Return Temp_string

    End Function

    Private Function Read_Job_Barcode_Select_From_DT(table As DataTable) As String()
        Dim Temp_Select() As DataRow
        Dim Temp_string() As String
        Dim If_Some_Row As Boolean

        ' Select with no filter returns every row, so the result has one entry per job in table
        ' order.
        Temp_Select = table.Select


        If Temp_Select.Length > 0 Then
            If_Some_Row = True
        Else
            If_Some_Row = False
        End If

        If If_Some_Row Then
            Temp_string = New String(Temp_Select.Length - 1) {}

            For i = 0 To Temp_Select.Length - 1 Step 1
                ' A job without a barcode selection (DBNull) gives an empty entry.
                Temp_string(i) = Temp_Select(i)(My.Resources.UI_Job_Barcode).ToString()
            Next
        Else
            ' An empty table yields one empty element rather than an empty array, which Initial
            ' reads as no barcode selection.
            Temp_string = New String(0) {}

            Temp_string(0) = ""
        End If

        Return Temp_string

    End Function

    ''' <summary>
    ''' Discards any earlier Job_DataTable and starts an empty one with the same 16 column positions
    ''' that Job_Data_Columns uses, except that position 9 here is Navigation_Steps.
    ''' </summary>
    Private Sub Create_Job_DataTable()
        Dim If_Not_Nothing As Boolean

        If_Not_Nothing = Not (Job_DataTable Is Nothing)

        If If_Not_Nothing Then
            Job_DataTable.Dispose()
        End If

        Job_DataTable = New DataTable

        ' The Job columns of docs/DATA_LAYOUT.md 2.9. Job_Single_Data_Transfer_1 addresses them by
        ' position.
        Job_DataTable.Columns.Add("Job_ID", GetType(Integer))
        Job_DataTable.Columns.Add("Job_Name", GetType(String))
        Job_DataTable.Columns.Add("Job_Description", GetType(String))
        Job_DataTable.Columns.Add("Job_Step_Count", GetType(Integer))
        Job_DataTable.Columns.Add("Job_Cycle_Mode", GetType(Integer))
        Job_DataTable.Columns.Add("Job_Barcode_Selection", GetType(String))
        Job_DataTable.Columns.Add("Job_Type", GetType(String))
        Job_DataTable.Columns.Add("Job_Signal_Device", GetType(String))
        Job_DataTable.Columns.Add("Job_Step_Mode", GetType(Integer))
        Job_DataTable.Columns.Add("Navigation_Steps", GetType(String))
        Job_DataTable.Columns.Add("Job_Initial_Video", GetType(String))
        Job_DataTable.Columns.Add("Job_OK_Picture", GetType(String))
        Job_DataTable.Columns.Add("Job_NG_Picture", GetType(String))
        Job_DataTable.Columns.Add("Job_External_Abort_Properties", GetType(String))
        Job_DataTable.Columns.Add("Job_Data_Reserve", GetType(Integer))
        Job_DataTable.Columns.Add("Job_Excel_Output", GetType(String))
    End Sub

    ''' <summary>
    ''' Writes Change_Value into the column at position index of the first row with this Job_ID. If
    ''' no row matches, nothing changes. The table converts the string to the column's type, e.g.
    ''' "5" into Job_Step_Count at index 3.
    ''' </summary>
    Private Sub Job_Single_Data_Transfer_1(Job_ID As Integer, index As Integer, Change_Value As String)
        Dim table As DataTable
        Dim Select_Rows() As DataRow
        Dim Selected_Row_Exists As Boolean

        table = Job_DataTable

        Select_Rows = table.Select(My.Resources.UI_Job_ID_Filter & Job_ID.ToString)

        Selected_Row_Exists = Select_Rows.Length > 0

        If Selected_Row_Exists Then
            Select_Rows(0)(index) = Change_Value

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Current_Job_DataTable with one row per row of table that matches Job_ID.
    ''' Change_Current_Job_Status addresses its columns by position, status at 4 and image at 5.
    ''' </summary>
    Private Sub Create_Current_Job_DataTable(table As DataTable, Job_ID As Integer)
        Dim Temp_Select() As DataRow
        Dim Not_Nothing As Boolean
        Dim Selected_Row_Exists As Boolean
        Dim Step_ID As Integer
        Dim Uknown_Byte() As Byte

        Not_Nothing = Current_Job_DataTable IsNot Nothing

        If Not_Nothing Then
            Current_Job_DataTable.Dispose()
        End If

        ' With no matching rows the new table keeps its columns but has no rows.
        Current_Job_DataTable = New DataTable


        Current_Job_DataTable.Columns.Add(My.Resources.UI_Job_ID, GetType(Short))
        Current_Job_DataTable.Columns.Add(My.Resources.UI_Total_Step_Count, GetType(Short))
        Current_Job_DataTable.Columns.Add(My.Resources.UI_Current_Step_Name, GetType(String))

        Current_Job_DataTable.Columns.Add(My.Resources.UI_Current_Step_ID, GetType(Short))
        Current_Job_DataTable.Columns.Add(My.Resources.UI_Current_Status, GetType(Short))
        Current_Job_DataTable.Columns.Add(My.Resources.UI_Image, GetType(Byte()))

        Temp_Select = table.Select(My.Resources.UI_Job_ID_Filter & Job_ID.ToString)

        Selected_Row_Exists = Temp_Select.Length > 0

        If Selected_Row_Exists Then

            For i = 0 To Temp_Select.Length - 1 Step 1
                ' Every step starts at status 3, and Unused_Byte is the image
                ' Change_Current_Job_Status also assigns for status 3, so status and image agree
                ' from the start.
                Step_ID = 3
                Uknown_Byte = Unused_Byte

                ' One row per step of the job, from the Step columns of docs/DATA_LAYOUT.md 2.9.
                ' Numeric values must fit in Short.
                Current_Job_DataTable.Rows.Add(Temp_Select(i)("Job_ID"),
                                               Temp_Select.Length,
                                               Temp_Select(i)("Step_Name"),
                                               Temp_Select(i)("Step_ID"),
                                               Step_ID,
                                               Uknown_Byte)

            Next

        End If


    End Sub

    ''' <summary>
    ''' Sets the status and picks the matching image for one step of one job. A table of Nothing, or
    ''' no matching row, leaves everything unchanged.
    ''' </summary>
    Private Sub Change_Current_Job_Status(table As DataTable,
                                          Job_ID As Integer,
                                          Step_ID As Integer,
                                          Status As Integer)
        Dim Select_Rows() As DataRow
        Dim Not_Nothing As Boolean
        Dim Selected_Row_Exists As Boolean


        Not_Nothing = table IsNot Nothing
        If Not_Nothing Then
            ' The step is found by the Current_Step_ID column of Create_Current_Job_DataTable. Only
            ' the first matching row changes.
            Select_Rows = table.Select(My.Resources.UI_Job_ID_Filter & Job_ID.ToString & " AND " & My.Resources.UI_Current_Step_ID & " = " & Step_ID.ToString)
            ' Only the first match is updated if several rows share the job and step IDs.
            Selected_Row_Exists = Select_Rows.Length > 0
            If Selected_Row_Exists Then
                ' Column 4 is Current_Status and column 5 is the Image column added in
                ' Create_Current_Job_DataTable.
                Select_Rows(0)(4) = Status
                ' Status 0 to 2 select the wait, OK and NG images, 3 the unused image, and 4 to 6
                ' the arrow forms of wait, OK and NG. Any other value changes the status but
                ' leaves the old image in place.
                Select Case Status
                    Case 0

                        Select_Rows(0)(5) = Wait_Byte
                    Case 1

                        Select_Rows(0)(5) = OK_Byte
                    Case 2

                        Select_Rows(0)(5) = NG_Byte
                    Case 3

                        Select_Rows(0)(5) = Unused_Byte
                    Case 4

                        Select_Rows(0)(5) = Wait_Arrow_Byte
                    Case 5

                        Select_Rows(0)(5) = OK_Arrow_Byte
                    Case 6

                        Select_Rows(0)(5) = NG_Arrow_Byte
                End Select

            End If

        End If

    End Sub

#End Region


End Class
