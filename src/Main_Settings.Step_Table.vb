' Keeps job steps in DataTables keyed by Job_ID and Step_ID, and renumbers steps so the step tree
' matches the table. Create_Step_DataTable builds the eleven-column layout in Step_DataTable. The
' add, update and renumber routines all work on the shared Settings_Step_DataTable. The read and
' delete helpers take the table as a parameter, so they work on either table. Readers return a
' one-element array holding "Hatalı" when the lookup does not match, so callers must check for
' that marker before indexing further.
Imports DevExpress.XtraTreeList.Nodes

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Returns every column of the one row matching both keys as trimmed strings, in column order.
    ''' If zero or several rows match, it returns the marker array instead.
    ''' </summary>
    Private Function Read_Step_Data_From_DT(ByVal table As DataTable, ByVal Job_ID As Integer, ByVal Step_ID As Integer) As String()
        Dim Filtered_Rows As DataRow() = table.Select("Job_ID = " & Job_ID.ToString & " AND Step_ID = " & Step_ID.ToString)
        Dim ReturnArray As String()
        Dim Single_Filter_Result As Boolean = Filtered_Rows.Length = 1
        If Single_Filter_Result Then
            GoTo ReadDataToReturnArray
        End If
        ReDim ReturnArray(0)
        ReturnArray(0) = "Hatalı"
        GoTo FilterComplete
ReadDataToReturnArray:
        'Data Job_ID Step_ID Step_Name Step_Description Step_Screen_Message Step_Properties Step_Work_Time Step_Finish_Delay Step_Data_Export_Signal Step_Start_Signal"
        ReDim ReturnArray(Filtered_Rows(0).ItemArray.Length - 1)
        For i As Integer = 0 To ReturnArray.Length - 1
            ReturnArray(i) = Filtered_Rows(0).ItemArray(i).ToString.Trim
        Next
FilterComplete:
        Return ReturnArray
    End Function

    ''' <summary>
    ''' Returns column 5 (Step_Properties in the layout built below) of each row for the job, passed
    ''' through DES_Encryption, in the order Select gives. A job with no rows yields the marker
    ''' array, so a length of 1 alone cannot tell one step from a failure.
    ''' </summary>
    Private Function Read_Step_Properties_From_DT(ByVal table As DataTable, ByVal Job_ID As Integer) As String()
        Dim Filtered_Rows As DataRow() = table.Select("Job_ID = " & Job_ID.ToString)
        Dim ReturnArray As String()
        Dim Multi_Step_Result As Boolean = Filtered_Rows.Length > 0
        If Not Multi_Step_Result Then
            GoTo NoStepError
        End If
        ReDim ReturnArray(Filtered_Rows.Length - 1)
        For i As Integer = 0 To Filtered_Rows.Length - 1
            ReturnArray(i) = DES_Encryption(Filtered_Rows(i).ItemArray(5).ToString)
        Next
        GoTo FilterComplete
NoStepError:
        ReDim ReturnArray(0)
        ReturnArray(0) = "Hatalı"
FilterComplete:
        Return ReturnArray
    End Function

    ''' <summary>
    ''' Counts the rows for the job, giving 0 when there are none.
    ''' </summary>
    Private Function Read_Step_Data_Length(ByVal table As DataTable, ByVal Job_ID As Integer) As Integer
        Dim Filtered_Rows As DataRow()
        Dim Filter_Length As Integer = 0
        Filtered_Rows = table.Select("Job_ID = " & Job_ID.ToString)
        Filter_Length = Filtered_Rows.Length
        Return Filter_Length
    End Function

    ''' <summary>
    ''' Clears the old table when one exists, so anything still holding that instance sees it empty.
    ''' It then always replaces Step_DataTable with a new, empty table with eleven columns.
    ''' </summary>
    Private Sub Create_Step_DataTable()
        Dim Is_Step_DataTable_Empty As Boolean = (Step_DataTable IsNot Nothing)

        If Is_Step_DataTable_Empty Then
            GoTo CleanStepDataTable
        End If
        GoTo CreateStepDataTable
CleanStepDataTable:
        Step_DataTable.Clear()
CreateStepDataTable:

        Step_DataTable = New DataTable
        ' Job_ID, Step_ID, Step_Properties and Step_Data_Export_Signal are Short columns, so
        ' values outside the Short range fail when stored.
        Step_DataTable.Columns.Add("Job_ID", GetType(Short))
        Step_DataTable.Columns.Add("Step_ID", GetType(Short))
        Step_DataTable.Columns.Add("Step_Name", GetType(String))
        Step_DataTable.Columns.Add("Step_Description", GetType(String))
        Step_DataTable.Columns.Add("Step_Screen_Message", GetType(String))
        Step_DataTable.Columns.Add("Step_Properties", GetType(Short))
        Step_DataTable.Columns.Add("Step_Work_Time", GetType(String))
        Step_DataTable.Columns.Add("Step_Finish_Delay", GetType(String))
        Step_DataTable.Columns.Add("Step_Data_Export_Signal", GetType(Short))
        Step_DataTable.Columns.Add("Step_Start_Signal", GetType(String))
        Step_DataTable.Columns.Add("Step_Audio", GetType(String))
    End Sub

    Private Sub Add_Step_Data_Transfer(ByVal Job_ID As Integer, ByVal Step_ID As Integer, ByVal Step_Name As String, ByVal Step_Description As String, ByVal Step_Screen_Message As String, ByVal Step_Properties As Integer, ByVal Step_Work_Time As String, ByVal Step_Finish_Delay As String, ByVal Step_Data_Export_Signal As Integer, ByVal Step_Start_Signal As String, ByVal Step_Audio As String)
        Dim Call_To_Add_DataRow_To_Table As Boolean = True

        If Not Call_To_Add_DataRow_To_Table Then
            GoTo EndOfTransfer
        End If
        ' Values are positional and must follow the table's column order. The screen message and
        ' finish delay are passed through DES_Encryption, while name, description and work time
        ' are only trimmed.
        Settings_Step_DataTable.Rows.Add(Job_ID, Step_ID, Step_Name.Trim, Step_Description.Trim, DES_Encryption(Step_Screen_Message), Step_Properties, Step_Work_Time.Trim, DES_Encryption(Step_Finish_Delay), Step_Data_Export_Signal, Step_Start_Signal, Step_Audio)
        GoTo EndOfTransfer
EndOfTransfer:
    End Sub

    ''' <summary>
    ''' Writes one named column of the first row matching both keys. If no row matches, nothing
    ''' changes. Column_Name must name an existing column, and the string value is stored under that
    ''' column's type.
    ''' </summary>
    Private Sub Step_Single_Data_Transfer(ByVal Job_ID As Integer, ByVal Step_ID As Integer, ByVal Column_Name As String, ByVal Change_Value As String)
        Dim CopyTable As DataTable = Settings_Step_DataTable
        Dim FilteredData As DataRow() = CopyTable.Select("Job_ID = " & Job_ID.ToString & " AND Step_ID = " & Step_ID.ToString)
        Dim Multi_Step_Result As Boolean = FilteredData.Length > 0
        If Multi_Step_Result Then
            GoTo ChangeDataOnDatatable
        End If
        GoTo EndOfChanging
ChangeDataOnDatatable:
        FilteredData(0)(Column_Name) = Change_Value
EndOfChanging:
    End Sub

    ''' <summary>
    ''' Overwrites every column of the first matching row by index, with the same trimming and
    ''' DES_Encryption as Add_Step_Data_Transfer, so an edited row is stored like an added one. If
    ''' no row matches, nothing changes.
    ''' </summary>
    Private Sub Step_Data_Transfer(ByVal Job_ID As Integer, ByVal Step_ID As Integer, ByVal Step_Name As String, ByVal Step_Description As String, ByVal Step_Screen_Message As String, ByVal Step_Properties As Integer, ByVal Step_Work_Time As String, ByVal Step_Finish_Delay As String, ByVal Step_Data_Export_Signal As Integer, ByVal Step_Start_Signal As String, ByVal Step_Audio As String)
        Dim CopyTable As DataTable = Settings_Step_DataTable
        Dim FilteredData As DataRow() = CopyTable.Select("Job_ID = " & Job_ID.ToString & " AND Step_ID = " & Step_ID.ToString)
        'Data Job_ID Step_ID Step_Name Step_Description Step_Screen_Message Step_Properties Step_Work_Time Step_Finish_Delay Step_Data_Export_Signal Step_Start_Signal"
        Dim Multi_Step_Result As Boolean = FilteredData.Length > 0
        If Not Multi_Step_Result Then
            GoTo EndOfTransfer
        End If
        FilteredData(0)(0) = Job_ID
        FilteredData(0)(1) = Step_ID
        FilteredData(0)(2) = Step_Name.Trim
        FilteredData(0)(3) = Step_Description.Trim
        FilteredData(0)(4) = DES_Encryption(Step_Screen_Message)
        FilteredData(0)(5) = Step_Properties
        FilteredData(0)(6) = Step_Work_Time.Trim
        FilteredData(0)(7) = DES_Encryption(Step_Finish_Delay)
        FilteredData(0)(8) = Step_Data_Export_Signal
        FilteredData(0)(9) = Step_Start_Signal
        FilteredData(0)(10) = Step_Audio
EndOfTransfer:
    End Sub

    Private Sub Delete_Step_Data(ByVal table As DataTable, ByVal Job_ID As Integer, ByVal Step_ID As Integer)
        ' Select returns an array separate from the Rows collection, so removing rows inside the
        ' loop does not disturb the iteration. Every row matching both keys is removed.
        Dim Filtered_Rows As DataRow() = table.Select("Job_ID = " & Job_ID.ToString & " AND Step_ID = " & Step_ID.ToString)
        Dim MD_Filter_Result As Boolean = Filtered_Rows.Length > 0
        Dim Relative_Step_Last_Index As Integer
        If Not MD_Filter_Result Then
            GoTo EndOfDelete
        End If
        Relative_Step_Last_Index = Filtered_Rows.Length - 1
        For i As Integer = 0 To Relative_Step_Last_Index Step 1
            table.Rows.Remove(Filtered_Rows(i))
        Next
EndOfDelete:
    End Sub


    ''' <summary>
    ''' Renumbers the job's steps from 1 upward, both in the Step_No cells of the focused node's
    ''' sibling nodes and in Step_ID. It does this only when the focused node's Tag is exactly "Not
    ''' Ok". For example, rows with Step_IDs 1, 3 and 4 become 1, 2 and 3.
    ''' </summary>
    Private Sub Step_ID_Check(ByVal Job_ID As Integer)
        Dim Tree As DevExpress.XtraTreeList.TreeList = Step_TreeList

        Dim ControlNodeExists As Boolean = Tree.Nodes.Count > 0

        If Not ControlNodeExists Then
            GoTo EndOfSettings
        End If
        Dim FirstNode As TreeListNode = Tree.FocusedNode
        Dim StateText As String = FirstNode.Tag.ToString
        Dim WorkingTable As DataTable
        Dim CurrentFilteredDataRows As DataRow()
        Dim HasData As Boolean
        Dim LastNodeIndex As Integer
        Dim NodeIndex, NewStepID As Integer

        If StateText = "OK" Then
            GoTo EndOfSettings
        End If
        If Not StateText = "Not Ok" Then
            GoTo EndOfSettings
        End If

        WorkingTable = Settings_Step_DataTable
        CurrentFilteredDataRows = WorkingTable.Select("Job_ID = " & Job_ID.ToString)
        HasData = CurrentFilteredDataRows.Length > 0
        If Not HasData Then
            GoTo EndOfSettings
        End If
        LastNodeIndex = CurrentFilteredDataRows.Length - 1

        For NodeIndex = 0 To LastNodeIndex Step 1
            NewStepID = NodeIndex + 1
            ' Row i and sibling node i get the same number, so this relies on the parent having at
            ' least as many child nodes as there are rows, in the same order as the rows from
            ' Select.
            FirstNode.ParentNode.Nodes(NodeIndex).SetValue("Step_No", NewStepID)
            CurrentFilteredDataRows(NodeIndex)("Step_ID") = NewStepID.ToString
        Next

EndOfSettings:
        Return
    End Sub

End Class
