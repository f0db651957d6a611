' Keeps station and Pset settings in in-memory DataTables for the settings form, and loads the
' Pset table from a SQLite file. Station values are written into the first row of the station
' table, and the default-job entry can have its user part renamed. Read_Pset_Data_From_DB fills a
' table from the Pset database table. The Read_Pset helpers then look up one row by Pset_ID and
' return its fields, its device names or its type, with "NA" or 999 when there is not exactly one
' match. Create_Pset_DataTable rebuilds the empty Pset table with a fixed column order.
Imports DevExpress.XtraBars.FluentDesignSystem
Imports Hotspot_Code
Imports System.Data.SQLite
Partial Public Class Main_Settings
    Inherits FluentDesignForm

#Region "[Tool]"

#Region " [Read / Write]"
    ''' <summary>
    ''' Overwrites columns 1 through 16 of the first row in Settings_Station_DataTable with the
    ''' given values, in parameter order. Column 0 is left as it was. When the table has no rows
    ''' nothing is written, because no row is added here. String arguments are trimmed before
    ''' storing, except Default_Job, which is stored as passed.
    ''' </summary>
    Private Sub Station_Data_Transfer(Station_Name As String, Station_Start_Select_Mode As Integer, Station_Start_Select_Device As String, Station_Login_Mode As Integer, Station_Login_Device As String, Station_Barcode_Check_Mode As Integer, Station_Order_Mode As Integer, Station_Language_Type As Integer, Station_Tower_Light_Device As String, Station_Troubleshooting_Mode As Integer, Station_Logo As String, Station_Login_Information_Reserve As Integer, Station_Main_View As Integer, Station_Job_Information_Reserve As Integer, Station_Multi_User As Integer, Default_Job As String)
        Dim Rows() As DataRow
        Dim Row_Already_Add As Boolean

        With Settings_Station_DataTable
            Rows = .Select()

            If Rows.Length > 0 Then
                Row_Already_Add = True
            Else
                Row_Already_Add = False
            End If

            ' With several rows present, only Rows(0) is changed.
            If Row_Already_Add Then
                Rows(0).Item(1) = Station_Name.Trim
                Rows(0).Item(2) = Station_Start_Select_Mode
                Rows(0).Item(3) = Station_Start_Select_Device.Trim
                Rows(0).Item(4) = Station_Login_Mode
                Rows(0).Item(5) = Station_Login_Device.Trim
                Rows(0).Item(6) = Station_Barcode_Check_Mode
                Rows(0).Item(7) = Station_Order_Mode
                Rows(0).Item(8) = Station_Language_Type
                Rows(0).Item(9) = Station_Tower_Light_Device.Trim
                Rows(0).Item(10) = Station_Troubleshooting_Mode
                Rows(0).Item(11) = Station_Logo.Trim
                Rows(0).Item(12) = Station_Login_Information_Reserve
                Rows(0).Item(13) = Station_Main_View
                Rows(0).Item(14) = Station_Job_Information_Reserve
                Rows(0).Item(15) = Station_Multi_User
                Rows(0).Item(16) = Default_Job
            End If
        End With
    End Sub
#End Region
#Region "Change_User_WorkStation_Default_Name"
    ''' <summary>
    ''' Renames the user part of the default-job value, stored as "job,user", when it matches
    ''' Old_User_Name. For example, "Job1,Alice" with Old_User_Name "Alice" and User_Name "Bob"
    ''' becomes "Job1,Bob". The result is True whenever the table holds exactly one row, even if
    ''' nothing was changed. It is False for zero or several rows, or when an exception is thrown.
    ''' </summary>
    Private Function Change_Station_Default_User_Name(table As DataTable, Old_User_Name As String, User_Name As String) As Boolean
        Change_Station_Default_User_Name = False

        Try
            Dim rows() As DataRow
            Dim Select_Result As String
            Dim Rows_Already_Add As Boolean
            Dim split As String()
            Dim User_Name_Length As Integer
            Dim Pset_Name_Right As Boolean

            rows = table.Select()

            If rows.Length = 1 Then
                Rows_Already_Add = True
            Else
                Rows_Already_Add = False
            End If

            If Rows_Already_Add Then
                Select_Result = rows(0).Item(Hotspot_Settings.Default_Job).ToString
                split = Select_Result.Split(",")
                User_Name_Length = split.Length

                ' A value without a comma, or with more than one, splits into a length other than
                ' 2 and is left untouched.
                If User_Name_Length = 2 Then
                    Pset_Name_Right = split(1) = Old_User_Name

                    If Pset_Name_Right Then
                        rows(0).Item(Hotspot_Settings.Default_Job) = String.Concat(split(0), ",", User_Name)
                    End If
                End If

                Change_Station_Default_User_Name = True
            Else
                Change_Station_Default_User_Name = False
            End If
        Catch ex As Exception
            Change_Station_Default_User_Name = False
        End Try
    End Function
#End Region
#Region "[Pset Read/Write]"
#Region "[DataTable]"
    ''' <summary>
    ''' Opens Settings.db and reads every row of the Pset table. If the connection cannot be opened,
    ''' the open error is swallowed and a new DataTable with no columns or rows is returned, so
    ''' callers never receive Nothing.
    ''' </summary>
    Private Function Read_Pset_Data_From_DB() As DataTable
        Read_Pset_Data_From_DB = Nothing

        Dim Pset_Data_From_DB As DataTable = Nothing
        Dim DB_Path As String
        Dim SqlConnection_DB As SQLiteConnection
        Dim SqlDataSet_DB As DataSet
        Dim SqlDapter_DB As SQLiteDataAdapter
        Dim DB_Status As ConnectionState
        Dim Select_All_Data As String = "SELECT * FROM Pset"

        Pset_Data_From_DB = New DataTable
        ' The database file is Settings.db inside Settings_Path (which ends in "\").
        DB_Path = String.Concat("Data Source=", Settings_Path, "Settings.db")
        SqlConnection_DB = New SQLiteConnection(DB_Path)

        ' A failed open is detected by checking State below, not through this exception.
        Try
            SqlConnection_DB.Open()
        Catch ex As Exception

        End Try

        DB_Status = SqlConnection_DB.State

        If DB_Status = ConnectionState.Open Then
            SqlDataSet_DB = New DataSet
            SqlDapter_DB = New SQLiteDataAdapter

            SqlDapter_DB.SelectCommand = New SQLiteCommand(Select_All_Data, SqlConnection_DB)
            Fill_Or_Dispose(SqlDapter_DB, SqlDataSet_DB, SqlConnection_DB)
            ' The returned table is taken from the data set before the adapter, command and data
            ' set are disposed.
            Pset_Data_From_DB = SqlDataSet_DB.Tables(0)

            SqlDapter_DB.SelectCommand.Dispose()
            SqlDapter_DB.Dispose()
            SqlDataSet_DB.Dispose()
        End If

        ' Close and Dispose run whether or not the open succeeded, and any error here is ignored.
        Try
            SqlConnection_DB.Close()
            SqlConnection_DB.Dispose()
        Catch ex As Exception

        End Try

        Read_Pset_Data_From_DB = Pset_Data_From_DB
    End Function
    ''' <summary>
    ''' Finds the row whose Pset_ID equals the argument and returns each of its columns as trimmed
    ''' text, in column order. A DBNull value becomes an empty string. When there is no match or
    ''' there are duplicates, the result is the one-element array {"NA"}, so callers must check for
    ''' that instead of for Nothing.
    ''' </summary>
    Private Function Read_Pset_Data_From_DT(table As DataTable, Pset_ID As Integer) As String()
        Read_Pset_Data_From_DT = Nothing

        Dim Rows() As DataRow
        Dim Pset_Data() As String
        Dim Row_Already_Add As Boolean
        Dim Loop_End_Index As Integer

        Rows = table.Select(String.Concat("Pset_ID=", Pset_ID.ToString))

        If Rows.Length = 1 Then
            Pset_Data = New String(Rows(0).ItemArray.Length - 1) {}
            Row_Already_Add = True
        Else
            Pset_Data = New String(0) {}
            Pset_Data(0) = "NA"
            Row_Already_Add = False
        End If

        If Row_Already_Add Then
            Loop_End_Index = Rows(0).ItemArray.Length - 1

            For xx As Integer = 0 To Loop_End_Index
                Pset_Data(xx) = Rows(0).ItemArray(xx).ToString.Trim
            Next
        End If

        Read_Pset_Data_From_DT = Pset_Data
    End Function

    ''' <summary>
    ''' Returns the number of current rows in the table, without any filter.
    ''' </summary>
    Private Function Read_Pset_Data_Length(table As DataTable) As Integer
        Read_Pset_Data_Length = 0

        Dim Rows() As DataRow
        Dim Pset_Data_Length As Integer

        Pset_Data_Length = 0
        Rows = table.Select()
        Pset_Data_Length = Rows.Length
        Read_Pset_Data_Length = Pset_Data_Length
    End Function
#End Region
#Region "[Class]"
    ''' <summary>
    ''' Returns the device name(s) for one Pset, trimmed, or "NA" when the Pset_ID does not match
    ''' exactly one row.
    ''' </summary>
    Private Function Read_Pset_Device_Name(table As DataTable, Pset_ID As Integer) As String
        Read_Pset_Device_Name = ""
        Dim Rows() As DataRow
        Dim Device_Name As String
        Dim Pset_Property() As String
        Dim Row_Already_Add As Boolean
        Dim Pset_Property_Have_Data As Boolean
        Dim Pset_Property_Length As Integer
        Dim Loop_End_Index As Integer
        Dim Is_HSMode As Boolean

        Device_Name = "NA"

        Rows = table.Select(String.Concat("Pset_ID=", Pset_ID.ToString))

        If Rows.Length = 1 Then
            Row_Already_Add = True
        Else
            Row_Already_Add = False
        End If

        If Row_Already_Add Then
            ' StrComp with the default binary comparison is case-sensitive, so only the exact text
            ' "HOTSPOT" selects the hotspot path.
            Is_HSMode = StrComp(Rows(0).Item(13).ToString, "HOTSPOT") = 0

            If Is_HSMode Then
                Pset_Property = Read_Hotspot_Tool_Name_From_DT(Hotspot_DataTable, Pset_ID)
                ' An empty name array leaves Device_Name as "NA".
                Pset_Property_Have_Data = Pset_Property.Length > 0

                If Pset_Property_Have_Data Then
                    Device_Name = ""
                    Pset_Property_Length = Pset_Property.Length - 1
                    Loop_End_Index = 0

                    ' Each name is trimmed and joined with a trailing comma. For example, {" T1 ",
                    ' "T2"} builds "T1,T2,".
                    For xx As Integer = Loop_End_Index To Pset_Property_Length
                        Device_Name = String.Concat(Device_Name, Pset_Property(xx).Trim, ",")
                    Next

                    ' Drops the last comma. The array is known to be non-empty here, so the length
                    ' is at least 1.
                    Device_Name = Device_Name.Substring(0, Device_Name.Length - 1)
                End If
            Else
                ' Outside hotspot mode, the name is read from column index 4 of the matched row.
                Device_Name = Rows(0).Item(4).ToString.Trim
            End If
        End If

        Read_Pset_Device_Name = Device_Name.Trim
    End Function
    ''' <summary>
    ''' Returns the value at column index 2 of the row matching Pset_ID, converted with CInt. The
    ''' value 999 signals no match or duplicate matches.
    ''' </summary>
    Private Function Read_Pset_Type(table As DataTable, Pset_ID As Integer) As Integer
        Read_Pset_Type = 999
        Dim Pset_Type As Integer
        Dim rows() As DataRow
        Dim Row_Already_Add As Boolean

        rows = table.Select(String.Concat("Pset_ID=", Pset_ID.ToString))

        If rows.Length = 1 Then
            Row_Already_Add = True
        Else
            Row_Already_Add = False
        End If

        If Row_Already_Add Then
            Pset_Type = CInt(rows(0).Item(2))
        Else
            Pset_Type = 999
        End If

        Read_Pset_Type = Pset_Type
    End Function
#End Region
#End Region
#End Region
#Region "[DataTable]"
#Region "Pset_Data"
    ''' <summary>
    ''' Any previous Pset_DataTable is disposed and replaced, so earlier references to it should not
    ''' be used afterwards.
    ''' </summary>
    Private Sub Create_Pset_DataTable()
        Dim Create_DataTable_Success As Boolean

        Create_DataTable_Success = Pset_DataTable IsNot Nothing

        If Create_DataTable_Success Then
            Pset_DataTable.Dispose()
        End If

        Pset_DataTable = New DataTable

        ' The order of Columns.Add fixes each column's index, and that order is what ItemArray and
        ' index-based reads see. Reordering these lines changes what Read_Pset_Data_From_DT
        ' returns in each position.
        With Pset_DataTable
            .Columns.Add("PSet_Document_Guid", GetType(String))
            .Columns.Add("Pset_ID", GetType(Int16))
            .Columns.Add("Station_ID", GetType(Int16))
            .Columns.Add("Pset_Type", GetType(Int16))
            .Columns.Add("Handling_Device", GetType(String))
            .Columns.Add("Object_Finder", GetType(String))
            .Columns.Add("Turn_On_Off_Device_Name", GetType(String))
            .Columns.Add("Measure_Device_Name", GetType(String))
            .Columns.Add("Camera_Device_Name", GetType(String))
            .Columns.Add("Model_Count", GetType(Int16))
            .Columns.Add("Default_Model_Name", GetType(String))
            .Columns.Add("PLC_Dev", GetType(String))
            .Columns.Add("PLC_Add", GetType(String))
            .Columns.Add("PLC_Reg", GetType(Int16))
            .Columns.Add("Pset_Name", GetType(String))
            .Columns.Add("PLC_Must", GetType(Int16))
        End With
    End Sub
#End Region
#End Region
End Class
