' Brings the temporary result database up to the expected column layout by adding any column that
' is missing from each result table, on a background worker thread. For each table, the DoWork
' handler reads the current structure, where each row describes one existing column. It compares
' the row count with the number of columns that table should have. Only when the count falls short
' does it look up each expected name from the matching name array and add the absent ones, using
' the type at the same index of the parallel type array. Tables are handled in a fixed order: job
' process data, then Pset01 through Pset07.
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SQLite

Partial Module Program

    ''' <summary>
    ''' Works only against the temporary result database path and the shared name and type arrays.
    ''' It sets nothing on e, so callers get no result object from this handler.
    ''' </summary>
    Private Sub Check_Temp_Result_Database_Structure_BackgroundWorker_DoWork(sender As Object, e As Object) Handles Check_Temp_Result_Database_Structure_BackgroundWorker.DoWork
        ' The structure table is used as one row per existing column, with the column's name in
        ' the Result_Database_Table_Column_Name field that every Select below filters on.
        Dim Job_Process_Data_Database_Structure As DataTable = Get_Result_Database_Structure(TempResultDatabasePath, Result_Job_Process_Data_Database_TableName)
        ' The check is by count only, so with 29 or more columns present no names are compared at
        ' all. With 27 columns, for example, the loop walks indices 0 to 28 and adds just the 2
        ' names that Select cannot find.
        If Job_Process_Data_Database_Structure.Rows.Count < 29 Then
            For Job_Process_Data_Schema_Column_Index As Integer = 0 To 28
                ' Each expected name is placed between single quotes in the DataTable filter
                ' expression. So the name array must hold at least 29 entries here, and the names
                ' must not contain a quote character.
                Dim Job_Process_Data_Schema_Name() As DataRow = Job_Process_Data_Database_Structure.Select($"{NameOf(Job_Process_Data_Database_Column.Result_Database_Table_Column_Name)} = '{Job_Process_Data_Column_Name(Job_Process_Data_Schema_Column_Index)}'")
                ' An empty match array means the column is absent. A name that already exists is
                ' skipped, so running the check again never adds the same column twice.
                Dim Add_Job_Process_Data_Column As Boolean = Job_Process_Data_Schema_Name.Length = 0
                If Add_Job_Process_Data_Column Then
                    ' The type string comes from the same index as the name, so the name and type
                    ' arrays must stay aligned entry for entry.
                    Add_Result_Database_Column(TempResultDatabasePath, Result_Job_Process_Data_Database_TableName, Job_Process_Data_Column_Name(Job_Process_Data_Schema_Column_Index), Job_Process_Data_Column_Type(Job_Process_Data_Schema_Column_Index))
                    Dim Job_Process_Data_Column_Name_Value As String = Job_Process_Data_Column_Name(Job_Process_Data_Schema_Column_Index)
                    ' Existing records can only be filled once the column exists. That is why the
                    ' default barcode value is written after Add_Result_Database_Column, and only
                    ' when the Barcode column was newly added in this pass.
                    If Job_Process_Data_Column_Name_Value = Barcode Then
                        Add_New_Record_Result_Database_Table_Column(TempResultDatabasePath, Result_Job_Process_Data_Database_TableName, Job_Process_Data_Column_Name(Job_Process_Data_Schema_Column_Index), DEFAULT_BARCODE_VALUE)
                    End If
                End If
            Next
        End If

        ' Pset01 follows the same pattern with 36 expected columns, indices 0 to 35.
        Dim Pset01_Detail_Data_Database_Structure As DataTable = Get_Result_Database_Structure(TempResultDatabasePath, Result_Pset01_Detail_Data_Database_TableName)
        If Pset01_Detail_Data_Database_Structure.Rows.Count < 36 Then
            For Pset01_Detail_Data_Schema_Column_Index As Integer = 0 To 35
                Dim Pset01_Detail_Data_Schema_Name() As DataRow = Pset01_Detail_Data_Database_Structure.Select($"{NameOf(Job_Process_Data_Database_Column.Result_Database_Table_Column_Name)} = '{Pset01_Detail_Data_Column_Name(Pset01_Detail_Data_Schema_Column_Index)}'")
                Dim Add_Pset01_Detail_Data_Column As Boolean = Pset01_Detail_Data_Schema_Name.Length = 0

                If Add_Pset01_Detail_Data_Column Then
                    Add_Result_Database_Column(TempResultDatabasePath, Result_Pset01_Detail_Data_Database_TableName, Pset01_Detail_Data_Column_Name(Pset01_Detail_Data_Schema_Column_Index), Pset01_Detail_Data_Column_Type(Pset01_Detail_Data_Schema_Column_Index))
                    Dim Pset01_Detail_Data_Column_Name_Value As String = Pset01_Detail_Data_Column_Name(Pset01_Detail_Data_Schema_Column_Index)
                    ' A newly added Spray_Gun_Rework column gets a second call with the type
                    ' "VARCHAR(20)". This type is passed literally rather than taken from the type
                    ' array.
                    If Pset01_Detail_Data_Column_Name_Value = Spray_Gun_Rework Then
                        Update_New_Data_Column_Database(TempResultDatabasePath, Result_Pset01_Detail_Data_Database_TableName, Pset01_Detail_Data_Column_Name(Pset01_Detail_Data_Schema_Column_Index), "VARCHAR(20)")
                    End If
                End If
            Next
        End If

        Dim Pset02_Detail_Data_Database_Structure As DataTable = Get_Result_Database_Structure(TempResultDatabasePath, Result_Pset02_Detail_Data_Database_TableName)
        ' Pset02 through Pset06 repeat the plain pattern with no per-column follow-up, expecting
        ' 8, 9, 8, 8 and 8 columns. Each loop runs from 0 to one less than that count.
        If Pset02_Detail_Data_Database_Structure.Rows.Count < 8 Then
            For Pset02_Detail_Data_Schema_Column_Index As Integer = 0 To 7
                Dim Pset02_Detail_Data_Schema_Name() As DataRow = Pset02_Detail_Data_Database_Structure.Select($"{NameOf(Job_Process_Data_Database_Column.Result_Database_Table_Column_Name)} = '{Pset02_Detail_Data_Column_Name(Pset02_Detail_Data_Schema_Column_Index)}'")
                Dim Add_Pset02_Detail_Data_Column As Boolean = Pset02_Detail_Data_Schema_Name.Length = 0

                If Add_Pset02_Detail_Data_Column Then
                    Add_Result_Database_Column(TempResultDatabasePath, Result_Pset02_Detail_Data_Database_TableName, Pset02_Detail_Data_Column_Name(Pset02_Detail_Data_Schema_Column_Index), Pset02_Detail_Data_Column_Type(Pset02_Detail_Data_Schema_Column_Index))
                End If
            Next
        End If

        ' Pset03 is the only one of these five tables that expects 9 columns rather than 8.
        Dim Pset03_Detail_Data_Database_Structure As DataTable = Get_Result_Database_Structure(TempResultDatabasePath, Result_Pset03_Detail_Data_Database_TableName)
        If Pset03_Detail_Data_Database_Structure.Rows.Count < 9 Then
            For Pset03_Detail_Data_Schema_Column_Index As Integer = 0 To 8
                Dim Pset03_Detail_Data_Schema_Name() As DataRow = Pset03_Detail_Data_Database_Structure.Select($"{NameOf(Job_Process_Data_Database_Column.Result_Database_Table_Column_Name)} = '{Pset03_Detail_Data_Column_Name(Pset03_Detail_Data_Schema_Column_Index)}'")
                Dim Add_Pset03_Detail_Data_Column As Boolean = Pset03_Detail_Data_Schema_Name.Length = 0
                If Add_Pset03_Detail_Data_Column Then
                    Add_Result_Database_Column(TempResultDatabasePath, Result_Pset03_Detail_Data_Database_TableName, Pset03_Detail_Data_Column_Name(Pset03_Detail_Data_Schema_Column_Index), Pset03_Detail_Data_Column_Type(Pset03_Detail_Data_Schema_Column_Index))
                End If
            Next
        End If

        Dim Pset04_Detail_Data_Database_Structure As DataTable = Get_Result_Database_Structure(TempResultDatabasePath, Result_Pset04_Detail_Data_Database_TableName)
        If Pset04_Detail_Data_Database_Structure.Rows.Count < 8 Then
            For Pset04_Detail_Data_Schema_Column_Index As Integer = 0 To 7
                Dim Pset04_Detail_Data_Schema_Name() As DataRow = Pset04_Detail_Data_Database_Structure.Select($"{NameOf(Job_Process_Data_Database_Column.Result_Database_Table_Column_Name)} = '{Pset04_Detail_Data_Column_Name(Pset04_Detail_Data_Schema_Column_Index)}'")
                Dim Add_Pset04_Detail_Data_Column As Boolean = Pset04_Detail_Data_Schema_Name.Length = 0
                If Add_Pset04_Detail_Data_Column Then
                    Add_Result_Database_Column(TempResultDatabasePath, Result_Pset04_Detail_Data_Database_TableName, Pset04_Detail_Data_Column_Name(Pset04_Detail_Data_Schema_Column_Index), Pset04_Detail_Data_Column_Type(Pset04_Detail_Data_Schema_Column_Index))
                End If
            Next
        End If

        Dim Pset05_Detail_Data_Database_Structure As DataTable = Get_Result_Database_Structure(TempResultDatabasePath, Result_Pset05_Detail_Data_Database_TableName)
        If Pset05_Detail_Data_Database_Structure.Rows.Count < 8 Then
            For Pset05_Detail_Data_Schema_Column_Index As Integer = 0 To 7
                Dim Pset05_Detail_Data_Schema_Name() As DataRow = Pset05_Detail_Data_Database_Structure.Select($"{NameOf(Job_Process_Data_Database_Column.Result_Database_Table_Column_Name)} = '{Pset05_Detail_Data_Column_Name(Pset05_Detail_Data_Schema_Column_Index)}'")
                Dim Add_Pset05_Detail_Data_Column As Boolean = Pset05_Detail_Data_Schema_Name.Length = 0

                If Add_Pset05_Detail_Data_Column Then
                    Add_Result_Database_Column(TempResultDatabasePath, Result_Pset05_Detail_Data_Database_TableName, Pset05_Detail_Data_Column_Name(Pset05_Detail_Data_Schema_Column_Index), Pset05_Detail_Data_Column_Type(Pset05_Detail_Data_Schema_Column_Index))
                End If
            Next
        End If

        Dim Pset06_Detail_Data_Database_Structure As DataTable = Get_Result_Database_Structure(TempResultDatabasePath, Result_Pset06_Detail_Data_Database_TableName)
        If Pset06_Detail_Data_Database_Structure.Rows.Count < 8 Then
            For Pset06_Detail_Data_Schema_Column_Index As Integer = 0 To 7
                Dim Pset06_Detail_Data_Schema_Name() As DataRow = Pset06_Detail_Data_Database_Structure.Select($"{NameOf(Job_Process_Data_Database_Column.Result_Database_Table_Column_Name)} = '{Pset06_Detail_Data_Column_Name(Pset06_Detail_Data_Schema_Column_Index)}'")
                Dim Add_Pset06_Detail_Data_Column As Boolean = Pset06_Detail_Data_Schema_Name.Length = 0
                If Add_Pset06_Detail_Data_Column Then
                    Add_Result_Database_Column(TempResultDatabasePath, Result_Pset06_Detail_Data_Database_TableName, Pset06_Detail_Data_Column_Name(Pset06_Detail_Data_Schema_Column_Index), Pset06_Detail_Data_Column_Type(Pset06_Detail_Data_Schema_Column_Index))
                End If
            Next
        End If

        Dim Pset07_Detail_Data_Database_Structure As DataTable = Get_Result_Database_Structure(TempResultDatabasePath, Result_Pset07_Detail_Data_Database_TableName)
        ' Pset07 treats a count of zero as a missing table, not as a table missing every column.
        ' With 0 rows, the second condition keeps the first branch from running and the ElseIf
        ' creates the table instead. With 1 to 10 rows, the missing columns are added as for the
        ' other tables.
        If Pset07_Detail_Data_Database_Structure.Rows.Count < 11 And Pset07_Detail_Data_Database_Structure.Rows.Count > 0 Then
            For Pset07_Detail_Data_Schema_Column_Index As Integer = 0 To 10
                Dim Pset07_Detail_Data_Schema_Name() As DataRow = Pset07_Detail_Data_Database_Structure.Select($"{NameOf(Job_Process_Data_Database_Column.Result_Database_Table_Column_Name)} = '{Pset07_Detail_Data_Column_Name(Pset07_Detail_Data_Schema_Column_Index)}'")
                Dim Add_Pset07_Detail_Data_Column As Boolean = Pset07_Detail_Data_Schema_Name.Length = 0

                If Add_Pset07_Detail_Data_Column Then
                    Add_Result_Database_Column(TempResultDatabasePath, Result_Pset07_Detail_Data_Database_TableName, Pset07_Detail_Data_Column_Name(Pset07_Detail_Data_Schema_Column_Index), Pset07_Detail_Data_Column_Type(Pset07_Detail_Data_Schema_Column_Index))
                End If
            Next
        ElseIf Pset07_Detail_Data_Database_Structure.Rows.Count = 0 Then
            ' Reached only when the structure query returned no rows for Pset07, and only the
            ' database path is passed here.
            Create_Result_Database_Pset07_Detail_Data_Table(TempResultDatabasePath)
        End If
    End Sub

    ''' <summary>
    ''' The body is empty, so calling it has no effect, and it carries no Handles clause in this
    ''' module.
    ''' </summary>
    Private Sub Check_Temp_Result_Database_Structure_BackgroundWorker_RunWorkerCompleted(sender As Object, e As Object)
    End Sub

End Module
