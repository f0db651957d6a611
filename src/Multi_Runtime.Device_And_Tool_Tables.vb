' Loads device and tool settings from the Settings.db SQLite file under Settings_Path and answers
' lookups on the loaded tables. Each database reader opens its own connection and discards any
' open failure. When the database cannot be reached, the reader returns an empty DataTable, so
' callers still get a table. The DataTable helpers filter an already loaded tool table by name or
' by Device_Type, and return the one-element placeholder array "Tool Name" when nothing usable
' matches. Create_Device_DataTable replaces the shared Device_DataTable field with a fresh
' three-column table.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports HslCommunication
Imports DevExpress.Utils.Svg.CommonSvgImages
Imports MyHotspot
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraPrinting.Native
Imports System.Net.Sockets
Imports DevExpress.XtraCharts
Imports HslCommunication.PLC

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns every row and column of the Device table. If the connection cannot be opened, the
    ''' result is a new DataTable with no columns and no rows.
    ''' </summary>
    Private Function Read_Device_Data_From_DB() As DataTable
        Dim Table As DataTable
        Dim DB_Path As String
        Dim Connection As SQLiteConnection
        Dim Query As String
        Dim Adapter As SQLiteDataAdapter
        Dim DS As DataSet
        Dim Is_Open As Boolean
        Table = New DataTable
        DB_Path = "Data Source=" & Settings_Path & "\Settings.db;"
        Connection = New SQLiteConnection(DB_Path)
        Try
            Connection.Open()
        Catch ex As Exception
        End Try
        ' Because the exception above is discarded, an open failure is only detected here, through
        ' the connection state.
        Is_Open = Connection.State = ConnectionState.Open
        If Is_Open Then
            Query = "SELECT * FROM [Device]"
            DS = New DataSet
            Adapter = New SQLiteDataAdapter
            Adapter.SelectCommand = New SQLiteCommand(Query, Connection)
            Fill_Or_Dispose(Adapter, DS, Connection)
            ' Relies on the fill having added a table. DS.Tables(0) throws if the data set is
            ' still empty.
            Table = DS.Tables(0)
            Adapter.SelectCommand.Dispose()
            Adapter.Dispose()
            DS.Dispose()
        End If
        ' Close and Dispose run whether or not the open succeeded, and any exception they raise is
        ' discarded.
        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Table
    End Function

    ''' <summary>
    ''' Disposes any previous Device_DataTable, so rows in the old instance are not carried over.
    ''' The new table has the column schema only and no rows.
    ''' </summary>
    Private Sub Create_Device_DataTable()
        Dim Exist As Boolean
        Exist = Not Device_DataTable Is Nothing
        If Not Exist Then
            Device_DataTable = New DataTable
        Else
            Device_DataTable.Dispose()
            Device_DataTable = New DataTable
        End If
        Device_DataTable.Columns.Add("Number", GetType(Int16))
        Device_DataTable.Columns.Add("Result", GetType(Int16))
        Device_DataTable.Columns.Add("Name", GetType(String))
    End Sub

    ''' <summary>
    ''' Same flow as Read_Device_Data_From_DB but for the Tool table, including the empty-table
    ''' result when the database cannot be opened.
    ''' </summary>
    Private Function Read_Tool_Data_From_DB() As DataTable
        Dim Table As DataTable
        Dim DB_Path As String
        Dim Connection As SQLiteConnection
        Dim Query As String
        Dim Adapter As SQLiteDataAdapter
        Dim DS As DataSet
        Dim Is_Open As Boolean
        Table = New DataTable
        DB_Path = "Data Source=" & Settings_Path & "\Settings.db;"
        Connection = New SQLiteConnection(DB_Path)
        Try
            Connection.Open()
        Catch ex As Exception
        End Try
        Is_Open = Connection.State = ConnectionState.Open
        If Is_Open Then
            Query = "SELECT * FROM [Tool]"
            DS = New DataSet
            Adapter = New SQLiteDataAdapter
            Adapter.SelectCommand = New SQLiteCommand(Query, Connection)
            Fill_Or_Dispose(Adapter, DS, Connection)
            Table = DS.Tables(0)
            Adapter.SelectCommand.Dispose()
            Adapter.Dispose()
            DS.Dispose()
        End If
        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Table
    End Function

    Private Function Read_Tool_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Result() As String
        Dim Rows() As DataRow
        Dim Has_Quote, One_Row As Boolean
        Dim Counter, Last As Integer
        ' Single quotes are removed because they delimit the string literal in the Select filter.
        ' For example, O'Ring becomes ORing, so a row stored with the quote will not match.
        Has_Quote = Name.Contains("'")
        If Has_Quote Then
            Name = Name.Replace("'", "")
        End If
        Rows = table.Select("[Tool_Name]='" & Trim(Name) & "'")
        ' Exactly one match is required. Zero matches and duplicate names both fall through to the
        ' placeholder.
        One_Row = Rows.Length = 1
        If One_Row Then
            ReDim Result(Rows(0).ItemArray.Length - 1)
            Last = Rows(0).ItemArray.Length - 1
            For Counter = 0 To Last
                ' Each column value becomes trimmed text, so a DBNull comes out as an empty string
                ' and the array length equals the column count.
                Result(Counter) = Trim(Rows(0).ItemArray(Counter).ToString)
            Next
        Else
            ReDim Result(0)
            ' Same placeholder as Read_Tool_Name_From_DT, so a caller cannot tell it apart from a
            ' real tool named Tool Name.
            Result(0) = "Tool Name"
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Returns the trimmed names of the matching rows. With no such rows it returns the one-element
    ''' placeholder array.
    ''' </summary>
    Private Function Read_Tool_Name_From_DT(ByVal table As DataTable) As String()
        Dim Result() As String
        Dim Rows() As DataRow
        Dim Last, Counter As Integer
        Dim Has_Rows As Boolean
        ' The tools of the device list (Device_Type 0), in table order.
        Rows = table.Select("Device_Type = 0")
        Has_Rows = Rows.Length > 0
        If Has_Rows Then
            ReDim Result(Rows.Length - 1)
            Last = Rows.Length - 1
            For Counter = 0 To Last
                ' Expects a "Device_Name" column. Select throws if the table lacks it.
                Result(Counter) = Rows(Counter)("Device_Name").ToString.Trim
            Next
        Else
            ReDim Result(0)
            Result(0) = "Tool Name"
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Reports whether at least one Hotspot row refers to the trimmed tool name.
    ''' </summary>
    Private Function Read_Tool_Work_From_DB(ByVal Name As String) As Boolean
        Dim Result, Work As Boolean
        Dim DB_Path, Query As String
        Dim Connection As SQLiteConnection
        Dim Adapter As SQLiteDataAdapter
        Dim DS As DataSet
        Dim Count As Integer
        Dim Is_Open As Boolean
        Result = False
        DB_Path = "Data Source=" & Settings_Path & "\Settings.db;"
        Connection = New SQLiteConnection(DB_Path)
        Try
            Connection.Open()
        Catch ex As Exception
        End Try
        Is_Open = Connection.State = ConnectionState.Open
        If Is_Open Then
            Query = "SELECT * FROM Hotspot WHERE Hotspot_Tool_Name = @Tool"
            DS = New DataSet
            Adapter = New SQLiteDataAdapter
            Adapter.SelectCommand = New SQLiteCommand(Query, Connection)
            ' The name goes in as a parameter, so quotes in it need no stripping, unlike the
            ' Select filter in Read_Tool_Data_From_DT.
            Adapter.SelectCommand.Parameters.AddWithValue("@Tool", Name.Trim)
            Fill_Or_Dispose(Adapter, DS, Connection)
            Count = DS.Tables(0).Rows.Count
            Work = Count > 0
            If Work Then
                Result = True
            Else
                Result = False
            End If
            Adapter.SelectCommand.Dispose()
            Adapter.Dispose()
            DS.Dispose()
        Else
            ' An unreachable database reads as "not used by a hotspot", the same as no matching rows.
            Result = False
        End If
        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Result
    End Function
End Class
