' Keeps a DataTable of position modules keyed by the Name column, and reads, adds, updates,
' renames and deletes its rows; one function also loads the Tower_Light table from the Settings.db
' SQLite file. Name lookups build a DataTable.Select filter of the form Name like 'x', after
' doubling single quotes so that names with apostrophes still form a valid filter literal. A
' rename takes two calls: Position_Module_Name_Change updates the module row, and
' Pset_Position_Module_Name_Change rewrites the old name inside column 6 of the Pset table. Reads
' that find no match return the string "Null".
Imports System.Data.SQLite
Imports System.Drawing.Drawing2D

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "位置模组"

#Region "Table"
    ''' <summary>
    ''' Returns every column of the single matching row, each converted with ToString. Zero or
    ''' several matches give a one-element array holding "Null". For example, O'Brien becomes
    ''' O''Brien, giving the filter Name like'O''Brien'.
    ''' </summary>
    Private Function Read_Position_Module_Data_From_DT(table As DataTable, Name As String) As String()
        Dim Find As Boolean = Name.Contains("'")

        If Find Then Name = Name.Replace("'", "''")

        Dim NewRowA As DataRow()
        NewRowA = table.Select("Name like" & "'" & Name & "'")
        If NewRowA.Length = 1 Then

            Dim Data(NewRowA(0).ItemArray.Length - 1) As String
            For i As Integer = 0 To NewRowA(0).ItemArray.Length - 1
                Data(i) = NewRowA(0).ItemArray(i).ToString
            Next
            Return Data
        Else
            Dim Data(0) As String
            Data(0) = "Null"
            Return Data
        End If


    End Function

    Private Function Read_Position_Module_Name_From_DT(table As DataTable) As String()
        Dim NewRowA As DataRow()

        ' Select with no filter returns all rows in table order, and column 0 of each row is
        ' collected.
        NewRowA = table.Select()
        If NewRowA.Length > 0 Then
            Dim Data(NewRowA.Length - 1) As String
            For i As Integer = 0 To NewRowA.Length - 1
                Data(i) = NewRowA(i).ItemArray(0).ToString
            Next
            Return Data
        Else
            Dim Data(0) As String
            Data(0) = "Null"
            Return Data
        End If


    End Function

    Private Function Read_Position_Module_Type_From_DT(table As DataTable) As Integer
        Dim Type As Integer
        Dim NewRowA As DataRow()

        NewRowA = table.Select()
        If NewRowA.Length > 0 Then

            ' Reads the cell at column index 2 of the first row only; CInt throws on text that is
            ' not numeric, and an empty table gives 0.
            Type = CInt(NewRowA(0).ItemArray(2).ToString())
        Else
            Type = 0
        End If
        Return Type
    End Function

    Private Sub Create_Position_Module_DataTable()

        ' Any previous table is disposed before the field is pointed at the new one.
        Dim Exists As Boolean = Position_Module_DataTable IsNot Nothing
        If Exists Then
            Position_Module_DataTable.Dispose()
        End If
        Position_Module_DataTable = New DataTable
        ' The column order 0 Name through 6 Zero_Data matches the indexes that
        ' Position_Module_Data_Transfer writes by position.
        Position_Module_DataTable.Columns.Add("Name", GetType(String))
        Position_Module_DataTable.Columns.Add("Type", GetType(Short))
        Position_Module_DataTable.Columns.Add("Communication_Parameter", GetType(String))
        Position_Module_DataTable.Columns.Add("Sensor_Count", GetType(Short))
        Position_Module_DataTable.Columns.Add("Display_Sensor_Data", GetType(Short))
        Position_Module_DataTable.Columns.Add("Properties", GetType(String))
        Position_Module_DataTable.Columns.Add("Zero_Data", GetType(String))

    End Sub


    Private Sub Add_Position_Module_Data_Transfer(Name As String, Type As Integer, Communication_Parameter As String, Sensor_Count As Integer, Display_Sensor_Data As Integer, Properties As String, Zero_Data As String)

        ' Rows.Add assigns its values by position, so the argument order must follow the column
        ' order.
        Settings_Position_Module_DataTable.Rows.Add(Name, Type, Communication_Parameter, Sensor_Count, Display_Sensor_Data, Properties, Zero_Data)
    End Sub

    Private Sub Delete_Position_Module_Data(ByVal table As DataTable, ByVal Name As String)
        Dim Find As Boolean = Name.Contains("'")
        If Find Then
            Name = Name.Replace("'", "''")
        End If

        Dim NewRowA As DataRow()

        NewRowA = table.Select("Name like" & "'" & Name & "'")

        ' A row is removed only when exactly one row matches; no match or a duplicate name leaves
        ' the table unchanged.
        If NewRowA.Length = 1 Then

            table.Rows.Remove(NewRowA(0))
        End If
    End Sub
    Private Sub Position_Module_Name_Change(ByVal Old_Name As String, ByVal Name As String)
        Dim table As DataTable = Settings_Position_Module_DataTable
        Dim NewRowA As DataRow()
        Dim Find As Boolean = Old_Name.Contains("'")
        If Find Then
            Old_Name = Old_Name.Replace("'", "''")
        End If
        NewRowA = table.Select("Name like" & "'" & Old_Name & "'")
        If NewRowA.Length = 1 Then
            ' The new name is stored as given, because it is a cell value here and not part of a
            ' filter.
            NewRowA(0)(0) = Name
        End If
    End Sub

    Private Sub Pset_Position_Module_Name_Change(ByVal Old_Name As String, ByVal Name As String)
        Dim table As DataTable = Settings_Pset_DataTable
        Dim NewRowA As DataRow()
        ' The pattern '%%' matches every row whose Properties is not null. Column 6 of each row
        ' gets a plain substring replace, so renaming P1 to P2 also turns P10 into P20.
        NewRowA = table.Select("Properties like '%%'")
        If NewRowA.Length > 0 Then
            Dim len As Integer = NewRowA.Length - 1
            For code As Integer = 0 To len
                NewRowA(code)(6) = Replace(NewRowA(code)(6).ToString, Old_Name, Name)
            Next
        End If
    End Sub
    Private Sub Position_Module_Single_Data_Transfer(index As Integer, Change_Value As String, Name As String)
        Dim table As DataTable = Settings_Position_Module_DataTable
        Dim NewRowA As DataRow()

        Dim Find As Boolean = Name.Contains("'")

        If Find Then Name = Name.Replace("'", "''")

        NewRowA = table.Select("Name like" & "'" & Name & "'")
        ' When several rows share the name, only the first is written; index is the column
        ' position, from 0 to 6.
        If NewRowA.Length > 0 Then

            NewRowA(0)(index) = Change_Value

        End If
    End Sub
    Private Sub Position_Module_Data_Transfer(Name As String, Type As Integer, Communication_Parameter As String, Sensor_Count As Integer, Display_Sensor_Data As Integer, Properties As String, Zero_Data As String)
        Dim table As DataTable = Settings_Position_Module_DataTable
        Dim ModuleName As String = Name
        Dim Find As Boolean = ModuleName.Contains("'")

        If Find Then ModuleName = ModuleName.Replace("'", "''")

        ' The escaped copy is used only for the filter, while the row receives the original Name
        ' with its single apostrophes.
        Dim NewRowA As DataRow() = table.Select("Name like" & "'" & ModuleName & "'")

        If NewRowA.Length > 0 Then

            NewRowA(0)(0) = Name
            NewRowA(0)(1) = Type
            NewRowA(0)(2) = Communication_Parameter
            NewRowA(0)(3) = Sensor_Count
            NewRowA(0)(4) = Display_Sensor_Data
            NewRowA(0)(5) = Properties
            NewRowA(0)(6) = Zero_Data

        End If
    End Sub


    Private Function Read_Tower_Light_Data_From_DB() As DataTable

        Dim Read_table As New DataTable
        Dim connstring As String = "Data Source=" + Settings_Path + "Settings.db"

        Dim conn As New SQLiteConnection(connstring)

        Try
            ' A failed Open is ignored; the State check below then skips the query, and the
            ' function returns an empty DataTable.
            conn.Open()
        Catch ex As Exception
        End Try

        Dim Find As Boolean = conn.State = ConnectionState.Open

        If Find Then
            Dim Command_String As String = "SELECT * FROM Tower_Light"

            Dim ds As New DataSet()

            Dim Sa_Params As New SQLiteDataAdapter()
            Sa_Params.SelectCommand = New SQLiteCommand(Command_String, conn)
            Fill_Or_Dispose(Sa_Params, ds, conn)

            ' The result is the first table of the DataSet filled by Fill_Or_Dispose.
            Read_table = ds.Tables(0)

            Sa_Params.SelectCommand.Dispose()

            Sa_Params.Dispose()
            ds.Dispose()
        End If

        ' Errors from Close and Dispose are ignored, so the function always reaches the return.
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try

        Return Read_table
    End Function


#End Region

#End Region
End Class
