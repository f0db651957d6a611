' These routines keep the window's audio settings in DataTables with Name, Type and Properties
' columns, one row per audio entry. Rows can be loaded from the SQLite settings file, looked up,
' added, renamed, edited or deleted by name. Lookups go through DataTable.Select on
' Settings_Audio_DataTable or a passed table. Step rows that point to an audio entry are renamed
' along with it.
Imports System.Data.SQLite

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm



    ''' <summary>
    ''' Opening errors are swallowed, so an unopenable file returns an empty table with no columns;
    ''' otherwise the result is the first table Fill_Or_Dispose put in the DataSet.
    ''' </summary>
    Private Function Read_Audio_Data_From_DB() As DataTable
        Dim table As New DataTable
        Dim connectionString As String = "" & Settings_Path & ""
        Dim connection As New SQLiteConnection(connectionString)
        Try
            connection.Open()
        Catch ex As Exception
        End Try
        If connection.State = ConnectionState.Open Then
            Dim sql As String = ""
            Dim dataSet As New DataSet
            Dim adapter As New SQLiteDataAdapter
            adapter.SelectCommand = New SQLiteCommand(sql, connection)
            Fill_Or_Dispose(adapter, dataSet, connection)
            table = dataSet.Tables(0)
            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            dataSet.Dispose()
        End If
        Try
            connection.Close()
            connection.Dispose()
        Catch ex As Exception
        End Try
        Return table
    End Function

    ''' <summary>
    ''' Disposes any previous Audio_DataTable first, then rebuilds the three-column schema that
    ''' other methods index by position (0 Name, 1 Type, 2 Properties).
    ''' </summary>
    Private Sub Create_Audio_DataTable()
        If Audio_DataTable IsNot Nothing Then
            Audio_DataTable.Dispose()
        End If
        Audio_DataTable = New DataTable
        Audio_DataTable.Columns.Add("Name", GetType(String))
        Audio_DataTable.Columns.Add("Type", GetType(Short))
        Audio_DataTable.Columns.Add("Properties", GetType(String))
    End Sub
    Private Function Read_Audio_Data_From_DT(table As DataTable, Name As String) As String()   '利用DataTable对象进行数据操作，比使用SQL语句寻找数据更加简便
        Dim str() As String
        Dim selectedRows() As DataRow
        ' Apostrophes are removed so the quoted Select filter stays well-formed.
        If Name.Contains("'") Then
            Name = Name.Replace("'", "")
        End If
        selectedRows = table.Select($"Name = '{Name}'")
        ' Only an exact single match yields data. For a row ("Beep", 2, "x") the result is
        ' {"Beep", "2", "x"}; no match or duplicate names give the one-element array {"none"}.
        Dim Is_Single_Match As Boolean = selectedRows.Length = 1
        Dim lastColumnIndex As Integer
        If Is_Single_Match Then
            ReDim str(selectedRows(0).ItemArray.Length - 1)
            lastColumnIndex = selectedRows(0).ItemArray.Length - 1
            Dim i As Integer = 0
            While i <= lastColumnIndex
                str(i) = selectedRows(0)(i).ToString()
                i += 1
            End While
        Else
            ReDim str(0)
            str(0) = "none"
        End If
        Return str
    End Function


    Private Sub Add_Audio_Data_Transfer(Name As String, Type As Integer, Properties As String)
        ' The window's read of the Audio table is hidden (Read_Audio_Data_From_DB: blank connection
        ' and query) and gives a table without columns; the new row then takes the table's own
        ' three columns (Create_Audio_DataTable, docs/DATA_LAYOUT.md 2.4).
        If Settings_Audio_DataTable.Columns.Count = 0 Then
            Create_Audio_DataTable()
            Settings_Audio_DataTable = Audio_DataTable.Copy
        End If
        ' Values are passed in column order, so Type lands in the Short column.
        Settings_Audio_DataTable.Rows.Add(New Object() {Name, Type, Properties})
    End Sub
    Private Sub Delete_Audio_Data(table As DataTable, Name As String)   '利用DataTable对象进行数据操作，比使用SQL语句寻找数据更加简便
        Dim selectedRows() As DataRow
        If Name.Contains("'") Then
            Name = Name.Replace("'", "")
        End If
        selectedRows = table.Select($"Name = '{Name}'")
        ' With duplicate names nothing is removed, since only one match is accepted.
        If selectedRows.Length = 1 Then
            table.Rows.Remove(selectedRows(0))
        End If
    End Sub
    Private Sub Audio_Name_Change(Old_Name As String, Name As String)
        Dim table As DataTable = Settings_Audio_DataTable
        If Old_Name.Contains("'") Then
            Old_Name = Old_Name.Replace("'", "")
        End If
        Dim selectedRows() As DataRow
        selectedRows = table.Select($"Name = '{Old_Name}'")
        ' Renames only when exactly one row matches. The new name is stored as given, quotes
        ' included.
        If selectedRows.Length = 1 Then
            selectedRows(0)(0) = Name
        End If
    End Sub

    Private Sub Step_Audio_Name_Change(Old_Name As String, Name As String)
        Dim table As DataTable = Settings_Step_DataTable
        Dim selectedRows() As DataRow
        ' Unlike the audio lookups, quotes are doubled here, which is how a Select filter escapes
        ' them, so names with apostrophes still match.
        Dim filterName As String = Old_Name.Replace("'", "''")
        selectedRows = table.Select($"音频提示 = '{filterName}'")
        Dim Has_Match As Boolean = selectedRows.Length > 0
        If Has_Match Then
            Dim fault_number As Integer = selectedRows.Length - 1
            Dim row As Integer = 0
            ' Every matching step row is updated, and Replace changes each occurrence of the old
            ' name inside the value, not just a whole-value match.
            Do While row <= fault_number
                selectedRows(row).Item("") = selectedRows(row).Item("").ToString().Replace(Old_Name, Name)
                row += 1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' index picks the column by position (0 to 2 in the schema above). Only the first of several
    ''' same-named rows is changed.
    ''' </summary>
    Private Sub Audio_Single_Data_Transfer(index As Integer, Change_Value As String, Name As String)
        Dim table As DataTable = Settings_Audio_DataTable
        Dim Has_Quote As Boolean = Name.Contains("'")
        If Has_Quote Then
            Name = Name.Replace("'", "")
        End If
        Dim selectedRows() As DataRow
        selectedRows = table.Select($"Name = '{Name}'")
        Dim Has_Match As Boolean = selectedRows.Length > 0
        If Has_Match Then
            selectedRows(0)(index) = Change_Value
        End If
    End Sub
    Private Sub Audio_Data_Transfer(Name As String, Type As Integer, Properties As String) '音频函数
        Dim table As DataTable = Settings_Audio_DataTable
        Dim selectedRows() As DataRow
        Dim NameValue As String = Name
        Dim Has_Quote As Boolean = NameValue.Contains("'")
        If Has_Quote Then
            NameValue = NameValue.Replace("'", "")
        End If
        selectedRows = table.Select($"Name = '{NameValue}'")
        Dim Has_Match As Boolean = selectedRows.Length > 0
        ' The first matching row is overwritten with all three values. Name is written with its
        ' original apostrophes, not the stripped lookup form.
        If Has_Match Then
            selectedRows(0)(0) = Name
            selectedRows(0)(1) = Type
            selectedRows(0)(2) = Properties
        End If
    End Sub

End Class
