' Keeps the window's in-memory job list in step with edits and reads step data from Settings.db. A
' job record travels as sixteen values in a fixed order. Job_Record_Columns maps each place to a
' column, and Set_Job_Record writes the values both when Add_Job_Data_Transfer adds a row and when
' Job_Data_Transfer overwrites one. Rows are found through a "Job_ID = n" filter for deletion,
' single-field edits and step-count changes. Job_ID_Check renumbers jobs to 1..n in row order and
' carries the new IDs into Settings_Step_DataTable and Job_TreeList's node tags, which must line
' up with the rows.
Imports System.Management
Imports DevExpress.XtraTreeList
Imports Newtonsoft.Json
Imports System.Data.SQLite

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Replaces Job_DataTable with a fresh, empty table; any earlier table is disposed first. The
    ''' other methods here work on Settings_Job_DataTable, not on this table.
    ''' </summary>
    Private Sub Create_Job_DataTable()
        If Job_DataTable Is Nothing = False Then
            Job_DataTable.Dispose()
        End If

        Job_DataTable = New DataTable()

        '----- 조회 테이블 필드명 Setting: the Job table of Settings.db (docs/DATA_LAYOUT.md 2.9)
        Job_DataTable.Columns.Add("Job_ID", GetType(Short))
        Job_DataTable.Columns.Add("Job_Name", GetType(String))
        Job_DataTable.Columns.Add("Job_Description", GetType(String))
        Job_DataTable.Columns.Add("Job_Step_Count", GetType(Short))
        Job_DataTable.Columns.Add("Job_Cycle_Mode", GetType(Short))
        Job_DataTable.Columns.Add("Job_Barcode_Selection", GetType(String))
        Job_DataTable.Columns.Add("Job_Type", GetType(String))
        Job_DataTable.Columns.Add("Job_Signal_Device", GetType(String))
        Job_DataTable.Columns.Add("Job_Step_Mode", GetType(Short))
        ' Navigation_Steps has no place in Job_Record_Columns, so Set_Job_Record never fills it;
        ' it stays DBNull unless it is set by name, for example through Job_Single_Data_Transfer.
        Job_DataTable.Columns.Add("Navigation_Steps", GetType(String))
        Job_DataTable.Columns.Add("Job_Initial_Video", GetType(String))
        Job_DataTable.Columns.Add("Job_OK_Picture", GetType(String))
        Job_DataTable.Columns.Add("Job_NG_Picture", GetType(String))
        Job_DataTable.Columns.Add("Job_External_Abort_Properties", GetType(String))
        Job_DataTable.Columns.Add("Job_Data_Reserve", GetType(Short))
        Job_DataTable.Columns.Add("Job_Excel_Output", GetType(String))

    End Sub

    ''' <summary>
    ''' The Job column of each place in the window's job record (the argument order of
    ''' Add_Job_Data_Transfer and Job_Data_Transfer, the array Read_Job_Data_From_DT returns).
    ''' The signal settings text (9) has no column and is not kept.
    ''' </summary>
    Private Shared ReadOnly Job_Record_Columns() As String = {"Job_ID", "Job_Name", "Job_Description", "Job_Step_Count", "Job_Cycle_Mode", "Job_Barcode_Selection", "Job_Type", "Job_Signal_Device",
                                                              "Job_Step_Mode", "", "Job_Initial_Video", "Job_OK_Picture", "Job_NG_Picture", "Job_External_Abort_Properties", "Job_Data_Reserve", "Job_Excel_Output"}

    ''' <summary>Writes a job record into a row, each value into its column of Job_Record_Columns.</summary>
    Private Shared Sub Set_Job_Record(Row As DataRow, ParamArray Values() As Object)
        ' Values are matched to Job_Record_Columns by position, so Values must hold no more than
        ' sixteen entries; fewer leave the later columns untouched. A blank name (place 9) or a
        ' column the row's table lacks is skipped, so one record can fill tables that carry only
        ' some of the Job columns.
        For i As Integer = 0 To Values.Length - 1
            If Job_Record_Columns(i) <> "" AndAlso Row.Table.Columns.Contains(Job_Record_Columns(i)) Then Row(Job_Record_Columns(i)) = Values(i)
        Next
    End Sub

    Private Sub Add_Job_Data_Transfer(ByVal Job_ID As Integer, ByVal Job_Name As String, ByVal Job_Description As String, ByVal Job_Step_Count As Integer, ByVal Job_Cycle_Mode As Integer, ByVal Job_Barcode_Select As String, ByVal Job_Type As String, ByVal Job_Signal_Device As String, ByVal Job_Step_Start_Type As Integer, ByVal Job_Signal_Settings_Properties As String, ByVal Job_Initial_Video As String, ByVal Job_OK_Picture As String, ByVal Job_NG_Picture As String, ByVal Job_Abort_Type As String, ByVal Job_Data_Reserve As Integer, ByVal Job_Excel_Output As String)
        ' Values are placed in the columns of Job_Record_Columns. Every trimmed string must not be
        ' Nothing, or Trim throws. Job_Type, Job_Abort_Type and Job_Excel_Output are stored untrimmed.
        Dim Row As DataRow = Settings_Job_DataTable.NewRow
        ' Place 9, the signal settings text, is trimmed here but dropped by Set_Job_Record.
        Set_Job_Record(Row, Job_ID, Job_Name.Trim, Job_Description.Trim, Job_Step_Count, Job_Cycle_Mode, Job_Barcode_Select.Trim, Job_Type, Job_Signal_Device.Trim, Job_Step_Start_Type, Job_Signal_Settings_Properties.Trim, Job_Initial_Video.Trim, Job_OK_Picture.Trim, Job_NG_Picture.Trim, Job_Abort_Type, Job_Data_Reserve, Job_Excel_Output)
        ' Nothing here checks that Job_ID is not already present, so a repeated ID gives a second
        ' row, and the update methods below then touch only the first.
        Settings_Job_DataTable.Rows.Add(Row)
    End Sub

    Private Sub Delete_Job_Data(ByVal table As DataTable, ByVal Job_ID As Integer)
        Dim Sel_Find_Row() As DataRow
        Dim Find_Result As Boolean

        Dim Delete_Index As Integer
        Dim Row_Count As Integer

        ' Select returns a fixed array, so removing its rows from table.Rows inside the loop does
        ' not disturb the iteration. When nothing matches, the table is left as it is.
        Sel_Find_Row = table.Select("Job_ID = " + Job_ID.ToString)

        Find_Result = Sel_Find_Row.Length > 0

        If Find_Result = True Then
            Row_Count = Sel_Find_Row.Length - 1

            For Delete_Index = 0 To Row_Count
                table.Rows.Remove(Sel_Find_Row(Delete_Index))
            Next
        End If
    End Sub

    Private Sub Job_Single_Data_Transfer(ByVal Job_ID As Integer, ByVal Column_Name As String, ByVal Change_Value As String)
        Dim tablelocal As DataTable = Settings_Job_DataTable
        Dim Find_Result As Boolean
        Dim Sel_Find_Row() As DataRow
        ' Only the first row with this Job_ID is changed, and a missing ID is ignored. Column_Name
        ' must name a column of the table, and the trimmed text must convert to that column's
        ' type.
        Sel_Find_Row = tablelocal.Select("Job_ID = " + Job_ID.ToString)
        Find_Result = Sel_Find_Row.Length > 0

        If Find_Result = True Then
            Sel_Find_Row(0).Item(Column_Name) = Change_Value.Trim
        End If
    End Sub

    Private Sub Job_Data_Transfer(ByVal Job_ID As Integer, ByVal Job_Name As String, ByVal Job_Description As String, ByVal Job_Step_Count As Integer, ByVal Job_Cycle_Mode As Integer, ByVal Job_Barcode_Select As String, ByVal Job_Type As String, ByVal Job_Signal_Device As String, ByVal Job_Step_Start_Type As Integer, ByVal Job_Signal_Settings_Properties As String, ByVal Job_Initial_Video As String, ByVal Job_OK_Picture As String, ByVal Job_NG_Picture As String, ByVal Job_Abort_Type As String, ByVal Job_Data_Reserve As Integer, ByVal Job_Excel_Output As String)
        Dim tablelocal As DataTable = Settings_Job_DataTable
        Dim Find_Result As Boolean
        Dim Sel_Find_Row() As DataRow

        ' A missing Job_ID leaves the table unchanged. On a match, Job_ID itself is rewritten with
        ' the same number.
        Sel_Find_Row = tablelocal.Select("Job_ID = " + Job_ID.ToString)
        Find_Result = Sel_Find_Row.Length > 0

        If Find_Result = True Then
            ' Writes each value into its column of Job_Record_Columns. Only the first matching row
            ' is updated.
            Set_Job_Record(Sel_Find_Row(0), Job_ID, Job_Name.Trim, Job_Description.Trim, Job_Step_Count, Job_Cycle_Mode, Job_Barcode_Select.Trim, Job_Type, Job_Signal_Device.Trim, Job_Step_Start_Type, Job_Signal_Settings_Properties.Trim, Job_Initial_Video.Trim, Job_OK_Picture.Trim, Job_NG_Picture.Trim, Job_Abort_Type, Job_Data_Reserve, Job_Excel_Output)
        End If
    End Sub

    Private Sub Job_Step_Count_Change(ByVal Job_ID As Integer, ByVal Add_Signal As Boolean)
        Dim tablelocal As DataTable = Settings_Job_DataTable
        Dim Sel_Find_Row() As DataRow
        Dim Find_Result As Boolean
        Dim Job_Step_Max As Integer = tablelocal.Rows.Count

        ' Unlike the other lookups, this one changes the count only when exactly one row has this
        ' Job_ID; no match or a duplicate does nothing. Example: a count of 3 becomes 4 when
        ' Add_Signal is True and 2 when it is False, with no lower bound checked.
        Sel_Find_Row = tablelocal.Select("Job_ID = " + Job_ID.ToString)
        Find_Result = Sel_Find_Row.Length = 1

        If Find_Result = True Then
            If Add_Signal = True Then
                ' The count is read by position 3 but written by name, so column 3 must be
                ' Job_Step_Count, as in Job_Record_Columns.
                Sel_Find_Row(0).Item("Job_Step_Count") = CInt(Sel_Find_Row(0).Item(3)) + 1
            Else
                Sel_Find_Row(0).Item("Job_Step_Count") = CInt(Sel_Find_Row(0).Item(3)) - 1
            End If
        End If

    End Sub

    Private Sub Job_ID_Check()
        Dim tl As TreeList = Job_TreeList

        Dim tablelocal As DataTable = Settings_Job_DataTable
        Dim Sel_Find_Row() As DataRow
        Dim Sel_Find_Row_Child() As DataRow
        Dim Existing_Step_Max As Integer
        Dim Existing_Child_Step_Max As Integer

        Dim Step_Index As Integer
        Dim Find_Result As Boolean
        Dim tablelocalstep As DataTable = Settings_Step_DataTable
        Dim Existing_Step_ID As Integer
        Dim Compare_Result As Boolean

        Dim Find_Child As Boolean
        Dim Step_Child_Index As Integer
        ' With no filter, Select returns every current row in table order. Each row's position
        ' decides its new ID, so these rows and Job_TreeList's top-level nodes must be in the same
        ' order.
        Sel_Find_Row = tablelocal.Select()
        Find_Result = Sel_Find_Row.Length > 0

        'Job ID 체크
        If Find_Result = True Then
            Existing_Step_Max = Sel_Find_Row.Length - 1

            For Step_Index = 0 To Existing_Step_Max
                ' Example: IDs 1, 3, 4 become 1, 2, 3. The first row is left alone, and the second
                ' and third are renumbered together with their steps.
                Compare_Result = CInt(Sel_Find_Row(Step_Index).Item(0)) = Step_Index + 1

                If Compare_Result = False Then
                    Existing_Step_ID = CInt(Sel_Find_Row(Step_Index).Item(0))

                    Sel_Find_Row(Step_Index).Item(0) = Step_Index + 1
                    ' The node's Tag becomes the new ID as text.
                    tl.Nodes(Step_Index).Tag = "" + (Step_Index + 1).ToString("")

                    ' Steps are looked up by the job's old ID. Only jobs whose ID changed have
                    ' their steps renumbered; steps of unchanged jobs keep their numbers.
                    Sel_Find_Row_Child = tablelocalstep.Select("Job_ID = " + Existing_Step_ID.ToString)
                    Find_Child = Sel_Find_Row_Child.Length > 0

                    If Find_Child = True Then
                        Existing_Child_Step_Max = Sel_Find_Row_Child.Length - 1

                        For Step_Child_Index = 0 To Existing_Child_Step_Max
                            ' Column 0 of each step row takes the new job ID and column 1 takes
                            ' the step's position plus one, so steps are numbered 1, 2, 3 in
                            ' Select order. The job node's children must follow that order. A
                            ' child's Tag is the step number's text followed by the job number's
                            ' text.
                            Sel_Find_Row_Child(Step_Child_Index).Item(0) = Step_Index + 1
                            Sel_Find_Row_Child(Step_Child_Index).Item(1) = Step_Child_Index + 1
                            tl.Nodes(Step_Index).Nodes(Step_Child_Index).Tag = "" + (Step_Child_Index + 1).ToString("") + (Step_Index + 1).ToString("")
                        Next
                    End If
                End If
            Next
        End If
    End Sub

    Private Function Read_Step_Data_From_DB() As DataTable 'Step DB 데이터 Read
        Dim db As String
        Dim SelectQuery As String

        Dim SQLite_Cnt As SQLite.SQLiteConnection
        Dim SQLite_DA As SQLite.SQLiteDataAdapter

        Dim SQLite_DS_Local As DataSet
        Dim Final_Result As DataTable

        Final_Result = New DataTable()

        ' Settings_Path is joined directly to the file name, so it must end with a path separator.
        db = "Data Source=" & Settings_Path & "Settings.db"

        Dim Select_Result As Boolean

        SQLite_Cnt = New SQLite.SQLiteConnection(db)

        Try
            ' A failure to open is swallowed. The state check below then skips the query, and the
            ' method returns the empty table made above.
            SQLite_Cnt.Open()
        Catch ex As Exception

        End Try

        Select_Result = SQLite_Cnt.State = ConnectionState.Open

        If Select_Result = True Then
            SelectQuery = "SELECT * FROM Step"

            SQLite_DS_Local = New DataSet

            SQLite_DA = New SQLite.SQLiteDataAdapter()

            SQLite_DA.SelectCommand = New SQLite.SQLiteCommand(SelectQuery, SQLite_Cnt)

            ' The adapter, dataset and open connection go to Fill_Or_Dispose, and the dataset's
            ' first table is then taken as the result.
            Fill_Or_Dispose(SQLite_DA, SQLite_DS_Local, SQLite_Cnt)

            Final_Result = SQLite_DS_Local.Tables(0)

            ' The command, adapter and dataset are disposed, yet the table taken from the dataset
            ' is still returned to the caller.
            SQLite_DA.SelectCommand.Dispose()
            SQLite_DA.Dispose()
            SQLite_DS_Local.Dispose()
        End If

        Try
            ' Close and Dispose run whether or not the open succeeded, and any error they raise is
            ' swallowed.
            SQLite_Cnt.Close()
            SQLite_Cnt.Dispose()
        Catch ex2 As Exception

        End Try

        Return Final_Result
    End Function

End Class
