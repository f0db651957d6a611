' Keeps the settings form's in-memory tables in step with user edits and the local SQLite settings
' file. It renumbers steps in both the tree and the step table, and resets one column on rows that
' match a Pset. It loads one query result from the SQLite file and flattens a single row into
' strings. It also builds the local database table and adds or edits its rows by ID. The step
' helpers assume the tree's child nodes and the filtered step rows are in the same order.
Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' 용도 : Step ID 점검
    ''' </summary>
    Private Sub Add_Step_ID_Check(Job_ID As Integer, Step_ID As Integer)
        ' Moves every step of the job whose Step_ID is greater than the given one up by one, in
        ' both the tree and the table, leaving room for a new step. For example, with steps 1, 2
        ' and 3 and Step_ID 1, step 2 becomes 3 and step 3 becomes 4, while step 1 stays.
        Dim TL As DevExpress.XtraTreeList.TreeList = CType(Me, Main_Settings).TreeList1
        If TL.Nodes.Count > 0 Then
            Dim Selected_Node As DevExpress.XtraTreeList.Nodes.TreeListNode = TL.FocusedNode
            ' A node must have focus and carry a Tag, or this line throws.
            Dim Selected_Node_Type As String = Selected_Node.Tag.ToString()
            ' On a home node the steps are its children; on a step node they are its siblings, so
            ' the parent's child list is used.
            If Selected_Node_Type = Sequence_Home Then
                Dim DT As DataTable = Settings_Step_DataTable
                Dim Select_Pecipe() As DataRow = DT.Select(Sequence_Pecipe_Job_ID & Job_ID.ToString())
                If Select_Pecipe.Length > 0 Then
                    For i As Integer = 0 To Select_Pecipe.Length - 1
                        Dim Step_ID_Index As Integer = CInt(Select_Pecipe(i).Item(Column_Step_ID))
                        If Step_ID_Index > Step_ID Then
                            Dim New_Step_ID As Integer = Step_ID_Index + 1
                            ' Uses row index i as the child node index, so row order and node
                            ' order must match.
                            Selected_Node.Nodes(i).SetValue(Column_ID, New_Step_ID)
                            ' 적용
                            Select_Pecipe(i).Item(Column_Step_ID) = New_Step_ID.ToString()
                        End If
                    Next
                End If
            ElseIf Selected_Node_Type = Sequence_Step Then
                Dim DT As DataTable = Settings_Step_DataTable
                Dim Select_Pecipe() As DataRow = DT.Select(Sequence_Pecipe_Job_ID & Job_ID.ToString())
                If Select_Pecipe.Length > 0 Then
                    For j As Integer = 0 To Select_Pecipe.Length - 1
                        Dim Step_ID_Index As Integer = CInt(Select_Pecipe(j).Item(Column_Step_ID))
                        If Step_ID_Index > Step_ID Then
                            Dim New_Step_ID As Integer = Step_ID_Index + 1
                            ' Same shift as the home case, applied to the focused step's siblings.
                            Selected_Node.ParentNode.Nodes(j).SetValue(Column_ID, New_Step_ID)
                            ' 적용
                            Select_Pecipe(j).Item(Column_Step_ID) = New_Step_ID.ToString()
                        End If
                    Next
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets column 5 to zero on each step row that matches the Pset filter; with no match nothing
    ''' changes.
    ''' </summary>
    Private Sub Step_Pset_ID_Change(Pset_ID As Integer)
        Dim DT As DataTable = Settings_Step_DataTable
        Dim Select_Pset() As DataRow = DT.Select(Sequence_Pecipe_Pset_Name & Pset_ID.ToString())
        If Select_Pset.Length > 0 Then
            For i As Integer = 0 To Select_Pset.Length - 1
                Select_Pset(i).Item(5) = 0
            Next
        End If
    End Sub
    ''' <summary>
    ''' Opens the settings file at Settings_Path and runs the table-list query. If opening fails,
    ''' the error is dropped and a new empty DataTable is returned.
    ''' </summary>
    Private Function Read_Local_Database_Data_From_DB() As DataTable

        Dim Return_DT As New DataTable
        ' 최종 결과물에 지금 한번만 보내끌 거니까 테이블 열목록 정해주고, 안 바뀔거니까
        Dim Connection_String As String = "Data Source=" & Settings_Path & Folder_SettingDB_Dat_File
        Dim SQL As String = Query_Select_LocalDB_Table_List
        Dim DBDT As New DataSet

        Using conn As New SQLite.SQLiteConnection(Connection_String)
            Dim DBDA As New SQLite.SQLiteDataAdapter()
            Try
                conn.Open()
            Catch ex As Exception
            End Try
            If conn.State = ConnectionState.Open Then
                ' 여기서 명령을 보낸다~
                DBDA.SelectCommand = New SQLite.SQLiteCommand(SQL, conn)
                DBDA.Fill(DBDT)
                ' The returned table belongs to the DataSet, which is disposed below; the table is
                ' still handed back to the caller.
                Return_DT = DBDT.Tables(0)
                Dim DB_Count As Integer = DBDT.Tables(0).Columns.Count
                DBDA.SelectCommand.Dispose()
                DBDA.Dispose()
            End If
            Try
                conn.Close()
            Catch ex As Exception
            End Try
        End Using
        DBDT.Dispose()
        Return Return_DT
    End Function
    ''' <summary>
    ''' Returns the trimmed text of each field when the table holds exactly one row. For zero rows
    ''' or two rows, the result is a one-element array holding Title_NA.
    ''' </summary>
    Private Function Read_Local_Database_Data_From_DT(table As DataTable) As String()
        Dim Return_Data() As String
        Dim SR() As DataRow = table.Select
        If SR.Length = 1 Then
            ReDim Return_Data(SR(0).ItemArray.Length - 1)
            For i As Integer = 0 To SR(0).ItemArray.Length - 1
                Return_Data(i) = SR(0).ItemArray(i).ToString.Trim
            Next
        Else
            ReDim Return_Data(0)
            Return_Data(0) = Title_NA
        End If
        Return Return_Data
    End Function
    ''' <summary>
    ''' Clear removes only the rows, so an existing table keeps its seven columns in this order: ID,
    ''' Type, Location, InitialCatalog, UserID, Password and Table_Name.
    ''' </summary>
    Private Sub Create_Local_Database_DataTable()
        Dim DT_Status As Boolean = CType(Me, Main_Settings).Local_DataBase_DataTable IsNot Nothing
        If DT_Status = True Then
            CType(Me, Main_Settings).Local_DataBase_DataTable.Clear()
        Else
            CType(Me, Main_Settings).Local_DataBase_DataTable = New DataTable
            CType(Me, Main_Settings).Local_DataBase_DataTable.Columns.Add(Column_ID, GetType(Short))
            CType(Me, Main_Settings).Local_DataBase_DataTable.Columns.Add(Column_Type, GetType(String))
            CType(Me, Main_Settings).Local_DataBase_DataTable.Columns.Add(Column_Location, GetType(String))
            CType(Me, Main_Settings).Local_DataBase_DataTable.Columns.Add(Column_InitialCatalog, GetType(String))
            CType(Me, Main_Settings).Local_DataBase_DataTable.Columns.Add(Column_UserID, GetType(String))
            CType(Me, Main_Settings).Local_DataBase_DataTable.Columns.Add(Column_Password, GetType(String))
            CType(Me, Main_Settings).Local_DataBase_DataTable.Columns.Add(Column_Table_Name, GetType(String))
        End If
    End Sub
    Private Sub Add_Local_Database_Data_Transfer(ID As Integer, DatabaseType As Integer, DataSource As String, InitialCatalog As String, UserID As String, Password As String, TableName As String)
        ' Values are stored by position, so the argument order must match the column order; the
        ' string fields are trimmed first.
        CType(Me, Main_Settings).Settings_Local_DataBase_DataTable.Rows.Add(ID, DatabaseType, DataSource.Trim, InitialCatalog.Trim, UserID.Trim, Password.Trim, TableName.Trim)
    End Sub
    Private Sub Local_Database_Single_Data_Transfer(ID As Integer, Column_Name As String, Change_Value As String)
        Dim DT As DataTable = CType(Me, Main_Settings).Settings_Local_DataBase_DataTable
        ' The ID is quoted in the filter, and only the first matching row is changed; when no row
        ' matches, nothing happens.
        Dim SR() As DataRow = DT.Select(Column_ID + "='" & ID.ToString & "'")
        Dim Select_Result As Boolean = SR.Length > 0
        If Select_Result = True Then
            SR(0)(Column_Name) = Change_Value.Trim
        End If
    End Sub
    Private Sub Local_Database_Data_Transfer(ID As Integer, DatabaseType As Integer, DataSource As String, InitialCatalog As String, UserID As String, Password As String, TableName As String)
        Dim DT As DataTable = CType(Me, Main_Settings).Settings_Local_DataBase_DataTable
        Dim SR() As DataRow = DT.Select(Column_ID + "='" & ID.ToString & "'")
        Dim Select_Result As Boolean = SR.Length > 0
        If Select_Result = True Then
            ' Columns 1 to 6 are written by index, so they depend on the table's column order.
            SR(0)(1) = DatabaseType
            SR(0)(2) = DataSource.Trim
            SR(0)(3) = InitialCatalog.Trim
            SR(0)(4) = UserID.Trim
            SR(0)(5) = Password.Trim
            SR(0)(6) = TableName.Trim
        End If
    End Sub
End Class
