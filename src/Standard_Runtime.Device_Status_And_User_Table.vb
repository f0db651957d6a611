' Keeps the runtime form's device-status grid and user table, and reads counts and users from
' local SQLite files. Today's bolt count comes from Bolt_Data.db under Data_Path, and users come
' from the Users table of the settings database. Both readers open a connection, fill a DataSet
' through Fill_Or_Dispose, take its first table and close the connection, returning a fallback
' when opening failed. Create_Device_Status must run before the add, change and clear methods,
' since they all work on the Device_Status table it builds and binds to the grid. The work-mode
' combo box stores its selection in the registry.
Imports Microsoft.Win32
Imports System.Management
Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports HslCommunication
Imports HslCommunication.ModBus
Imports HslCommunication.Profinet.Siemens
Imports System.Data.SQLite
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports System.IO
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Counts the Bolt_Data rows whose Date falls on the current day, from midnight today up to but
    ''' not including midnight tomorrow, and returns 0 when the database cannot be opened.
    ''' </summary>
    Private Function Read_Bolt_OK_Count_From_DB() As Integer
        Dim DatabaseConnection As SQLiteConnection
        Dim Data_File_Missing As Boolean
        Dim Connection_Open As Boolean
        Dim Start_Date As String
        Dim Row_OK_Count As Integer
        Dim Sql_Select_Command As String
        Dim Data_Set As DataSet
        Dim DB_Count_Int As Integer
        Dim Data_Date As String
        Dim Data_Adaptive As SQLiteDataAdapter
        Dim Connection_String As String
        Dim Today_Date As Date
        ' When the data folder has no database yet, the copy beside the executable is placed there
        ' first, so the query has a table to read.
        Data_File_Missing = Not File.Exists(Data_Path + "Bolt_Data.db")
        If Data_File_Missing = True Then
            File.Copy(Application.StartupPath + "\Bolt_Data.db", Data_Path + "Bolt_Data.db")
        End If
        Connection_String = "Data Source=" + Data_Path + "Bolt_Data.db"
        DatabaseConnection = New SQLiteConnection(Connection_String)
        Try
            ' A failed open is swallowed here, and the state check below decides whether to query.
            DatabaseConnection.Open()
        Catch ex As Exception
        End Try
        Connection_Open = DatabaseConnection.State = ConnectionState.Open
        If Connection_Open = True Then
            Start_Date = Format(Now, Const_Date_Format) + " 00:00:00"
            Today_Date = Now
            ' The upper bound is tomorrow's midnight, so a record at 23:59:59 today is counted and
            ' one at 00:00:00 tomorrow is not. The bounds are compared as text, so the window only
            ' holds when Const_Date_Format and the stored Date values sort in date order.
            Data_Date = Format(Today_Date.AddDays(1.0), Const_Date_Format) + " 00:00:00"
            Sql_Select_Command = "SELECT * FROM Bolt_Data WHERE Date >= '" + Start_Date + "' AND Date < '" + Data_Date + "'"
            Data_Set = New DataSet
            Data_Adaptive = New SQLiteDataAdapter
            Data_Adaptive.SelectCommand = New SQLiteCommand(Sql_Select_Command, DatabaseConnection)
            Fill_Or_Dispose(Data_Adaptive, Data_Set, DatabaseConnection)
            ' Every returned row counts, with no filter beyond the date range.
            DB_Count_Int = Data_Set.Tables(0).Rows.Count
            Row_OK_Count = DB_Count_Int
            Data_Adaptive.SelectCommand.Dispose()
            Data_Adaptive.Dispose()
            Data_Set.Dispose()
        Else
            Row_OK_Count = 0
        End If
        ' The connection is closed on both the opened and unopened paths, and errors while closing
        ' are ignored.
        Try
            DatabaseConnection.Close()
            DatabaseConnection.Dispose()
        Catch ex As Exception
        End Try
        Return Row_OK_Count
    End Function
    ''' <summary>
    ''' Builds a fresh two-column table and binds it to the grid. The column order matters because
    ''' rows are added positionally as name then status, and status is later addressed as column 1.
    ''' </summary>
    Private Sub Create_Device_Status()
        Dim Device_Status_Exists As Boolean
        Dim Device_Status_Not_Nothing As Boolean
        Device_Status_Exists = Device_Status IsNot Nothing
        If Device_Status_Exists = True Then
            Device_Status.Dispose()
        End If
        Device_Status_Not_Nothing = Device_Status IsNot Nothing
        If Device_Status_Not_Nothing = True Then
            Device_Status.Dispose()
        End If
        Device_Status = New DataTable
        Device_Status.Columns.Add(const_Name, GetType(String))
        Device_Status.Columns.Add(const_Status, GetType(Byte()))
        Device_Status_GridControl.DataSource = Device_Status
    End Sub
    Private Sub Add_Device_Status_Transfer(ByVal Name As String, ByVal Status As Byte())
        Device_Status.Rows.Add(Name, Status)
    End Sub
    ''' <summary>
    ''' Status 1 writes the OK byte pattern and 0 writes the NG pattern. Any other value leaves the
    ''' row unchanged, and an index with no row is ignored by the empty Catch.
    ''' </summary>
    Private Sub Change_Device_Status(Index As Integer, Status As Integer)
        Select Case Status
            Case 1
                Try
                    Device_Status.Rows(Index).Item(1) = Device_Status_OK_Byte
                Catch ex As Exception
                End Try
            Case 0
                Try
                    Device_Status.Rows(Index).Item(1) = Device_Status_NG_Byte
                Catch ex As Exception
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Rows are removed only when Remote_DatabaseType is 0 or 1, and for other values the table
    ''' keeps its rows.
    ''' </summary>
    Private Sub Clear_Device_Status()
        Dim Clear_Devide_Status_Data_Row_Array As DataRow()
        Dim Clear_Devide_Status_Data_Row_Array_Index As Integer
        Dim Clear_Devide_Status_Data_Row_Array_Length As Integer
        Dim Row_Count_Bolean As Boolean
        Select Case Remote_DatabaseType
            Case 0, 1
                Row_Count_Bolean = Device_Status.Rows.Count > 0
                If Row_Count_Bolean = True Then
                    ' Select() gives a separate array of the rows, so removing from Rows inside
                    ' the loop does not disturb the sequence being walked.
                    Clear_Devide_Status_Data_Row_Array = Device_Status.Select()
                    Clear_Devide_Status_Data_Row_Array_Length = Clear_Devide_Status_Data_Row_Array.Length - 1
                    For Clear_Devide_Status_Data_Row_Array_Index = 0 To Clear_Devide_Status_Data_Row_Array_Length
                        Device_Status.Rows.Remove(Clear_Devide_Status_Data_Row_Array(Clear_Devide_Status_Data_Row_Array_Index))
                    Next
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Stores the chosen work-mode index under the application's key in HKLM, which is opened for
    ''' writing. When the key does not exist, nothing is stored.
    ''' </summary>
    Private Sub Position_Module_Work_Mode_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Position_Work_Mode_ComboBoxEdit.SelectedIndexChanged
        Dim Position_Module_Work_Mode_ComboBoxEdit_Selected_Index As ComboBoxEdit = CType(sender, ComboBoxEdit)
        Dim Registery_Exists As Boolean
        Dim Registry As RegistryKey
        Registry = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Const_Registery, True)
        Registery_Exists = Registry IsNot Nothing
        If Registery_Exists = True Then
            Registry.SetValue(Const_Position_Module_Work_Mode, Position_Module_Work_Mode_ComboBoxEdit_Selected_Index.SelectedIndex)
            Registry.Close()
        End If
    End Sub
    ''' <summary>
    ''' Returns every Users row from the settings database, or an empty table with no columns when
    ''' the connection cannot be opened.
    ''' </summary>
    Private Function Read_User_Data_From_DB() As DataTable
        Dim Local_User_DataTable As DataTable
        Dim DB_Connection As SQLite.SQLiteConnection
        Dim Data_Adaptive As SQLiteDataAdapter
        Dim Connection_Open As Boolean
        Dim SQL_Query As String
        Dim Connection_String As String
        Dim Data_Set As DataSet
        Local_User_DataTable = New DataTable
        Connection_String = "Data Source=" + Settings_Path + Settings_DB
        DB_Connection = New SQLiteConnection(Connection_String)
        Try
            DB_Connection.Open()
        Catch ex As Exception
        End Try
        Connection_Open = DB_Connection.State = ConnectionState.Open
        If Connection_Open = True Then
            SQL_Query = " SELECT * FROM Users"
            Data_Set = New DataSet
            Data_Adaptive = New SQLiteDataAdapter
            Data_Adaptive.SelectCommand = New SQLiteCommand(SQL_Query, DB_Connection)
            Fill_Or_Dispose(Data_Adaptive, Data_Set, DB_Connection)
            Local_User_DataTable = Data_Set.Tables(0)
            Data_Adaptive.SelectCommand.Dispose()
            Data_Adaptive.Dispose()
            Data_Set.Dispose()
        End If
        ' As in the bolt count, the connection is closed on both paths, and errors from closing
        ' are ignored.
        Try
            DB_Connection.Close()
            DB_Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Local_User_DataTable
    End Function
    ''' <summary>
    ''' Replaces User_DataTable with an empty table holding nine user columns. Any earlier table is
    ''' disposed first, so this should run before rows are loaded into User_DataTable, not after.
    ''' </summary>
    Private Sub Create_User_DataTable()
        Dim User_DataTable_Exists As Boolean
        User_DataTable_Exists = User_DataTable IsNot Nothing
        If User_DataTable_Exists = True Then
            User_DataTable.Dispose()
        End If
        User_DataTable = New DataTable
        ' The Users columns of docs/DATA_LAYOUT.md 2.3.
        User_DataTable.Columns.Add("User_ID", GetType(Integer))
        User_DataTable.Columns.Add("User_Name", GetType(String))
        User_DataTable.Columns.Add("User_Password", GetType(String))
        User_DataTable.Columns.Add("User_Card_No", GetType(String))
        User_DataTable.Columns.Add("User_Role", GetType(String))
        User_DataTable.Columns.Add("User_Level", GetType(Integer))
        User_DataTable.Columns.Add("User_CN_Name", GetType(String))
        User_DataTable.Columns.Add("User_Module_Enable", GetType(String))
        User_DataTable.Columns.Add("User_Module_Display", GetType(String))
    End Sub
End Class
