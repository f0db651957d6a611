' Builds and reads the in-memory tables the multi-run form works from. The two Create methods
' rebuild the empty column layouts of the shared Hotspot and Job tables, disposing any earlier
' instance first. The two DB readers open a SQLite connection to Settings.db under Settings_Path,
' load the whole Job or Step table through Fill_Or_Dispose, and return it, or an empty DataTable
' if the connection never opens. The _From_DT helpers then query such a loaded table in memory and
' flatten matching rows into string arrays, using a single "EMPTY" element as the not-found
' marker, so a DB reader must run before them.
Imports System.Data.SQLite

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    '*******************************************
    '*DataTable for the Multi_Run that contains 
    '*the HotSpot related info from the DB
    '*******************************************

    Private Sub Create_Hotspot_DataTable()

        ' Disposing the previous table releases it each time the layout is rebuilt; on the first
        ' call the field is Nothing and this step is skipped.
        If Hotspot_DataTable IsNot Nothing Then
            Hotspot_DataTable.Dispose()
        End If

        ' Columns get only a name and a type; no primary key or constraints are set, so duplicate
        ' Recipe_ID/Step_ID pairs are not rejected.
        Hotspot_DataTable = New DataTable
        Hotspot_DataTable.Columns.Add("Recipe_ID", GetType(Short))
        Hotspot_DataTable.Columns.Add("Step_ID", GetType(Short))

        Hotspot_DataTable.Columns.Add("Spot_Name", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Code", GetType(String))

        Hotspot_DataTable.Columns.Add("Hotspot_ID", GetType(Short))
        Hotspot_DataTable.Columns.Add("X_Axis", GetType(String))
        Hotspot_DataTable.Columns.Add("Y_Axis", GetType(String))

        Hotspot_DataTable.Columns.Add("Z_Axis", GetType(String))
        Hotspot_DataTable.Columns.Add("GasCode", GetType(String))
        Hotspot_DataTable.Columns.Add("GasTime", GetType(String))
        Hotspot_DataTable.Columns.Add("LedCode", GetType(String))
        Hotspot_DataTable.Columns.Add("LedVal", GetType(Short))
        Hotspot_DataTable.Columns.Add("Camera1Exp", GetType(String))
        Hotspot_DataTable.Columns.Add("Camera2Exp", GetType(Short))
        Hotspot_DataTable.Columns.Add("Camera1Gain", GetType(Short))
        Hotspot_DataTable.Columns.Add("Camera2Gain", GetType(String))
        Hotspot_DataTable.Columns.Add("PatmaxTime", GetType(Short))

    End Sub

    '*******************************************
    '*Function that read from DB the Recipe/Job
    '*related information
    '*******************************************

    Private Function Read_Job_Data_From_DB() As DataTable
        Dim dtTable As DataTable
        dtTable = New DataTable
        ' The database file is always Settings.db inside Settings_Path, and the connection string
        ' carries no other options.
        Dim DB_Path As String = "Data Source=" & Settings_Path & "\Settings.db"
        Dim SelectSQL As String
        Dim m_dbConnection As New SQLiteConnection(DB_Path)
        Dim _dAdapter As SQLiteDataAdapter
        Dim _dSet As DataSet

        ' An open failure is swallowed here; the state check below then skips the query and the
        ' method returns the empty table created above.
        Try
            m_dbConnection.Open()
        Catch ex As Exception
        End Try

        Dim con As Boolean = (m_dbConnection.State = ConnectionState.Open)

        If con Then
            SelectSQL = "SELECT * FROM Job"
            _dSet = New DataSet
            _dAdapter = New SQLiteDataAdapter()

            _dAdapter.SelectCommand = New SQLiteCommand(SelectSQL, m_dbConnection)

            ' Fill_Or_Dispose receives the adapter, the dataset and the connection, and the rows
            ' are then taken from the dataset's first table.
            Fill_Or_Dispose(_dAdapter, _dSet, m_dbConnection)
            dtTable = _dSet.Tables(0)

            ' The table reference taken above is what gets returned once the command, adapter and
            ' dataset are disposed.
            _dAdapter.SelectCommand.Dispose()
            _dAdapter.Dispose()
            _dSet.Dispose()
        End If

        ' Close and Dispose run whether or not the open succeeded, and any exception they raise is
        ' ignored.
        Try
            m_dbConnection.Close()
            m_dbConnection.Dispose()
        Catch ex As Exception
        End Try

        Read_Job_Data_From_DB = dtTable

    End Function

    '*******************************************
    '*Function that read from DB the Recipe/Job
    '*related information
    '*******************************************

    Private Function Read_Job_Data_From_DT(table As DataTable, Job_ID As Integer) As String()
        Read_Job_Data_From_DT = New String() {}
        Dim rows() As DataRow
        ' The filter is built from the integer; for example, Job_ID 3 gives "Job_ID = 3". The
        ' table must have a Job_ID column, or Select throws.
        rows = table.Select("Job_ID = " + Job_ID.ToString)

        ' Only an exact single match is accepted; zero or several matching jobs both yield the
        ' one-element {"EMPTY"} result.
        If rows.Length = 1 Then
            Read_Job_Data_From_DT = New String(rows(0).ItemArray.Length - 1) {}

            For i As Integer = 0 To rows(0).ItemArray.Length - 1
                ' Each column is converted with ToString in table order, so index i of the result
                ' is column i of the row; DBNull values become empty strings.
                Read_Job_Data_From_DT.SetValue(rows(0).ItemArray(i).ToString, i)
            Next

        Else
            Read_Job_Data_From_DT = New String(0) {}
            Read_Job_Data_From_DT.SetValue("EMPTY", 0)
        End If
    End Function

    '*******************************************
    '*DataTable for the Multi_Run that contains 
    '*the Job related info from the DB
    '*******************************************

    Private Sub Create_Job_DataTable()

        If Job_DataTable IsNot Nothing Then
            Job_DataTable.Dispose()
        End If

        Job_DataTable = New DataTable
        Job_DataTable.Columns.Add("Recipe_ID", GetType(String))
        ' A column added without a type defaults to String.
        Job_DataTable.Columns.Add("Recipe_Name")
        Job_DataTable.Columns.Add("Recipe_Desc")
        Job_DataTable.Columns.Add("Num_Of_Steps", GetType(Short))

        Job_DataTable.Columns.Add("Recipe_Version", GetType(Short))
        Job_DataTable.Columns.Add("Recipe_User")
        Job_DataTable.Columns.Add("Recipe_Code", GetType(String))

        Job_DataTable.Columns.Add("Glass_XSize", GetType(Short))
        Job_DataTable.Columns.Add("Glass_YSize", GetType(Short))
        Job_DataTable.Columns.Add("Pmask_XSize", GetType(Short))
        Job_DataTable.Columns.Add("Pmask_YSize", GetType(Short))
        Job_DataTable.Columns.Add("Detect_Flat", GetType(Short))
        Job_DataTable.Columns.Add("Detectz_Thck", GetType(Short))
        Job_DataTable.Columns.Add("Laser_Flat", GetType(Short))
        Job_DataTable.Columns.Add("Encap_Measured", GetType(Short))
        Job_DataTable.Columns.Add("Stack_Name")
        Job_DataTable.Columns.Add("Feature_Count")
        Job_DataTable.Columns.Add("First_Glass", GetType(Short))
    End Sub

    '*******************************************
    '*Function that read from DB the Step/Point
    '*related information
    '*******************************************

    Private Function Read_Step_Data_From_DB() As DataTable
        Dim dtTable As DataTable
        dtTable = New DataTable
        Dim DB_Path As String = "Data Source=" & Settings_Path & "\Settings.db"

        Dim SelectSQL As String

        Dim m_dbConnection As New SQLiteConnection(DB_Path)
        Dim _dAdapter As SQLiteDataAdapter
        Dim _dSet As DataSet

        Try
            m_dbConnection.Open()
        Catch ex As Exception
        End Try

        Dim con As Boolean = (m_dbConnection.State = ConnectionState.Open)

        If con Then
            ' Follows the same load pattern as Read_Job_Data_From_DB, but reads the whole Step
            ' table for every job.
            SelectSQL = "SELECT * FROM Step"
            _dSet = New DataSet
            _dAdapter = New SQLiteDataAdapter()

            _dAdapter.SelectCommand = New SQLiteCommand(SelectSQL, m_dbConnection)

            Fill_Or_Dispose(_dAdapter, _dSet, m_dbConnection)
            dtTable = _dSet.Tables(0)

            _dAdapter.SelectCommand.Dispose()
            _dAdapter.Dispose()
            _dSet.Dispose()
        End If

        Try
            m_dbConnection.Close()
            m_dbConnection.Dispose()
        Catch ex As Exception
        End Try

        Read_Step_Data_From_DB = dtTable
    End Function

    '*******************************************
    '*Function that read from DB the Step/Point
    '*related information
    '*******************************************

    Private Function Read_Step_Data_From_DT(table As DataTable, Job_ID As Integer, Step_ID As Integer) As String()
        Read_Step_Data_From_DT = New String() {}
        Dim rows() As DataRow
        ' Both keys must match; for example, Job_ID 2 and Step_ID 5 give "Job_ID = 2 AND Step_ID =
        ' 5". A duplicated step row makes the lookup return {"EMPTY"}.
        rows = table.Select("Job_ID = " + Job_ID.ToString + " AND Step_ID = " + Step_ID.ToString)

        If rows.Length = 1 Then
            Read_Step_Data_From_DT = New String(rows(0).ItemArray.Length - 1) {}

            For i As Integer = 0 To rows(0).ItemArray.Length - 1
                Read_Step_Data_From_DT.SetValue(rows(0).ItemArray(i).ToString, i)
            Next

        Else
            Read_Step_Data_From_DT = New String(0) {}
            Read_Step_Data_From_DT.SetValue("EMPTY", 0)
        End If
    End Function

    '*******************************************
    '*Function that read from DB the Step/Point
    '*related Properties
    '*******************************************

    Private Function Read_Step_Properties_From_DT(table As DataTable, Job_ID As Integer) As String()
        Read_Step_Properties_From_DT = New String() {}
        Dim rows() As DataRow
        rows = table.Select("Job_ID = " + Job_ID.ToString)

        ' Unlike the lookups above, any number of matches is accepted, and one string is returned
        ' per matching step row.
        If rows.Length > 0 Then
            Read_Step_Properties_From_DT = New String(rows.Length - 1) {}

            For i As Integer = 0 To rows.Length - 1
                ' Only the value at column position 5 is kept, trimmed, so the Step table's column
                ' order decides which field this reads; a table with fewer than six columns throws
                ' here.
                Read_Step_Properties_From_DT.SetValue(rows(i).ItemArray(5).ToString.Trim, i)
            Next

        Else
            ' A job with no steps gives {"EMPTY"}, which has the same length as a one-step result,
            ' so callers must compare the content.
            Read_Step_Properties_From_DT = New String(0) {}
            Read_Step_Properties_From_DT.SetValue("EMPTY", 0)
        End If
    End Function

End Class
