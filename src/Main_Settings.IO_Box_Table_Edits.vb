' Keeps the settings form's in-memory tables in step when an IO box is edited, renamed or removed,
' and loads the Protocol table from the settings SQLite file. Each edit method works on one of the
' form's shared Settings_*_DataTable fields, or on a table passed in. It strips the " - Sub Module
' : " marker from the given name, finds rows with DataTable.Select, and writes new values straight
' into those rows. Each rename helper touches only its own table (IO box, Pset, Tool, Station,
' Hotspot or Job), and each matches rows by a different column and rule.
Imports System.IO.Ports
Imports System.Data.SQLite
Imports System.Management
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.FluentDesignSystem
Imports HslCommunication
Imports InTheHand.Net.Bluetooth.AttributeIds


Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    '--------------
    ' Declaration
    '-------------

    '------------------
    ' Update IO Box Name
    '-----------------
    Private Sub Delete_IO_Box_Data(table As DataTable, Name As String)
        Dim Protocol_Moudle_filtered_Row_Arr() As DataRow
        Dim Row_Count As Boolean
        Dim LenRow As Boolean
        ' The marker is removed wherever it appears, so "Box A - Sub Module : 2" becomes "Box A2"
        ' before the lookup; every method here strips names the same way before it searches.
        Row_Count = Name.Contains(" - Sub Module : ")
        If Row_Count = True Then
            Name = Name.Replace(" - Sub Module : ", "")
        End If
        ' Match on the whole Name value, and remove the row only when exactly one row matches.
        ' With no match, or with several, the table stays unchanged.
        Protocol_Moudle_filtered_Row_Arr = table.Select("Name = '" & Name & "'")
        LenRow = Protocol_Moudle_filtered_Row_Arr.Length = 1
        If LenRow = True Then
            table.Rows.Remove(Protocol_Moudle_filtered_Row_Arr(0))
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Renames one IO box row. The row is found by its Module column, holding the stripped old
    ''' name, and its first column gets the new Name as given, marker included. Nothing changes
    ''' unless exactly one row matches.
    ''' </summary>
    Private Sub IO_Box_Name_Change(Old_Name As String, Name As String)
        Dim Protocol_Moudle_filtered_Row_Arr() As DataRow
        Dim Protocol_Moudle_Data_Table As DataTable
        Dim LenRow As Boolean
        Dim Row_Count As Boolean

        Protocol_Moudle_Data_Table = Settings_IO_Box_DataTable
        Row_Count = Old_Name.Contains(" - Sub Module : ")
        If Row_Count = True Then
            Old_Name = Old_Name.Replace(" - Sub Module : ", "")
        End If

        Protocol_Moudle_filtered_Row_Arr = Protocol_Moudle_Data_Table.Select("Module = '" & Old_Name & "'")
        LenRow = Protocol_Moudle_filtered_Row_Arr.Length = 1

        If LenRow Then
            Protocol_Moudle_filtered_Row_Arr(0)(0) = Name
        End If
    End Sub
    ''' <summary>
    ''' Replaces the whole IO box cell (column 4) of each matching Pset row with Name, not only the
    ''' old-name part of that cell.
    ''' </summary>
    Private Sub Pset_IO_Box_Name_Change(Old_Name As String, Name As String)
        Dim Protocol_Moudle_filtered_Row_Arr() As DataRow
        Dim Protocol_Moudle_Data_Table As DataTable
        Dim Condition1 As Boolean
        Dim i As Integer
        Dim Max_Row_Index As Integer
        Dim Row_Count As Boolean

        Protocol_Moudle_Data_Table = Settings_Pset_DataTable

        Row_Count = Old_Name.Contains(" - Sub Module : ")
        If Row_Count = True Then
            Old_Name = Old_Name.Replace(" - Sub Module : ", "")
        End If
        ' The % wildcards match any IO box text that holds the marker, then later the stripped old
        ' name followed by " - ". The IO box text is column 4, the column written below.
        Protocol_Moudle_filtered_Row_Arr = Protocol_Moudle_Data_Table.Select("[" & Protocol_Moudle_Data_Table.Columns(4).ColumnName & "] LIKE '% - Sub Module : %" & Old_Name & " - %'")

        ' With no matches the method returns before the loop, so the table is left as it was.
        Condition1 = Protocol_Moudle_filtered_Row_Arr.Length > 0
        If Condition1 = False Then
            Exit Sub
        End If
        Max_Row_Index = Protocol_Moudle_filtered_Row_Arr.Length - 1
        For i = 0 To Max_Row_Index
            Protocol_Moudle_filtered_Row_Arr(i)(4) = Name
        Next
        Exit Sub
    End Sub


    ''' <summary>
    ''' Rows are matched on the stripped old name, but the text replaced inside each cell is the
    ''' unstripped Old_Name, so the cell changes only where it contains Old_Name exactly as passed.
    ''' </summary>
    Private Sub Tool_IO_Box_Name_Change(Old_Name As String, Name As String)
        Dim Protocol_Moudle_Data_Table As DataTable
        Dim Protocol_Moudle_filtered_Row_Arr() As DataRow
        Dim Condition As Boolean
        Dim Max_Row_Index As Integer
        Dim i As Integer
        Dim New_Name As String
        Dim Column_Value As String
        Dim Condition_Value As Boolean

        Protocol_Moudle_Data_Table = Settings_Tool_DataTable
        New_Name = Old_Name
        Condition_Value = New_Name.Contains(" - Sub Module : ")
        If Condition_Value = True Then
            New_Name = New_Name.Replace(" - Sub Module : ", "")
        End If
        ' This LIKE pattern has no wildcard, so it matches only an IO box value (column 10, the
        ' column changed below) equal to the stripped old name.
        Protocol_Moudle_filtered_Row_Arr = Protocol_Moudle_Data_Table.Select("[" & Protocol_Moudle_Data_Table.Columns(10).ColumnName & "] LIKE '" & New_Name & "'")
        Condition = Protocol_Moudle_filtered_Row_Arr.Length > 0
        If Condition = False Then
            Exit Sub
        End If

        Max_Row_Index = Protocol_Moudle_filtered_Row_Arr.Length - 1
        For i = 0 To Max_Row_Index
            Column_Value = Protocol_Moudle_filtered_Row_Arr(i)(10).ToString
            ' For a plain old name the cell equals Old_Name, so the whole value becomes Name; for
            ' example, "Box1" turns into "Box2" when Name is "Box2".
            Column_Value = Column_Value.Replace(Old_Name, Name)
            Protocol_Moudle_filtered_Row_Arr(i)(10) = Column_Value
        Next
        Exit Sub
    End Sub

    ''' <summary>
    ''' Unlike the Pset and Tool helpers, this one uses no filter. Every station row is visited, and
    ''' any occurrence of Old_Name in column 9 is replaced, with the marker kept as passed.
    ''' </summary>
    Private Sub Station_IO_Box_Name_Change(Old_Name As String, Name As String)
        Dim Protocol_Moudle_filtered_Row_Arr() As DataRow
        Dim Condition1 As Boolean
        Dim i As Integer
        Dim Max_Row_Index As Integer
        Dim Protocol_Moudle_Data_Table As DataTable

        Protocol_Moudle_Data_Table = Settings_Station_DataTable
        Protocol_Moudle_filtered_Row_Arr = Protocol_Moudle_Data_Table.Select()

        Condition1 = Protocol_Moudle_filtered_Row_Arr.Length > 0
        If Condition1 = False Then
            Exit Sub
        End If
        Max_Row_Index = Protocol_Moudle_filtered_Row_Arr.Length - 1
        For i = 0 To Max_Row_Index
            ' String.Replace matches substrings, so with Old_Name "Box1" and Name "Main" a cell
            ' "Box10" becomes "Main0". An empty Old_Name makes Replace throw ArgumentException,
            ' and a DBNull cell is written back as an empty string.
            Protocol_Moudle_filtered_Row_Arr(i)(9) = Protocol_Moudle_filtered_Row_Arr(i)(9).ToString.Replace(Old_Name, Name)
        Next
        Exit Sub

    End Sub
    ''' <summary>
    ''' Uses the same unfiltered scan as the station helper, applied to column 12 of every hotspot
    ''' row.
    ''' </summary>
    Private Sub Hotspot_IO_Box_Name_Change(Old_Name As String, Name As String)
        Dim Protocol_Moudle_filtered_Row_Arr() As DataRow
        Dim Condition1 As Boolean
        Dim i As Integer
        Dim Max_Row_Index As Integer
        Dim Protocol_Moudle_Data_Table As DataTable

        Protocol_Moudle_Data_Table = Settings_Hotspot_DataTable
        Protocol_Moudle_filtered_Row_Arr = Protocol_Moudle_Data_Table.Select()

        Condition1 = Protocol_Moudle_filtered_Row_Arr.Length > 0
        If Condition1 = False Then
            Exit Sub
        End If
        Max_Row_Index = Protocol_Moudle_filtered_Row_Arr.Length - 1
        For i = 0 To Max_Row_Index
            Protocol_Moudle_filtered_Row_Arr(i)(12) = Protocol_Moudle_filtered_Row_Arr(i)(12).ToString.Replace(Old_Name, Name)
        Next
        Exit Sub

    End Sub
    Private Sub Job_IO_Box_Name_Change(Old_Name As String, Name As String)
        Dim Protocol_Moudle_filtered_Row_Arr() As DataRow

        Dim Condition1 As Boolean
        Dim Condition2 As Boolean
        Dim i As Integer
        Dim Max_Row_Index As Integer
        Dim New_Name As String
        Dim Protocol_Moudle_Data_Table As DataTable
        ' The jobs' IO box is their signal device (place 7 of the job record).
        Protocol_Moudle_Data_Table = Settings_Job_DataTable

        New_Name = Old_Name
        Condition1 = New_Name.Contains(" - Sub Module : ")
        If Condition1 = True Then
            New_Name = New_Name.Replace(" - Sub Module : ", "")
        End If

        ' Here the * wildcards sit at both ends, so any signal device containing the stripped name
        ' followed by " - " matches; for Old_Name "Box1", "Box1 - In 3" matches.
        Protocol_Moudle_filtered_Row_Arr = Protocol_Moudle_Data_Table.Select("Job_Signal_Device LIKE '*" & New_Name & " - *'")

        Condition2 = Protocol_Moudle_filtered_Row_Arr.Length > 0
        If Condition2 = False Then
            Exit Sub
        End If
        Max_Row_Index = Protocol_Moudle_filtered_Row_Arr.Length - 1
        For i = 0 To Max_Row_Index
            ' The signal device of each matched job gets Name as a whole value.
            Protocol_Moudle_filtered_Row_Arr(i)("Job_Signal_Device") = Name
        Next
    End Sub
    ''' <summary>
    ''' Writes one value into column index of the IO box row whose Module equals the stripped Name.
    ''' If several rows match, only the first is changed, and an index outside the table's columns
    ''' throws.
    ''' </summary>
    Private Sub IO_Box_Single_Data_Transfer(index As Integer, Change_Value As String, Name As String)
        Dim Protocol_Moudle_Data_Table As DataTable
        Dim Protocol_Moudle_filtered_Row_Arr() As DataRow
        Dim Row_Count As Boolean
        Dim Condition2 As Boolean

        Protocol_Moudle_Data_Table = Settings_IO_Box_DataTable
        Row_Count = Name.Contains(" - Sub Module : ")

        If Row_Count = True Then
            Name = Name.Replace(" - Sub Module : ", "")
        End If

        Protocol_Moudle_filtered_Row_Arr = Protocol_Moudle_Data_Table.Select("Module = '" & Name & "'")
        Condition2 = Protocol_Moudle_filtered_Row_Arr.Length > 0
        If Condition2 = True Then
            Protocol_Moudle_filtered_Row_Arr(0)(index) = Change_Value
        End If

    End Sub

    ''' <summary>
    ''' Overwrites the first matching IO box row with a full set of values. Column 0 gets Name with
    ''' its marker, and columns 1 to 5 take the delay, module type, IP address, port and input type
    ''' in that order, so the table's column order has to match.
    ''' </summary>
    Private Sub IO_Box_Data_Transfer(Name As String, Input_Delay As Integer, Module_Type As Integer, IP_Address As String, Port_No As String, Input_Type As Integer)
        Dim Protocol_Moudle_Data_Table As DataTable
        Dim Protocol_Moudle_filtered_Row_Arr() As DataRow
        Dim Condition As Boolean
        Dim New_Name As String
        Dim Row_Count As Boolean


        Protocol_Moudle_Data_Table = Settings_IO_Box_DataTable
        New_Name = Name
        Row_Count = New_Name.Contains(" - Sub Module : ")

        If Row_Count = True Then
            New_Name = New_Name.Replace(" - Sub Module : ", "")
        End If

        Protocol_Moudle_filtered_Row_Arr = Protocol_Moudle_Data_Table.Select("Module = '" & New_Name & "'")

        Condition = Protocol_Moudle_filtered_Row_Arr.Length > 0
        If Condition = False Then
            Exit Sub
        End If
        Protocol_Moudle_filtered_Row_Arr(0)(0) = Name
        Protocol_Moudle_filtered_Row_Arr(0)(1) = Input_Delay
        Protocol_Moudle_filtered_Row_Arr(0)(2) = Module_Type
        Protocol_Moudle_filtered_Row_Arr(0)(3) = IP_Address
        Protocol_Moudle_filtered_Row_Arr(0)(4) = Port_No
        Protocol_Moudle_filtered_Row_Arr(0)(5) = Input_Type
        Exit Sub

    End Sub

    ''' <summary>
    ''' Loads every row of the Protocol table from Settings.db into a DataTable. If the connection
    ''' cannot be opened, an empty table with no columns is returned instead.
    ''' </summary>
    Private Function Read_Protocol_Module_Data_From_DB() As DataTable


        Dim Connection_String As String
        Dim Connection As SQLiteConnection

        Dim SQL_command As String
        Dim Data_Adapter As SQLiteDataAdapter
        Dim Dataset As DataSet
        Dim Data_Table As DataTable
        Dim Is_Connected As Boolean

        Data_Table = New DataTable
        ' Settings_Path is joined directly to the file name with no separator added, so it has to
        ' end with a path separator.
        Connection_String = "Data Source=" & Settings_Path & "Settings.db"
        Connection = New SQLiteConnection(Connection_String)
        Try
            Connection.Open()
        Catch ex As Exception
        End Try

        ' A failed Open is swallowed above, so this state check alone decides between running the
        ' query and returning the empty result.
        Is_Connected = Connection.State = ConnectionState.Open

        If Is_Connected Then
            SQL_command = "SELECT * FROM Protocol"

            Dataset = New DataSet
            Data_Adapter = New SQLiteDataAdapter

            Data_Adapter.SelectCommand = New SQLiteCommand(SQL_command, Connection)
            Fill_Or_Dispose(Data_Adapter, Dataset, Connection)
            ' The first table of the dataset is taken after the fill; the command, adapter and
            ' dataset are then disposed, while Data_Table is kept as the result.
            Data_Table = Dataset.Tables(0)

            Data_Adapter.SelectCommand.Dispose()
            Data_Adapter.Dispose()
            Dataset.Dispose()
        End If

        ' Close and Dispose run whether or not the connection opened, and any error they raise is
        ' ignored.
        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try

        Return Data_Table

    End Function

End Class
