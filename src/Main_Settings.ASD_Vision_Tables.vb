' Keeps the settings form's in-memory ASD, vision and parameter-set tables in step. It loads the
' Vision table from the SQLite settings file, then reads, adds, deletes and edits rows by name,
' and carries renames over to parameter-set rows. Every lookup by name builds a DataTable.Select
' expression with the name in single quotes, doubling any apostrophes first. Edits of one column
' or of a whole row touch only the first match, while the read, delete and vision-rename methods
' act only when exactly one row matches. Neither rename method calls the other, so renaming a
' device takes both the table rename and the matching parameter-set rename.
Imports System.Drawing.Text
Imports DevExpress.XtraBars.FluentDesignSystem
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTreeList
Imports System.Data.SQLite

Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm
    Implements IDisposable

    ''' <summary>
    ''' Renames inside the tightening (Pset_Type = 0) parameter-set rows only, whose properties
    ''' hold the ASD module. With no such rows, nothing changes.
    ''' </summary>
    Private Sub Pset_ASD_Name_Change(ByVal Old_Name As String, ByVal Name As String)
        Dim table1 As DataTable = Settings_Pset_DataTable
        Dim Filter_String As String = "Pset_Type = 0"
        Dim Filter As DataRow() = table1.Select(Filter_String)
        Dim Has_Rows As Boolean
        If Filter.Length > 0 Then
            Has_Rows = True
        Else
            Has_Rows = False
        End If
        Dim rows As Integer
        If Has_Rows Then
            rows = Filter.Length - 1
        Else
            Exit Sub
        End If
        Dim i As Integer = 0
        Do While i <= rows
            ' Replace works on substrings, so every occurrence of Old_Name in column 6 changes:
            ' renaming "A1" to "B1" turns "A1;A12" into "B1;B12". Old_Name is left unescaped here
            ' because this is String.Replace, not a Select expression.
            Filter(i).Item(6) = Filter(i).Item(6).ToString.Replace(Old_Name, Name)
            i = i + 1
        Loop
    End Sub

    ''' <summary>
    ''' Sets column index of the first ASD row named Name to Change_Value. If no row matches, the
    ''' call does nothing, and any later rows with the same name are left untouched.
    ''' </summary>
    Private Sub ASD_Single_Data_Transfer(ByVal index As Integer, ByVal Change_Value As String, ByVal Name As String)
        Dim table1 As DataTable = Settings_ASD_DataTable
        ' A raw apostrophe would end the quoted literal in the Select expression, so each one
        ' is doubled.
        Dim Nav As Boolean = Name.Contains("'")
        If Nav Then
            Name = Name.Replace("'", "''")
        End If
        ' For the name "Cam'1" the expression becomes Name = 'Cam''1', which matches the stored
        ' value Cam'1.
        Dim Filter_String As String = "Name" & " = '" & Name & "'"
        Dim Filter As DataRow() = table1.Select(Filter_String)
        Dim Has_Rows As Boolean
        If Filter.Length > 0 Then
            Has_Rows = True
        Else
            Has_Rows = False
        End If
        If Has_Rows = True Then
            Filter(0).Item(index) = Change_Value
        End If
    End Sub
    ''' <summary>
    ''' Both the lookup and the write go to the ASD table. Column 0 gets the name with its
    ''' apostrophes kept, while the lookup used the doubled form.
    ''' </summary>
    Private Sub ASD_Data_Transfer(ByVal Name As String, ByVal Type As Integer, ByVal Properties As String)
        Dim table1 As DataTable = Settings_ASD_DataTable
        Dim Filter_Name As String = Name
        If Filter_Name.Contains("'") Then
            Filter_Name = Filter_Name.Replace("'", "''")
        End If
        Dim Filter_String As String = "Name" & " = '" & Filter_Name & "'"
        Dim Filter As DataRow() = table1.Select(Filter_String)
        Dim Has_Rows As Boolean
        If Filter.Length > 0 Then
            Has_Rows = True
        Else
            Has_Rows = False
        End If
        If Has_Rows = True Then
            Filter(0).Item(0) = Name
            Filter(0).Item(1) = Type
            Filter(0).Item(2) = Properties
        End If
    End Sub
    ''' <summary>
    ''' Opens Settings.db under Settings_Path and returns the Vision table's rows. A failed open is
    ''' swallowed and the method returns the new, column-less DataTable, so callers get zero rows
    ''' instead of an exception.
    ''' </summary>
    Private Function Read_Vision_Data_From_DB() As DataTable
        Dim Intermediate_Datatable As New DataTable
        Dim ConnectionString As String = "Data Source=" & Settings_Path & "Settings.db"
        Dim DBConn As New SQLiteConnection(ConnectionString)
        Try
            DBConn.Open()
        Catch ex As Exception
        End Try
        Dim Is_Open As Boolean = DBConn.State = ConnectionState.Open
        If Is_Open Then
            Dim SQLString As String = "Select * From Vision"
            Dim dataset As New DataSet
            Dim sqlDA As New SQLiteDataAdapter()
            sqlDA.SelectCommand = New SQLiteCommand(SQLString, DBConn)
            Fill_Or_Dispose(sqlDA, dataset, DBConn)
            Intermediate_Datatable = dataset.Tables(0)
            sqlDA.SelectCommand.Dispose()
            sqlDA.Dispose()
            dataset.Dispose()
        End If
        ' Close and Dispose run whether or not the open succeeded, and any exception they throw is
        ' ignored so the result is still returned.
        Try
            DBConn.Close()
            DBConn.Dispose()
        Catch ex As Exception
        End Try
        Return Intermediate_Datatable
    End Function
    ''' <summary>
    ''' Returns every field of the single row named Name as strings, in column order: a row ("Cam1",
    ''' 2, "x") gives {"Cam1", "2", "x"}. No match or several matches give the one-element array
    ''' {"-"}.
    ''' </summary>
    Private Function Read_Vision_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Data_Read() As String
        If Name.Contains("'") Then
            Name = Name.Replace("'", "''")
        End If
        Dim Filter_String As String = "Name" & " = '" & Name & "'"
        Dim Filter As DataRow() = table.Select(Filter_String)
        Dim Has_Rows As Boolean
        If Filter.Length = 1 Then
            Has_Rows = True
        Else
            Has_Rows = False
        End If
        If Has_Rows Then
            Dim rows As Integer
            ReDim Data_Read(Filter(0).ItemArray.Length - 1)
            rows = Filter(0).ItemArray.Length - 1
            Dim rows2 As Integer = 0
            Do While rows2 <= rows
                Data_Read(rows2) = Filter(0).ItemArray(rows2).ToString
                rows2 = rows2 + 1
            Loop
        Else
            ReDim Data_Read(0)
            Data_Read(0) = "-"
        End If
        Return Data_Read
    End Function
    ''' <summary>
    ''' Replaces Vision_DataTable with an empty table of three columns (Name as String, Type as
    ''' Int16, Properties as String), disposing the previous table first.
    ''' </summary>
    Private Sub Create_Vision_DataTable()
        Dim Has_Table As Boolean = Vision_DataTable IsNot Nothing
        If Has_Table Then
            Vision_DataTable.Dispose()
        End If
        Vision_DataTable = New DataTable
        'Add Values on Datatable
        Vision_DataTable.Columns.Add("Name", GetType(String))
        Vision_DataTable.Columns.Add("Type", GetType(Int16))
        Vision_DataTable.Columns.Add("Properties", GetType(String))
    End Sub
    ''' <summary>
    ''' Appends the row without checking for an existing row of the same name. After a duplicate,
    ''' the edit methods still change the first match, but read, delete and the vision rename find
    ''' two matches and do nothing.
    ''' </summary>
    Private Sub Add_Vision_Data_Transfer(ByVal Name As String, ByVal Type As Integer, ByVal Properties As String)
        Settings_Vision_DataTable.Rows.Add(Name, Type, Properties)
    End Sub
    ''' <summary>
    ''' Removes the row named Name from the given table only when exactly one row matches.
    ''' Rows.Remove drops the row outright instead of marking it Deleted, so the table's change
    ''' tracking keeps no record of the deletion.
    ''' </summary>
    Private Sub Delete_Vision_Data(ByVal table As DataTable, ByVal Name As String)
        If Name.Contains("'") Then
            Name = Name.Replace("'", "''")
        End If
        Dim Filter_String As String = "Name" & " = '" & Name & "'"
        Dim Filter As DataRow() = table.Select(Filter_String)
        Dim Has_Rows As Boolean
        If Filter.Length = 1 Then
            Has_Rows = True
        Else
            Has_Rows = False
        End If
        If Has_Rows Then
            table.Rows.Remove(Filter(0))
        End If
    End Sub
    Private Sub Vision_Name_Change(ByVal Old_Name As String, ByVal Name As String)
        Dim table1 As DataTable = Settings_Vision_DataTable
        Dim Classic As Boolean = Old_Name.Contains("'")
        If Classic Then
            Old_Name = Old_Name.Replace("'", "''")
        End If
        Dim Filter_String As String = "Name" & " = '" & Old_Name & "'"
        Dim Filter As DataRow() = table1.Select(Filter_String)
        Dim Has_Rows As Boolean

        ' The lookup is by the old name, and the new name is written to column 0. With zero or
        ' several matches, nothing changes.
        If Filter.Length = 1 Then
            Has_Rows = True
        Else
            Has_Rows = False
        End If
        If Has_Rows Then
            Filter(0).Item(0) = Name
        End If
    End Sub
    Private Sub Pset_Vision_Name_Change(ByVal Old_Name As String, ByVal Name As String)
        Dim table1 As DataTable = Settings_Pset_DataTable
        ' Unlike the ASD rename, rows are picked by Handling_Device equal to Old_Name. Apostrophes
        ' are doubled only inside the expression, and Old_Name itself stays unescaped for the
        ' Replace below.
        Dim Filter_String As String = "Handling_Device" & " = '" & Old_Name.Replace("'", "''") & "'"
        Dim Filter As DataRow() = table1.Select(Filter_String)
        Dim Has_Rows As Boolean
        If Filter.Length > 0 Then
            Has_Rows = True
        Else
            Has_Rows = False
        End If
        Dim rows As Integer
        If Has_Rows Then
            rows = Filter.Length - 1
        Else
            Exit Sub
        End If
        Dim i As Integer = 0
        Do While i <= rows
            ' The same substring replace as the ASD rename, here in column 4 of rows whose
            ' Handling_Device equals Old_Name.
            Filter(i).Item(4) = Filter(i).Item(4).ToString.Replace(Old_Name, Name)
            i = i + 1
        Loop
    End Sub
    ''' <summary>
    ''' Vision counterpart of ASD_Single_Data_Transfer: it changes the first matching row only and
    ''' does nothing when no row matches.
    ''' </summary>
    Private Sub Vision_Single_Data_Transfer(ByVal index As Integer, ByVal Change_Value As String, ByVal Name As String)
        Dim table1 As DataTable = Settings_Vision_DataTable
        Dim Nav As Boolean = Name.Contains("'")
        If Nav Then
            Name = Name.Replace("'", "''")
        End If
        Dim Filter_String As String = "Name" & " = '" & Name & "'"
        Dim Filter As DataRow() = table1.Select(Filter_String)
        Dim Has_Rows As Boolean
        If Filter.Length > 0 Then
            Has_Rows = True
        Else
            Has_Rows = False
        End If
        If Has_Rows = True Then
            Filter(0).Item(index) = Change_Value
        End If
    End Sub
    ''' <summary>
    ''' This writes the vision table, the same way as ASD_Data_Transfer writes the ASD table.
    ''' </summary>
    Private Sub Vision_Data_Transfer(ByVal Name As String, ByVal Type As Integer, ByVal Properties As String)
        Dim table1 As DataTable = Settings_Vision_DataTable
        Dim Filter_Name As String = Name
        If Filter_Name.Contains("'") Then
            Filter_Name = Filter_Name.Replace("'", "''")
        End If
        Dim Filter_String As String = "Name" & " = '" & Filter_Name & "'"
        Dim Filter As DataRow() = table1.Select(Filter_String)
        Dim Has_Rows As Boolean
        If Filter.Length > 0 Then
            Has_Rows = True
        Else
            Has_Rows = False
        End If
        ' Only the first of several rows with the same name is overwritten. With no match the
        ' values are dropped rather than added, so a new entry has to go through
        ' Add_Vision_Data_Transfer.
        If Has_Rows = True Then
            Filter(0).Item(0) = Name
            Filter(0).Item(1) = Type
            Filter(0).Item(2) = Properties
        End If
    End Sub
End Class
