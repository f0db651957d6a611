' Builds and edits in-memory hotspot rows keyed by Pset and hotspot ID, and reads the Job table of
' the settings SQLite database into string arrays. Hotspot rows are added, updated whole or by one
' column, and deleted, each located by a Select filter on Pset_ID and Hotspot_ID. The add and
' update paths write to Settings_Hotspot_DataTable, while Create_Hotspot_DataTable rebuilds
' Hotspot_DataTable with the same 19 columns in the same order. Job data flows from
' Read_Job_Data_From_DB, which returns the whole Job table, into Read_Job_Data_From_DT or
' Read_Job_Name_From_DT, which turn it into one record or a name list. Both readers return a
' one-element array holding "Not Found" when nothing matches, so callers must check for that
' marker.
Imports DevExpress.XtraBars
Imports System.Runtime.InteropServices.JavaScript.JSType
Imports DevExpress.Office.Utils
Imports DevExpress.Charts.Model
Imports System.Data.SQLite
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.XtraScheduler.Drawing
Imports TELVIRIX.Saying
Imports DevExpress.Office.Drawing
Imports DevExpress.XtraReports.Design.DataInspector
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Newtonsoft.Json
Imports System.Management
Imports DevExpress.Utils.Drawing
Imports TELVIRIX.Seagull
Imports System.Web.UI.WebControls
Imports TELVIRIX.Morel
Imports System.Net.NetworkInformation
Imports DevExpress.XtraGrid.Frames
Imports SGL

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Replaces Hotspot_DataTable with a fresh empty table whose column order matches the parameter
    ''' order of the add and update methods below.
    ''' </summary>
    Private Sub Create_Hotspot_DataTable()
        ' On the first call the table is Nothing, and only the new one is built.
        If Hotspot_DataTable Is Nothing = False Then
            Hotspot_DataTable.Dispose()
        End If

        Hotspot_DataTable = New DataTable

        Hotspot_DataTable.Columns.Add("Pset_ID", GetType(Short))
        Hotspot_DataTable.Columns.Add("Hotspot_ID", GetType(Short))
        Hotspot_DataTable.Columns.Add("Hotspot_Tool_Name", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Size", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Parameter_ID", GetType(Short))
        Hotspot_DataTable.Columns.Add("Hotspot_Properities", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Position_Value", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Position_Offset_Value", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Start_Color", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_OK_Color", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_NG_Color", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Oval_Type", GetType(Short))
        Hotspot_DataTable.Columns.Add("Hotspot_Starting_Condition_Properties", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Pset_Check", GetType(Short))
        Hotspot_DataTable.Columns.Add("Hotspot_Torque_Value_Unit", GetType(Short))
        Hotspot_DataTable.Columns.Add("Hotspot_Starting_Condition_Output_Properties", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Starting_Condition_All_Signal", GetType(Short))
        Hotspot_DataTable.Columns.Add("Hotspot_Socket_Tray_Properties", GetType(String))
        Hotspot_DataTable.Columns.Add("Hotspot_Socket_Properties", GetType(String))
    End Sub

    Private Sub Add_Hotspot_Data_Transfer(ByVal Pset_ID As Integer, ByVal Hotspot_ID As Integer, ByVal Hotspot_Tool_Name As String, ByVal Hotspot_Size As String, ByVal Hotspot_Parameter_ID As Integer, ByVal Hotspot_Properities As String, ByVal Hotspot_Position_Value As String, ByVal Hotspot_Position_Offset_Value As String _
                                          , ByVal Hotspot_Start_Color As String, ByVal Hotspot_OK_Color As String, ByVal Hotspot_NG_Color As String, ByVal Hotspot_Oval_Type As Integer, ByVal Hotspot_Starting_Condition_Properties As String, ByVal Hotspot_Pset_Check As Integer, ByVal Hotspot_Torque_Value_Unit As Integer, ByVal Hotspot_Starting_Condition_Output_Properties As String, ByVal Hotspot_Starting_Condition_All_Signal As Integer, ByVal Hotspot_Socket_Tray_Properties As String, ByVal Hotspot_Socket_Properties As String)

        ' Appends a row without checking for an existing Pset_ID and Hotspot_ID pair, so adding
        ' the same IDs twice gives two rows, and the update methods then touch only the first.
        ' Values go in by position, so argument order must match the table's columns. Some fields
        ' are trimmed and others go through Space_Remove, and any field passed to .Trim must not
        ' be Nothing, or a NullReferenceException is raised.
        Settings_Hotspot_DataTable.Rows.Add(Pset_ID, Hotspot_ID, Space_Remove(Hotspot_Tool_Name), Space_Remove(Hotspot_Size), Hotspot_Parameter_ID, Space_Remove(Hotspot_Properities), Space_Remove(Hotspot_Position_Value), Hotspot_Position_Offset_Value.Trim, Space_Remove(Hotspot_Start_Color), Hotspot_OK_Color.Trim, Space_Remove(Hotspot_NG_Color), Hotspot_Oval_Type, Hotspot_Starting_Condition_Properties.Trim, Hotspot_Pset_Check, Hotspot_Torque_Value_Unit, _
                                             Space_Remove(Hotspot_Starting_Condition_Output_Properties), Hotspot_Starting_Condition_All_Signal, Hotspot_Socket_Tray_Properties, Hotspot_Socket_Properties)
    End Sub

    ''' <summary>
    ''' Changes one column, chosen by ordinal index, in the first row matching both IDs. If no row
    ''' matches, nothing happens and no error is reported. Change_Value is always stored as a string
    ''' after Space_Remove, so for a Short column the DataTable must be able to convert it, or the
    ''' assignment throws.
    ''' </summary>
    Private Sub Hotspot_Single_Data_Transfer(ByVal Pset_ID As Integer, ByVal Hotspot_ID As Integer, ByVal index As Integer, ByVal Change_Value As String)
        Dim datasrow() As DataRow
        Dim datatableh As DataTable
        Dim dataexist As Boolean

        datatableh = Settings_Hotspot_DataTable

        ' The filter compares both IDs as numeric literals, and only element 0 of the returned
        ' array is used below.
        datasrow = datatableh.Select("Pset_ID=" & Pset_ID.ToString & "AND Hotspot_ID=" & Hotspot_ID.ToString)

        dataexist = datasrow.Length > 0

        If dataexist Then
            datasrow(0).Item(index) = Space_Remove(Change_Value)
        End If

    End Sub

    ''' <summary>
    ''' Overwrites every column of the first matching row by position, including the two key
    ''' columns, which receive the same values used to find the row. Unlike
    ''' Add_Hotspot_Data_Transfer, the NG color is trimmed here, while the offset, OK color and
    ''' starting-condition fields go through Space_Remove. The socket tray and socket properties are
    ''' stored exactly as given.
    ''' </summary>
    Private Sub Hotspot_Data_Transfer(ByVal Pset_ID As Integer, ByVal Hotspot_ID As Integer, ByVal Hotspot_Tool_Name As String, ByVal Hotspot_Size As String, ByVal Hotspot_Parameter_ID As Integer, ByVal Hotspot_Properities As String, ByVal Hotspot_Position_Value As String, ByVal Hotspot_Position_Offset_Value As String _
                                          , ByVal Hotspot_Start_Color As String, ByVal Hotspot_OK_Color As String, ByVal Hotspot_NG_Color As String, ByVal Hotspot_Oval_Type As Integer, ByVal Hotspot_Starting_Condition_Properties As String, ByVal Hotspot_Pset_Check As Integer, ByVal Hotspot_Torque_Value_Unit As Integer, ByVal Hotspot_Starting_Condition_Output_Properties As String, ByVal Hotspot_Starting_Condition_All_Signal As Integer, ByVal Hotspot_Socket_Tray_Properties As String, ByVal Hotspot_Socket_Properties As String)
        Dim datasrow() As DataRow
        Dim datatableh As DataTable
        Dim dataexist As Boolean

        datatableh = Settings_Hotspot_DataTable

        datasrow = datatableh.Select("Pset_ID=" & Pset_ID.ToString & "AND Hotspot_ID=" & Hotspot_ID.ToString)

        dataexist = datasrow.Length > 0

        If dataexist Then

            ' Ordinals 0 to 18 must follow the column order of Settings_Hotspot_DataTable, so
            ' inserting a column there shifts every write after it.
            datasrow(0).Item(0) = Pset_ID
            datasrow(0).Item(1) = Hotspot_ID
            datasrow(0).Item(2) = Space_Remove(Hotspot_Tool_Name)
            datasrow(0).Item(3) = Space_Remove(Hotspot_Size)
            datasrow(0).Item(4) = Hotspot_Parameter_ID
            datasrow(0).Item(5) = Space_Remove(Hotspot_Properities)
            datasrow(0).Item(6) = Space_Remove(Hotspot_Position_Value)
            datasrow(0).Item(7) = Space_Remove(Hotspot_Position_Offset_Value)
            datasrow(0).Item(8) = Space_Remove(Hotspot_Start_Color)
            datasrow(0).Item(9) = Space_Remove(Hotspot_OK_Color)
            datasrow(0).Item(10) = Hotspot_NG_Color.Trim
            datasrow(0).Item(11) = Hotspot_Oval_Type
            datasrow(0).Item(12) = Space_Remove(Hotspot_Starting_Condition_Properties)
            datasrow(0).Item(13) = Hotspot_Pset_Check
            datasrow(0).Item(14) = Hotspot_Torque_Value_Unit
            datasrow(0).Item(15) = Space_Remove(Hotspot_Starting_Condition_Output_Properties)
            datasrow(0).Item(16) = Hotspot_Starting_Condition_All_Signal
            datasrow(0).Item(17) = Hotspot_Socket_Tray_Properties
            datasrow(0).Item(18) = Hotspot_Socket_Properties

        End If

    End Sub

    ''' <summary>
    ''' Removes all rows of the given table that match both IDs. A table lacking either column makes
    ''' Select throw.
    ''' </summary>
    Private Sub Delete_Hotspot_Data(ByVal table As DataTable, ByVal Pset_ID As Integer, ByVal Hotspot_ID As Integer)
        Dim DataExist As Boolean
        Dim DataRows() As DataRow
        Dim SearchMax, SearchMin As Integer

        DataRows = table.Select(("Pset_ID" & ("=" & (Pset_ID.ToString _
                        & "AND Hotspot_ID=" _
                        & (Hotspot_ID.ToString _
                            & ""))))) 'Execute a SELECT query


        DataExist = DataRows.Length > 0

        If DataExist Then
            SearchMax = DataRows.Length() - 1

            For SearchMin = 0 To SearchMax
                ' Rows.Remove takes the row out entirely rather than marking it Deleted, so a data
                ' adapter would not see a deletion to send. Looping over the Select array instead
                ' of table.Rows keeps the indexes steady while rows disappear.
                table.Rows.Remove(DataRows(SearchMin))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Loads the whole Job table from Settings.db into a new DataTable. If the database cannot be
    ''' opened, the error is swallowed and an empty table with no columns is returned.
    ''' </summary>
    Private Function Read_Job_Data_From_DB() As System.Data.DataTable
        Dim SqlConnectionString As String
        Dim temp_table As DataTable
        temp_table = New DataTable
        Dim sqlConnection1 As SQLiteConnection
        Dim connected As Boolean
        Dim SQLDataAdapter1 As SQLiteDataAdapter
        Dim DS As DataSet
        Dim QueryString As String

        ' The database file is Settings.db in Settings_Path.
        SqlConnectionString = "Data Source = " & Settings_Path & "Settings.db;" & "Version=3"

        sqlConnection1 = New SQLiteConnection(SqlConnectionString)

        Try
            sqlConnection1.Open()
        Catch ex As Exception
        End Try

        ' Only the connection state decides whether to query, and a failed Open leaves it Closed.
        connected = sqlConnection1.State = ConnectionState.Open

        Try
        If connected Then

            QueryString = "SELECT * FROM Job"

            DS = New DataSet

            SQLDataAdapter1 = New SQLiteDataAdapter

            SQLDataAdapter1.SelectCommand = New SQLiteCommand(QueryString, sqlConnection1)

            ' Errors from Fill, such as a missing Job table, are not caught here: the Finally
            ' block still closes the connection, and then the exception reaches the caller.
            SQLDataAdapter1.Fill(DS)

            temp_table = DS.Tables(0)

            SQLDataAdapter1.SelectCommand.Dispose()

            SQLDataAdapter1.Dispose()

            DS.Dispose()

        End If

        Finally
        ' Close and Dispose are wrapped so that a failure there neither replaces an exception from
        ' the query nor stops the table from being returned.
        Try
            sqlConnection1.Close()

            sqlConnection1.Dispose()
        Catch ex As Exception
        End Try
        End Try

        Return temp_table

    End Function

    ''' <summary>
    ''' Returns the fields of the row whose Job_ID matches, laid out in the order of
    ''' Job_Record_Columns.
    ''' </summary>
    Private Function Read_Job_Data_From_DT(ByVal table As DataTable, ByVal Job_ID As Integer) As String()
        Dim datasrow() As DataRow
        Dim dataexist As Boolean
        Dim result() As String
        Dim x, maxx As Integer

        datasrow = table.Select("Job_ID" & "=" & Job_ID.ToString)

        ' Exactly one match is required, so both zero rows and duplicate Job_IDs give the
        ' one-element "Not Found" array.
        dataexist = datasrow.Length = 1

        If dataexist = False Then
            ReDim result(0)
            result(0) = "Not Found"
        Else
            ' The record in the window's order (Job_Record_Columns); a place without a column is "".
            ReDim result(Job_Record_Columns.Length - 1)

            maxx = Job_Record_Columns.Length - 1

            x = 0

            Do Until x > maxx
                ' DBNull values become "" through ToString before Space_Remove. For example, with
                ' Job_Record_Columns = {"A", "", "Z"} where Z is not a column of table, the result
                ' has three entries, and only the first can hold data.
                If Job_Record_Columns(x) <> "" AndAlso table.Columns.Contains(Job_Record_Columns(x)) Then result(x) = Space_Remove(datasrow(0).Item(Job_Record_Columns(x)).ToString) Else result(x) = ""
                x = x + 1
            Loop


        End If

        Return result
    End Function

    ''' <summary>
    ''' Lists every row as its first column, " - ", and then its second column after Space_Remove; a
    ''' row (7, name) gives "7 - " followed by the cleaned name. Columns are read by position, so
    ''' the table needs at least two, and an empty table gives {"Not Found"}.
    ''' </summary>
    Private Function Read_Job_Name_From_DT(ByVal table As DataTable) As String()
        Dim x, maxx As Integer
        Dim datasrow() As DataRow
        Dim result() As String
        Dim dataexist As Boolean

        ' Select with no filter returns every row of the table.
        datasrow = table.Select

        dataexist = datasrow.Length > 0

        If dataexist = False Then
            ReDim result(0)
            result(0) = "Not Found"
        Else
            ReDim result(datasrow.Length - 1)

            maxx = datasrow.Length - 1

            x = 0

            Do Until x > maxx
                result(x) = datasrow(x).ItemArray(0).ToString & " - " & Space_Remove(datasrow(x).ItemArray(1).ToString)
                x = x + 1
            Loop
        End If


        Return result

    End Function

End Class
