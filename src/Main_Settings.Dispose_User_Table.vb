' Manages user records for the settings form. The shutdown routine releases every data table and
' the delay timer before the form itself. A reader loads the Users table of Settings.db into a
' DataTable. Helpers query or edit an in-memory user table using DataTable.Select, escaping single
' quotes in string filters. When nothing matches, they return an "Error" sentinel or False instead
' of throwing. Create_User_DataTable fixes the column order that the index-based helpers rely on,
' with User_ID at index 0 and User_Name at index 1.
Imports System.Data.SQLite

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm
    Implements System.IDisposable

    ''' <summary>
    ''' Each DataTable field and the timer are disposed in turn, so every one of them must already
    ''' be assigned; a field left Nothing raises a NullReferenceException here before the form is
    ''' released.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        User_DataTable.Dispose()
        Device_DataTable.Dispose()
        Tool_DataTable.Dispose()
        Barcode_Scanner_DataTable.Dispose()
        Card_Reader_DataTable.Dispose()
        IO_Box_DataTable.Dispose()
        Protocol_Module_DataTable.Dispose()
        Position_Module_DataTable.Dispose()
        Tower_Light_DataTable.Dispose()
        Measure_Module_DataTable.Dispose()
        Socket_Tray_DataTable.Dispose()
        ASD_DataTable.Dispose()
        Vision_DataTable.Dispose()
        Audio_DataTable.Dispose()
        Station_DataTable.Dispose()
        Pset_DataTable.Dispose()
        Barcode_DataTable.Dispose()
        Hotspot_DataTable.Dispose()
        Job_DataTable.Dispose()
        Step_DataTable.Dispose()
        Remote_DataBase_DataTable.Dispose()
        Local_DataBase_DataTable.Dispose()
        Settings_User_DataTable.Dispose()
        Settings_Device_DataTable.Dispose()
        Settings_Tool_DataTable.Dispose()
        Settings_Socket_DataTable.Dispose()
        Settings_Barcode_Scanner_DataTable.Dispose()
        Settings_Card_Reader_DataTable.Dispose()
        Settings_IO_Box_DataTable.Dispose()
        Settings_Protocol_Module_DataTable.Dispose()
        Settings_Position_Module_DataTable.Dispose()
        Settings_Tower_Light_DataTable.Dispose()
        Settings_Measure_Module_DataTable.Dispose()
        Settings_Socket_Tray_DataTable.Dispose()
        Settings_ASD_DataTable.Dispose()
        Settings_Vision_DataTable.Dispose()
        Settings_Audio_DataTable.Dispose()
        Settings_Station_DataTable.Dispose()
        Settings_Pset_DataTable.Dispose()
        Settings_Barcode_DataTable.Dispose()
        Settings_Hotspot_DataTable.Dispose()
        Settings_Job_DataTable.Dispose()
        Settings_Step_DataTable.Dispose()
        Settings_Remote_DataBase_DataTable.Dispose()
        Settings_Local_DataBase_DataTable.Dispose()
        Job_Node_Change_Delay_Timer.Dispose()

        ' Base disposal with True releases the form's own components after the tables above are
        ' freed, and then the form is closed.
        MyBase.Dispose(True)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns all rows of the Users table, or an empty DataTable with no columns when the database
    ''' cannot be opened.
    ''' </summary>
    Private Function Read_User_Data_From_DB() As DataTable

        Dim sql As String                                                       'sql型態字串
        Dim Data_Set As DataSet
        Dim adapter As SQLiteDataAdapter

        ' DataTable Flag for result output
        Dim Result_Table As DataTable = New DataTable()

        ' The users of Settings_Path\Settings.db (docs/DATA_LAYOUT.md 2.3); Settings_Path ends in "\".
        Dim DB_Full_Path As String = "Data Source=" & Settings_Path & "Settings.db"
        ' Set SQLite connection with DB
        Dim conn As New SQLiteConnection(DB_Full_Path)

        ' An open failure is swallowed here; the state check below decides whether any query runs.
        Try

            ' Open DB connection
            conn.Open()

        Catch ex As Exception
        End Try

        If conn.State = ConnectionState.Open Then

            sql = "SELECT * FROM Users"

            ' Initialize a new DataSet
            Data_Set = New DataSet()

            ' Configure the adapter to be executed
            adapter = New SQLiteDataAdapter()

            ' The command is bound to the open connection, so the fill must happen before the
            ' connection is closed further down.
            adapter.SelectCommand = New SQLiteCommand(sql, conn)
            ' Execute the query and fill the DataSet
            Fill_Or_Dispose(adapter, Data_Set, conn)

            ' Output the DataTable from the DataSet
            Result_Table = Data_Set.Tables(0)

            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            Data_Set.Dispose()

        End If

        ' Close and dispose run whether or not the query ran, and any error from them is ignored.
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try

        ' Return the DataTable
        Return Result_Table

    End Function

    ''' <summary>
    ''' Copies every field of the single row whose User_ID matches into a string array, one entry
    ''' per column of the table. Zero or several matches yield a one-element array holding "Error",
    ''' so callers must test element 0 before reading further.
    ''' </summary>
    Private Function Read_User_Data_From_DT(table As System.Data.DataTable, User_ID As Integer) As String()

        '0 User_ID
        '1 User_Name
        '2 User_Password
        '3 User_Card_No
        '4 User_Role
        '5 User_Level
        '6 User_CN_Name
        '7 User_Edit

        Dim Row_Array() As DataRow
        Dim Bit_4422 As Boolean
        Dim DT_A() As String

        ' The ID is an Integer, so it goes into the filter unquoted.
        Row_Array = table.Select("User_ID = " & User_ID.ToString)

        Bit_4422 = Row_Array.Length = 1

        If Bit_4422 Then
            ReDim DT_A(Row_Array(0).ItemArray.Length - 1)

            For i As Integer = 0 To Row_Array(0).ItemArray.Length - 1
                DT_A(i) = Row_Array(0).ItemArray(i).ToString
            Next
        Else
            ReDim DT_A(0)
            DT_A(0) = "Error"
        End If


        Return DT_A

    End Function

    ''' <summary>
    ''' Lists the ID and name of every user with the given role as an n-by-2 array, read from
    ''' columns 0 and 1 by position. With no match, the result is a 1-by-1 array holding "Error".
    ''' </summary>
    Private Function Read_User_Name_From_DT(table As System.Data.DataTable, User_Role As String) As String(,)

        '0 User_ID
        '1 User_Name

        Dim Row_Array() As DataRow
        Dim Bit_4421 As Boolean
        Dim Bit_4422 As Boolean
        Dim DT_A(,) As String

        Bit_4421 = User_Role.Contains("'")

        ' Doubling the quote keeps the filter literal valid; for example, O'Neil becomes
        ' 'O''Neil'.
        If Bit_4421 Then
            User_Role = User_Role.Replace("'", "''")
        End If

        Row_Array = table.Select("User_Role = '" & User_Role & "'")

        Bit_4422 = Row_Array.Length > 0

        If Bit_4422 Then
            ReDim DT_A(Row_Array.Length - 1, 1)

            For i As Integer = 0 To Row_Array.Length - 1
                DT_A(i, 0) = Row_Array(i).ItemArray(0).ToString
                DT_A(i, 1) = Row_Array(i).ItemArray(1).ToString

            Next

        Else
            ReDim DT_A(0, 0)
            DT_A(0, 0) = "Error"
        End If

        Return DT_A

    End Function

    ''' <summary>
    ''' True when at least one row has this name. Matching follows the table's CaseSensitive
    ''' setting, which is False by default, so names differing only in case also count.
    ''' </summary>
    Private Function Read_User_Name_Exist(table As System.Data.DataTable, User_Name As String) As Boolean

        Dim Row_Array() As DataRow
        Dim Bit_4421 As Boolean
        Dim Bit_4422 As Boolean
        Dim Temp_A As Boolean

        Bit_4421 = User_Name.Contains("'")

        If Bit_4421 Then
            User_Name = User_Name.Replace("'", "''")
        End If

        Row_Array = table.Select("User_Name = '" & User_Name & "'")

        Bit_4422 = Row_Array.Length > 0

        If Bit_4422 Then
            Temp_A = True
        Else
            Temp_A = False
        End If

        Return Temp_A
    End Function

    ''' <summary>
    ''' Renames the user in memory by writing column 1 of the single matching row. No match, several
    ''' matches, or an exception from the write all give False.
    ''' </summary>
    Private Function Change_User_Name(table As System.Data.DataTable, User_ID As Integer, New_User_Name As String) As Boolean
        Dim Row_Array() As DataRow
        Dim Bit_4421 As Boolean
        Dim Temp_A As Boolean = False

        Try
            Row_Array = table.Select("User_ID = " & User_ID.ToString)

            Bit_4421 = Row_Array.Length = 1

            If Bit_4421 Then
                Row_Array(0).Item(1) = New_User_Name
                Temp_A = True
            Else
                Temp_A = False
            End If

        Catch ex As Exception
            Temp_A = False
        End Try

        Return Temp_A
    End Function

    ''' <summary>
    ''' Replaces any previous User_DataTable with a fresh empty one; the column order set here is
    ''' the one the index-based helpers read.
    ''' </summary>
    Private Sub Create_User_DataTable()
        Dim Bit_4422 As Boolean

        Bit_4422 = Not User_DataTable Is Nothing

        If Bit_4422 Then
            User_DataTable.Dispose()
        End If

        User_DataTable = New System.Data.DataTable
        ' User_ID and User_Level are Short, so values outside -32768 to 32767 are rejected when a
        ' row is added.
        User_DataTable.Columns.Add("User_ID", GetType(Short))
        User_DataTable.Columns.Add("User_Name", GetType(String))
        User_DataTable.Columns.Add("User_Password", GetType(String))
        User_DataTable.Columns.Add("User_Card_No", GetType(String))
        User_DataTable.Columns.Add("User_Role", GetType(String))
        User_DataTable.Columns.Add("User_Level", GetType(Short))
        User_DataTable.Columns.Add("User_CN_Name", GetType(String))
        User_DataTable.Columns.Add("User_Module_Enable", GetType(String))
        User_DataTable.Columns.Add("User_Module_Display", GetType(String))
    End Sub

    ''' <summary>
    ''' Adds one row to Settings_User_DataTable, not User_DataTable, placing the arguments by
    ''' position, so that table's columns must follow the same order as the parameter list.
    ''' </summary>
    Private Sub Add_User_Data_Transfer(UID As Integer, User_Name As String, User_Password As String, User_Card_No As String,
                                       User_Role As String, User_Level As Integer, User_CN_Name As String,
                                       User_Module_Enable As String, User_Module_Display As String)
        Settings_User_DataTable.Rows.Add(UID, User_Name, User_Password, User_Card_No, User_Role, User_Level, User_CN_Name, User_Module_Enable, User_Module_Display)

    End Sub

End Class
