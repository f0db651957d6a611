' Checks the SQLite database for stored tool data and keeps the tool, Pset and Hotspot tables of
' the settings form in step. Read_Hotspot_Tool_Work_From_DB opens Program_Data.sqlite under
' Settings_Path, looks up Tool_Data by Tool_ID, and reports whether any row exists, closing and
' disposing the connection before it returns. The other methods build, add, update, rename and
' delete rows in Settings_Tool_DataTable, Settings_Pset_DataTable and Settings_Hotspot_DataTable.
' A rename is split into one method per table, and the methods share no state beyond those table
' fields. Every method that filters with DataTable.Select first doubles apostrophes, because the
' value sits inside a quoted filter literal.
Imports System.Data.SQLite

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "Hotspot Specific Functions"

    ''' <summary>
    ''' Returns True only when the connection opens and the query yields at least one row; a failed
    ''' open, a failed fill or zero rows all give False.
    ''' </summary>
    Private Function Read_Hotspot_Tool_Work_From_DB(ByVal Name As String) As Boolean

        Dim Read_Successful As Boolean = False

        Dim DBConnection As SQLiteConnection

        ' The database file is expected directly inside Settings_Path.
        Dim DB_Path As String = "Data Source=" & Me.Settings_Path & "\Program_Data.sqlite;Integrated Security=true;" ' Daten Quelle festlegen

        DBConnection = New SQLiteConnection(DB_Path) ' Verbindung anlegen

        Dim Query_Command As String

        Dim descr As SQLiteDataAdapter ' Datenadapter
        Dim ds As DataSet ' Benötigtes Dataset

        Dim ds_exists As Boolean ' Prüfvariable

        Dim tableaffected As Integer ' Betroffene Datensätze

        '******* Verbindung muss geöffnet werden *****

        Dim Connection_Open As Boolean

        ' Open errors are swallowed here; the state check below decides whether the query runs at
        ' all.
        Try ' Mögliche Fehler abfangen

            DBConnection.Open()

        Catch ex As Exception

        End Try

        Connection_Open = (DBConnection.State = ConnectionState.Open)

        If Connection_Open = True Then

            Query_Command = "SELECT * FROM Tool_Data WHERE Tool_ID = @Tool_ID" 'Füllt ds mit den benötigten Daten aus der DB 

            ds = New DataSet
            descr = New SQLiteDataAdapter

            descr.SelectCommand = New SQLiteCommand(Query_Command, DBConnection)
            ' Name is bound as a parameter, so unlike the Select filters further down it needs no
            ' apostrophe escaping.
            descr.SelectCommand.Parameters.AddWithValue("@Tool_ID", Name)

            Try

                descr.Fill(ds)

                ' prüfen ob Daten vorhanden sind
                tableaffected = ds.Tables(0).Rows.Count

                ds_exists = tableaffected > 0

                If ds_exists = True Then
                    Read_Successful = True
                Else
                    Read_Successful = False
                End If

            Catch ex As Exception

                Read_Successful = False

            Finally

                ' Disposal sits in Finally, so the command, adapter and dataset are released
                ' whether or not Fill threw; the dataset is only used for its row count.
                descr.SelectCommand.Dispose()
                descr.Dispose()
                ds.Dispose()

            End Try

        Else

            Read_Successful = False

        End If

        ' Closing has its own Try, so a failure here cannot change the result already decided
        ' above.
        Try

            DBConnection.Close() ' Verbindung wieder schließen
            DBConnection.Dispose()

        Catch ex As Exception

        End Try

        Return Read_Successful

    End Function

    ''' <summary>
    ''' Throws away any previous Tool_DataTable and rebuilds it empty, with eleven columns in the
    ''' same order as Add_Tool_Data_Transfer's parameters.
    ''' </summary>
    Private Sub Create_Tool_DataTable()
        If Not Tool_DataTable Is Nothing Then
            Tool_DataTable.Dispose()
        End If
        Tool_DataTable = New DataTable
        Tool_DataTable.Columns.Add("Tool_Name", GetType(String))
        ' Tool_ID and the three mode columns are Int16, so values stored in them must lie between
        ' -32768 and 32767.
        Tool_DataTable.Columns.Add("Tool_ID", GetType(Int16))
        Tool_DataTable.Columns.Add("Tool_Type", GetType(String))
        Tool_DataTable.Columns.Add("Tool_Serial", GetType(String))
        Tool_DataTable.Columns.Add("Tool_Communication_Parameter", GetType(String))
        Tool_DataTable.Columns.Add("Tool_Tightening_Mode", GetType(Int16))
        Tool_DataTable.Columns.Add("Tool_Torque_Curve_Mode", GetType(Int16))
        Tool_DataTable.Columns.Add("Tool_Enable_Mode", GetType(Int16))
        Tool_DataTable.Columns.Add("Tool_Starting_Conditions", GetType(String))
        Tool_DataTable.Columns.Add("Tool_Last_Tightening_ID", GetType(String))
        Tool_DataTable.Columns.Add("Tool_Inpos_Properties", GetType(String))
    End Sub
    ''' <summary>
    ''' Rows.Add maps values to columns by position, so the argument order must match the column
    ''' order of Settings_Tool_DataTable; no check is made for an existing row with the same name or
    ''' ID.
    ''' </summary>
    Private Sub Add_Tool_Data_Transfer(ByVal Name As String, ByVal Tool_ID As Integer, ByVal Tool_Type As String, ByVal Tool_Serial As String, ByVal Tool_Communication_Parameter As String, ByVal Tool_Tightening_Mode As Integer, ByVal Tool_Torque_Curve_Mode As Integer, ByVal Tool_Enable_Mode As Integer, ByVal Tool_Starting_Conditions As String, ByVal Tool_Last_Tightening_ID As String, ByVal Tool_Inpos_Properties As String)

        Settings_Tool_DataTable.Rows.Add(Name, Tool_ID, Tool_Type, Tool_Serial, Tool_Communication_Parameter, Tool_Tightening_Mode, Tool_Torque_Curve_Mode, Tool_Enable_Mode, Tool_Starting_Conditions, Tool_Last_Tightening_ID, Tool_Inpos_Properties)

    End Sub
    ''' <summary>
    ''' Renames only when exactly one row has the old name; zero or duplicate matches leave the
    ''' table unchanged.
    ''' </summary>
    Private Sub Tool_Name_Change(ByVal Old_Name As String, ByVal Name As String)

        Dim DataTable_Tool As DataTable = Settings_Tool_DataTable
        Dim Tool_Datarows() As DataRow
        Dim new_name As Boolean = False
        Dim DB_exists As Boolean

        ' Doubling apostrophes keeps the Select literal valid; for example, Tool'A becomes the
        ' filter Tool_Name = 'Tool''A'.
        new_name = Not Old_Name.Contains("'")
        If new_name = False Then
            Old_Name = Old_Name.Replace("'", "''")
        End If

        ' Datensatz mit dem Name 
        Tool_Datarows = DataTable_Tool.Select("Tool_Name = '" & Old_Name & "'")
        ' Prüfen der Zeilenanzahl
        DB_exists = Tool_Datarows.Length = 1

        If DB_exists = True Then
            Tool_Datarows(0).Item(0) = Name ' Name des Tools ändern
        Else
            ' Nichts machen, da keine Datenbank vorhanden
        End If

    End Sub
    ''' <summary>
    ''' Finds Pset rows whose Handling_Device equals the old name and rewrites column 4 of each one;
    ''' Handling_Device itself is not changed here.
    ''' </summary>
    Private Sub Pset_Tool_Name_Change(ByVal Old_Name As String, ByVal Name As String)

        Dim DataTable_Pset As DataTable = Settings_Pset_DataTable
        Dim Pset_Datarows() As DataRow
        Dim new_name As Boolean = False
        Dim Pset_Row_Count As Integer
        Dim loop_value As Integer
        Dim new_pset_assignement_name As String
        Dim mysearch_name As String

        ' The escaped copy is used only for the filter, so Old_Name keeps its single apostrophes
        ' for the text Replace below.
        mysearch_name = Old_Name

        new_name = Not mysearch_name.Contains("'")
        If new_name = False Then
            mysearch_name = mysearch_name.Replace("'", "''") 'Replace for finding apostroph in string
        End If
        ' Datensatz mit dem Name 
        Pset_Datarows = DataTable_Pset.Select("Handling_Device = '" & mysearch_name & "'")

        If Pset_Datarows.Length > 0 Then ' Prüfen ob Zeilen gefunden wurden

            Pset_Row_Count = Pset_Datarows.Length - 1
            loop_value = 0
            While loop_value <= Pset_Row_Count

                ' Replaces every substring occurrence of Old_Name; for example, renaming Tool_A to
                ' Tool_B turns "Tool_A" into "Tool_B".
                new_pset_assignement_name = Pset_Datarows(loop_value)(4).ToString.Replace(Old_Name, Name)
                Pset_Datarows(loop_value)(4) = new_pset_assignement_name

                loop_value += 1
            End While


        End If

    End Sub
    ''' <summary>
    ''' Unlike Tool_Name_Change, this updates every matching Hotspot row, not just a single match.
    ''' </summary>
    Private Sub Hotspot_Tool_Name_Change(ByVal Old_Name As String, ByVal Name As String)

        Dim DataTable_Hotspot As DataTable = Settings_Hotspot_DataTable
        Dim Hotspot_Datarows() As DataRow
        Dim Hotspot_Row_Count As Integer
        Dim loop_value As Integer
        Dim new_name As Boolean = False

        new_name = Not Old_Name.Contains("'")
        If new_name = False Then
            Old_Name = Old_Name.Replace("'", "''")
        End If

        ' Datensätze mit dem Name 
        Hotspot_Datarows = DataTable_Hotspot.Select("Hotspot_Tool_Name = '" & Old_Name & "'")

        If Hotspot_Datarows.Length > 0 Then ' Prüfen ob Zeilen gefunden wurden

            Hotspot_Row_Count = Hotspot_Datarows.Length - 1
            loop_value = 0
            While loop_value <= Hotspot_Row_Count

                ' Name is written unescaped; only the filter literal needed doubled apostrophes.
                Hotspot_Datarows(loop_value).Item(2) = Name ' Name des Tools ändern

                loop_value += 1
            End While

        End If

    End Sub
    ''' <summary>
    ''' Works on any table that has a Tool_Name column, so the caller chooses which table to delete
    ''' from.
    ''' </summary>
    Private Sub Delete_Tool_Data(ByVal table As DataTable, ByVal Name As String)

        Dim Hotspot_Datarows() As DataRow
        Dim new_name As Boolean

        new_name = Name.Contains("'")
        If new_name = True Then
            Name = Name.Replace("'", "''")
        End If

        ' Rows die aus der Konfiguration gelöscht werden sollen
        Hotspot_Datarows = table.Select("Tool_Name = '" & Name & "'")

        Dim delete_rows_count As Boolean

        ' Removes the row only when exactly one row matches, so duplicate tool names are left in
        ' place.
        delete_rows_count = (Hotspot_Datarows.Length = 1) ' Bei 1 löschen geht das ohne Fehler

        If delete_rows_count = True Then
            ' Rows.Remove takes the row out of the collection instead of marking it deleted, so no
            ' Deleted row state remains for it.
            table.Rows.Remove(Hotspot_Datarows(0))
        End If

    End Sub
    ''' <summary>
    ''' Matches the Name argument against the Tool_ID column and overwrites all eleven columns of
    ''' the first match only; if nothing matches, no row is added.
    ''' </summary>
    Private Sub Tool_Data_Transfer(ByVal Name As String, ByVal Tool_ID As Integer, ByVal Tool_Type As String, ByVal Tool_Serial As String, ByVal Tool_Communication_Parameter As String, ByVal Tool_Tightening_Mode As Integer, ByVal Tool_Torque_Curve_Mode As Integer, ByVal Tool_Enable_Mode As Integer, ByVal Tool_Starting_Conditions As String, ByVal Tool_Last_Tightening_ID As String, ByVal Tool_Inpos_Properties As String)

        Dim DataTable_Tool As DataTable = Settings_Tool_DataTable
        Dim Tool_Datarows() As DataRow
        Dim new_name As String
        Dim DB_exists As Boolean

        new_name = Name
        If new_name.Contains("'") Then
            new_name = new_name.Replace("'", "''")
        End If
        Tool_Datarows = DataTable_Tool.Select("Tool_ID = '" & new_name & "'")

        DB_exists = Tool_Datarows.Length > 0

        If DB_exists = True Then

            ' Column 0 receives the unescaped Name; new_name serves only in the filter.
            Tool_Datarows(0).Item(0) = Name
            Tool_Datarows(0).Item(1) = Tool_ID
            Tool_Datarows(0).Item(2) = Tool_Type
            Tool_Datarows(0).Item(3) = Tool_Serial
            Tool_Datarows(0).Item(4) = Tool_Communication_Parameter
            Tool_Datarows(0).Item(5) = Tool_Tightening_Mode
            Tool_Datarows(0).Item(6) = Tool_Torque_Curve_Mode
            Tool_Datarows(0).Item(7) = Tool_Enable_Mode
            Tool_Datarows(0).Item(8) = Tool_Starting_Conditions
            Tool_Datarows(0).Item(9) = Tool_Last_Tightening_ID
            Tool_Datarows(0).Item(10) = Tool_Inpos_Properties


        End If

    End Sub
    ''' <summary>
    ''' Writes Change_Value into the column at index in the first row whose Tool_ID matches Name;
    ''' index must be a valid column position.
    ''' </summary>
    Private Sub Tool_Single_Data_Transfer(ByVal index As Integer, ByVal Change_Value As String, ByVal Name As String)

        Dim new_name As Boolean
        Dim table As DataTable = Me.Settings_Tool_DataTable
        Dim datarows() As DataRow

        new_name = Name.Contains("'")
        If new_name = True Then
            Name = Name.Replace("'", "''")
        End If

        datarows = table.Select("Tool_ID = '" & Name & "'")


        Dim DB_Exists As Boolean
        DB_Exists = datarows.Length > 0

        If DB_Exists = True Then

            ' Only the first match is changed, even when several rows share the same Tool_ID.
            datarows(0).Item(index) = Change_Value

        Else
            ' Do nothing -> No Data stored yet
        End If

    End Sub

#End Region

End Class
