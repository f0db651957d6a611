' Checks the result database's data sources one after another and adds any column from a fixed
' expected list that is not there yet. Each section reads a structure table for one data source,
' treated as one row per existing column. When that table has fewer rows than the expected column
' count, each expected name is looked up and any missing one is added with its declared type. For
' job process and Pset01, a column that was just added and matches the configured update-column
' name is then filled with a configured value. Only the Pset07 section creates its whole table,
' and only when the structure read returns no rows.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports HslCommunication
Imports HslCommunication.Profinet.Siemens
Partial Module Program


    ''' <summary>
    ''' Runs on the background worker's thread and neither reads nor sets anything on e, so the
    ''' completion handler gets no result from it. The sections run in a fixed order, and no section
    ''' uses another section's outcome.
    ''' </summary>
    Private Sub Check_Result_Database_Structure_BackgroundWorker_DoWork(sender As Object, e As Object) Handles Check_Result_Database_Structure_BackgroundWorker.DoWork

        ' Each table holds the structure rows read for one data source; each one is filled once
        ' and then used only by its own section.
        Dim Job_Process_Data_Table As DataTable
        Dim Pset01_Detail_Data_Table As DataTable
        Dim Pset02_Detail_Data_Table As DataTable
        Dim Pset03_Detail_Data_Table As DataTable
        Dim Pset04_Detail_Data_Table As DataTable
        Dim Pset05_Detail_Data_Table As DataTable
        Dim Pset06_Detail_Data_Table As DataTable
        Dim Pset07_Detail_Data_Table As DataTable
        Dim Pset_Curve_Data_Table As DataTable

        ' In each section the _Bool flag is True when the lookup found no row for the expected
        ' name, which means "add this column".
        Dim Found_Job_Process_Column As DataRow()
        Dim Found_Job_Process_Column_Bool As Boolean
        Dim Found_Job_Process_Column_Name As String
        Dim Found_Job_Process_Column_Missing_Check As Boolean
        Dim Found_Pset01_Column As DataRow()
        Dim Found_Pset01_Column_Bool As Boolean
        Dim Found_Pset01_Column_Name As String
        Dim Found_Pset01_Column_Missing_Check As Boolean
        Dim Found_Pset02_Column As DataRow()
        Dim Found_Pset02_Column_Bool As Boolean
        Dim Found_Pset02_Column_Missing_Check As Boolean



        Dim Found_Pset03_Column As DataRow()
        Dim Found_Pset03_Column_Bool As Boolean
        Dim Found_Pset03_Column_Missing_Check As Boolean
        Dim Found_Pset04_Column As DataRow()
        Dim Found_Pset04_Column_Bool As Boolean
        Dim Found_Pset04_Column_Missing_Check As Boolean
        Dim Found_Pset05_Column As DataRow()
        Dim Found_Pset05_Column_Bool As Boolean
        Dim Found_Pset05_Column_Missing_Check As Boolean
        Dim Found_Pset06_Column As DataRow()
        Dim Found_Pset06_Column_Bool As Boolean
        Dim Found_Pset06_Column_Missing_Check As Boolean
        Dim Found_Pset07_Column As DataRow()
        Dim Found_Pset07_Column_Bool As Boolean
        Dim Found_Pset07_Column_Missing_Check As Boolean
        ' Pset07 alone needs this extra flag, to tell an empty structure listing (no table) apart
        ' from a complete one.
        Dim Found_Pset07_Table_Missing_Check As Boolean
        Dim Found_Pset_Curve_Column As DataRow()
        Dim Found_Pset_Curve_Column_Bool As Boolean
        Dim Found_Pset_Curve_Column_Missing_Check As Boolean

        '------------------------------------------------------------
        'Check for Job Process Column

        Job_Process_Data_Table = Get_Spesific_Result_Database_Structure(Result_Database_Name_String, Result_Database_Job_Process_Data_Source_Name)

        ' The row count serves as a shortcut. There are 29 expected columns (indexes 0 to 28), so
        ' with 29 or more rows the whole section is skipped without comparing names one by one.
        Found_Job_Process_Column_Missing_Check = (Job_Process_Data_Table.Rows.Count < 29)

        If Found_Job_Process_Column_Missing_Check = True Then

            ' This bound must match the length of the job-process name and type arrays. Both are
            ' indexed with the same counter, so the two arrays must stay aligned entry for entry.
            For Job_Process_Data_Column_Check_Integer = 0 To 28

                ' The filter has the form NameField='ExpectedName', so Select returns every row
                ' whose column-name field equals the expected name. An empty array means the
                ' column is absent.
                Found_Job_Process_Column = Job_Process_Data_Table.Select(Result_Database_Data_Source_Data_Column_Name_Field_Column_Name & "='" & Job_Process_Data_Column_Name(Job_Process_Data_Column_Check_Integer) & "'")

                Found_Job_Process_Column_Bool = (Found_Job_Process_Column.Length = 0)
                If Found_Job_Process_Column_Bool = True Then

                    ' The type comes from the parallel type array at the same index as the name.
                    ' For example, if index 5 is missing, name(5) is added with type(5).
                    Add_Result_Database_Column(Result_Database_Name_String, Result_Database_Job_Process_Data_Source_Name, Job_Process_Data_Column_Name(Job_Process_Data_Column_Check_Integer), Job_Process_Data_Column_Type(Job_Process_Data_Column_Check_Integer))

                    Found_Job_Process_Column_Name = Job_Process_Data_Column_Name(Job_Process_Data_Column_Check_Integer)

                    ' The follow-up fill happens only inside the "just added" branch. A column
                    ' that already existed before this run is never written by this path, even if
                    ' it matches the update-column name.
                    If Found_Job_Process_Column_Name = Result_Job_Process_Update_Column_Name Then

                        Update_New_Data_Column_Database(Result_Database_Name_String, Result_Database_Job_Process_Data_Source_Name, Job_Process_Data_Column_Name(Job_Process_Data_Column_Check_Integer), Result_Job_Process_Update_Column_Value)

                    End If

                End If

            Next

        End If

        '------------------------------------------------------------
        'Check for Pset01 Column

        Pset01_Detail_Data_Table = Get_Result_Database_Structure(Result_Database_Name_String, Result_Database_Pset_01_Data_Source_Name)

        ' Pset01 reads its structure through Get_Result_Database_Structure rather than the
        ' Spesific variant, as Pset07 does further down. Its expected count is 36, for indexes 0
        ' to 35.
        Found_Pset01_Column_Missing_Check = (Pset01_Detail_Data_Table.Rows.Count < 36)

        If Found_Pset01_Column_Missing_Check = True Then

            For Pset01_Data_Column_Check_Integer = 0 To 35

                Found_Pset01_Column = Pset01_Detail_Data_Table.Select(Result_Database_Data_Source_Data_Column_Name_Field_Column_Name & "='" & Pset01_Detail_Data_Column_Name(Pset01_Data_Column_Check_Integer) & "'")

                Found_Pset01_Column_Bool = (Found_Pset01_Column.Length = 0)
                If Found_Pset01_Column_Bool = True Then

                    Add_Result_Database_Column(Result_Database_Name_String, Result_Database_Pset_01_Data_Source_Name, Pset01_Detail_Data_Column_Name(Pset01_Data_Column_Check_Integer), Pset01_Detail_Data_Column_Type(Pset01_Data_Column_Check_Integer))

                    Found_Pset01_Column_Name = Pset01_Detail_Data_Column_Name(Pset01_Data_Column_Check_Integer)

                    ' This works the same as the job-process step: only a freshly added column
                    ' named like the configured Pset01 update column gets the configured value.
                    If Found_Pset01_Column_Name = Result_Pset_01_Update_Column_Name Then

                        Update_New_Data_Column_Database(Result_Database_Name_String, Result_Database_Pset_01_Data_Source_Name, Pset01_Detail_Data_Column_Name(Pset01_Data_Column_Check_Integer), Result_Pset_01_Update_Column_Value)

                    End If

                End If
            Next

        End If

        '------------------------------------------------------------
        'Check for Pset02 Column

        Pset02_Detail_Data_Table = Get_Spesific_Result_Database_Structure(Result_Database_Name_String, Result_Database_Pset_02_Data_Source_Name)

        ' Pset02 expects 8 columns (0 to 7). Missing ones are only added; no value is written into
        ' them afterwards.
        Found_Pset02_Column_Missing_Check = (Pset02_Detail_Data_Table.Rows.Count < 8)

        If Found_Pset02_Column_Missing_Check = True Then

            For Pset02_Data_Column_Check_Integer = 0 To 7

                Found_Pset02_Column = Pset02_Detail_Data_Table.Select(Result_Database_Data_Source_Data_Column_Name_Field_Column_Name & "='" & Pset02_Detail_Data_Column_Name(Pset02_Data_Column_Check_Integer) & "'")

                Found_Pset02_Column_Bool = (Found_Pset02_Column.Length = 0)
                If Found_Pset02_Column_Bool = True Then

                    Add_Result_Database_Column(Result_Database_Name_String, Result_Database_Pset_02_Data_Source_Name, Pset02_Detail_Data_Column_Name(Pset02_Data_Column_Check_Integer), Pset02_Detail_Data_Column_Type(Pset02_Data_Column_Check_Integer))

                End If
            Next

        End If


        '------------------------------------------------------------
        'Check for Pset03 Column

        Pset03_Detail_Data_Table = Get_Spesific_Result_Database_Structure(Result_Database_Name_String, Result_Database_Pset_03_Data_Source_Name)

        ' Pset03 expects 9 columns (0 to 8), with the same add-only handling as Pset02.
        Found_Pset03_Column_Missing_Check = (Pset03_Detail_Data_Table.Rows.Count < 9)

        If Found_Pset03_Column_Missing_Check = True Then

            For Pset03_Data_Column_Check_Integer = 0 To 8

                Found_Pset03_Column = Pset03_Detail_Data_Table.Select(Result_Database_Data_Source_Data_Column_Name_Field_Column_Name & "='" & Pset03_Detail_Data_Column_Name(Pset03_Data_Column_Check_Integer) & "'")

                Found_Pset03_Column_Bool = (Found_Pset03_Column.Length = 0)
                If Found_Pset03_Column_Bool = True Then

                    Add_Result_Database_Column(Result_Database_Name_String, Result_Database_Pset_03_Data_Source_Name, Pset03_Detail_Data_Column_Name(Pset03_Data_Column_Check_Integer), Pset03_Detail_Data_Column_Type(Pset03_Data_Column_Check_Integer))

                End If

            Next

        End If


        '------------------------------------------------------------
        'Check for Pset04 Column

        Pset04_Detail_Data_Table = Get_Spesific_Result_Database_Structure(Result_Database_Name_String, Result_Database_Pset_04_Data_Source_Name)

        ' Pset04, Pset05 and Pset06 each expect 8 columns (0 to 7). Their loops are otherwise
        ' identical apart from the data source and the name and type arrays.
        Found_Pset04_Column_Missing_Check = (Pset04_Detail_Data_Table.Rows.Count < 8)

        If Found_Pset04_Column_Missing_Check = True Then

            For Pset04_ProgP_Column_Check_Integer = 0 To 7

                Found_Pset04_Column = Pset04_Detail_Data_Table.Select(Result_Database_Data_Source_Data_Column_Name_Field_Column_Name & "='" & Pset04_Detail_Data_Column_Name(Pset04_ProgP_Column_Check_Integer) & "'")

                Found_Pset04_Column_Bool = (Found_Pset04_Column.Length = 0)

                If Found_Pset04_Column_Bool = True Then

                    Add_Result_Database_Column(Result_Database_Name_String, Result_Database_Pset_04_Data_Source_Name, Pset04_Detail_Data_Column_Name(Pset04_ProgP_Column_Check_Integer), Pset04_Detail_Data_Column_Type(Pset04_ProgP_Column_Check_Integer))

                End If

            Next

        End If

        '------------------------------------------------------------
        'Check for Pset05 Column

        Pset05_Detail_Data_Table = Get_Spesific_Result_Database_Structure(Result_Database_Name_String, Result_Database_Pset_05_Data_Source_Name)

        Found_Pset05_Column_Missing_Check = (Pset05_Detail_Data_Table.Rows.Count < 8)

        If Found_Pset05_Column_Missing_Check = True Then

            ' Pset05 uses the same 0 to 7 bound, and so needs 8-entry name and type arrays.
            For Pset05_ProgP_Column_Check_Integer = 0 To 7

                Found_Pset05_Column = Pset05_Detail_Data_Table.Select(Result_Database_Data_Source_Data_Column_Name_Field_Column_Name & "='" & Pset05_Detail_Data_Column_Name(Pset05_ProgP_Column_Check_Integer) & "'")

                Found_Pset05_Column_Bool = (Found_Pset05_Column.Length = 0)
                If Found_Pset05_Column_Bool = True Then

                    Add_Result_Database_Column(Result_Database_Name_String, Result_Database_Pset_05_Data_Source_Name, Pset05_Detail_Data_Column_Name(Pset05_ProgP_Column_Check_Integer), Pset05_Detail_Data_Column_Type(Pset05_ProgP_Column_Check_Integer))

                End If

            Next

        End If

        '------------------------------------------------------------
        'Check for Pset06 Column

        Pset06_Detail_Data_Table = Get_Spesific_Result_Database_Structure(Result_Database_Name_String, Result_Database_Pset_06_Data_Source_Name)

        Found_Pset06_Column_Missing_Check = (Pset06_Detail_Data_Table.Rows.Count < 8)

        If Found_Pset06_Column_Missing_Check = True Then

            ' Pset06 likewise covers indexes 0 to 7 of its own name and type arrays.
            For Pset06_ProgP_Column_Check_Integer = 0 To 7

                Found_Pset06_Column = Pset06_Detail_Data_Table.Select(Result_Database_Data_Source_Data_Column_Name_Field_Column_Name & "='" & Pset06_Detail_Data_Column_Name(Pset06_ProgP_Column_Check_Integer) & "'")

                Found_Pset06_Column_Bool = (Found_Pset06_Column.Length = 0)
                If Found_Pset06_Column_Bool = True Then

                    Add_Result_Database_Column(Result_Database_Name_String, Result_Database_Pset_06_Data_Source_Name, Pset06_Detail_Data_Column_Name(Pset06_ProgP_Column_Check_Integer), Pset06_Detail_Data_Column_Type(Pset06_ProgP_Column_Check_Integer))

                End If

            Next

        End If
        '------------------------------------------------------------
        'Check for Pset07 Column

        Pset07_Detail_Data_Table = Get_Result_Database_Structure(Result_Database_Name_String, Result_Database_Pset_07_Data_Source_Name)

        ' The column check runs only for 1 to 10 rows, because zero rows is handled as a missing
        ' table. For example, 0 rows goes to the Else branch and creates the table, 7 rows checks
        ' all 11 names, and 11 or more rows goes to the Else branch and does nothing.
        Found_Pset07_Column_Missing_Check = (Pset07_Detail_Data_Table.Rows.Count < 11 And Pset07_Detail_Data_Table.Rows.Count > 0)

        If Found_Pset07_Column_Missing_Check = True Then

            ' Eleven expected names are checked here, indexes 0 to 10 of the Pset07 arrays.
            For Pset07_ProgP_Column_Check_Integer = 0 To 10

                Found_Pset07_Column = Pset07_Detail_Data_Table.Select(Result_Database_Data_Source_Data_Column_Name_Field_Column_Name & "='" & Pset07_Detail_Data_Column_Name(Pset07_ProgP_Column_Check_Integer) & "'")

                Found_Pset07_Column_Bool = (Found_Pset07_Column.Length = 0)

                If Found_Pset07_Column_Bool = True Then

                    Add_Result_Database_Column(Result_Database_Name_String, Result_Database_Pset_07_Data_Source_Name, Pset07_Detail_Data_Column_Name(Pset07_ProgP_Column_Check_Integer), Pset07_Detail_Data_Column_Type(Pset07_ProgP_Column_Check_Integer))

                End If

            Next

        Else

            ' The Else branch is reached both for a complete table and for an empty listing. Only
            ' a count of exactly zero leads to creation.
            Found_Pset07_Table_Missing_Check = (Pset07_Detail_Data_Table.Rows.Count = 0)

            If Found_Pset07_Table_Missing_Check = True Then

                ' The table is created with whatever columns Create_Result_Database_Pset_07_Table
                ' defines. Its structure is not read back or checked again in this run.
                Create_Result_Database_Pset_07_Table(Result_Database_Name_String)

            End If

        End If

        '------------------------------------------------------------
        'Check for Pset Curve Data Column

        Pset_Curve_Data_Table = Get_Spesific_Result_Database_Structure(Result_Database_Pset_Name_Data_Source_Name, Result_Database_Pset_Name_Data_Source_Name)

        ' The curve section passes the Pset-name data source as both the database argument and the
        ' data-source argument. It expects 10 columns (0 to 9).
        Found_Pset_Curve_Column_Missing_Check = (Pset_Curve_Data_Table.Rows.Count < 10)

        If Found_Pset_Curve_Column_Missing_Check = True Then

            For Result_Database_Curve_Column_Check_Integer = 0 To 9

                ' The lookup compares against Curve_Data_Column_Name, which must have at least 10
                ' entries, aligned with Curve_Data_Column_Type.
                Found_Pset_Curve_Column = Pset_Curve_Data_Table.Select(Result_Database_Data_Source_Data_Column_Name_Field_Column_Name & "='" & Curve_Data_Column_Name(Result_Database_Curve_Column_Check_Integer) & "'")

                Found_Pset_Curve_Column_Bool = (Found_Pset_Curve_Column.Length = 0)

                If Found_Pset_Curve_Column_Bool = True Then

                    ' The same source name goes in both argument positions here as well, matching
                    ' the read above, so the column lands where the check looked.
                    Add_Result_Database_Column(Result_Database_Pset_Name_Data_Source_Name, Result_Database_Pset_Name_Data_Source_Name, Curve_Data_Column_Name(Result_Database_Curve_Column_Check_Integer), Curve_Data_Column_Type(Result_Database_Curve_Column_Check_Integer))

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' This handler is declared without a Handles clause and has an empty body, so this code does
    ''' nothing after the structure check finishes.
    ''' </summary>
    Private Sub Check_Result_Database_Structure_BackgroundWorker_RunWorkerCompleted(sender As Object, e As Object)

    End Sub


End Module
