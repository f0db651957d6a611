' Reads settings from two SQLite database files and rebuilds the in-memory DataTables that the
' settings form uses for socket and barcode scanner setup. Each reader opens its own connection
' and tolerates a failed open by returning a fallback rather than throwing.
' Read_Barcode_Scanner_Data_From_DB supplies the table that Read_Barcode_Scanner_Data_From_DT
' searches by name. The Create_* methods replace the shared Socket_DataTable and
' Barcode_Scanner_DataTable fields, so any earlier reference to the old table should not be used
' after they run.
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports TELVIRIX.SerialPort
Imports System.Net.Sockets
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports InTheHand.Net.Sockets
Imports System.IO.Ports
Imports System.Threading.Thread
Imports HslCommunication.Core
Imports HslCommunication.Core.IMessage
Imports HslCommunication.Profinet.Siemens
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList
Imports TELVIRIX.Scanner
Imports MyHotspot

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Returns every Tool_Driver_Name from HMI_Database.db in the application startup folder, in
    ''' the order the query returns them. If the database cannot be opened or the table has no rows,
    ''' it returns the one-element array {"Default"}, so callers always get at least one entry.
    ''' </summary>
    Private Function Read_Tool_Driver_From_DB() As String()
        Dim _ret() As String
        Dim Connection_String As String = "Data Source=" & Application.StartupPath & "\HMI_Database.db;Version=3;"
        Dim TELVIRIX_DB As New SQLiteConnection(Connection_String)

        ' An open failure is swallowed here; the State check below decides which branch runs.
        Try
            TELVIRIX_DB.Open()
        Catch ex As System.Exception
        End Try

        Dim Is_Open As Boolean = TELVIRIX_DB.State = ConnectionState.Open

        If Is_Open = True Then
            Dim sql As String = "SELECT Tool_Driver_Name FROM Tool_Driver_Table"
            Dim ds As New DataSet
            Dim TELVIRIX_DB_Adapter As SQLiteDataAdapter = New SQLiteDataAdapter
            TELVIRIX_DB_Adapter.SelectCommand = New SQLiteCommand(sql, TELVIRIX_DB)
            Fill_Or_Dispose(TELVIRIX_DB_Adapter, ds, TELVIRIX_DB)

            Dim Settings_Count As Integer = ds.Tables(0).Rows.Count
            Dim Has_Record As Boolean = Settings_Count > 0

            If Has_Record = True Then
                ' The array is sized to the row count; for example, 3 rows give indices 0 to 2,
                ' each holding the first column as text.
                ReDim _ret(Settings_Count - 1)
                For i = 0 To Settings_Count - 1
                    _ret(i) = ds.Tables(0).Rows(i)(0).ToString
                Next
            Else
                _ret = New String(0) {}
                _ret(0) = "Default"
            End If

            TELVIRIX_DB_Adapter.SelectCommand.Dispose()
            TELVIRIX_DB_Adapter.Dispose()
            ds.Dispose()
        Else
            _ret = New String(0) {}
            _ret(0) = "Default"
        End If

        ' Close and Dispose run on both branches, including when the open failed, and any
        ' exception they raise is ignored.
        Try
            TELVIRIX_DB.Close()
            TELVIRIX_DB.Dispose()
        Catch ex As System.Exception
        End Try

        Return _ret

    End Function

    ''' <summary>
    ''' Drops and disposes any previous table in the shared field, then builds a fresh empty one
    ''' with six columns. Rows are not carried over from the old table.
    ''' </summary>
    Private Sub Create_Socket_DataTable()

        Dim Is_Exist As Boolean = Socket_DataTable IsNot Nothing

        If Is_Exist = True Then
            Socket_DataTable.Dispose()
        End If
        Socket_DataTable = New DataTable

        Socket_DataTable.Columns.Add(gTN(gTN("RVuZPiEUBZie3zkbtyEU0w==", 53097), gTN("5JloDo+cdMV+B67xTc7pRA==", 21529)), GetType(String))
        Socket_DataTable.Columns.Add(gTN(gTN("yxInAi7Bvgc5hLuh3CPYig==", 53097), gTN("1cycBfzjlE49Kp8ynU2F5g==", 21529)), GetType(String))
        ' These two columns are declared as Integer, so values put into them must convert to whole
        ' numbers.
        Socket_DataTable.Columns.Add("Index", GetType(Integer))
        Socket_DataTable.Columns.Add("Host_Port", GetType(Integer))
        Socket_DataTable.Columns.Add(gTN(gTN("yxInAi7Bvgc5hLuh3CPYig==", 112224), gTN("+LFLwbC0Jbz8lwQxfzxHHw==", 112403)), GetType(Integer))
        Socket_DataTable.Columns.Add(gTN(gTN("yxInAi7Bvgc5hLuh3CPYig==", 53097), gTN("0JaVdJ0wEkNk33vex7YRAg==", 6875)), GetType(String))

    End Sub
    ''' <summary>
    ''' Loads every row of Socket_Data from Settings.db under Settings_Path. If the connection does
    ''' not open, the caller gets an empty DataTable with no columns instead of Nothing.
    ''' </summary>
    Private Function Read_Socket_Data_From_DB() As DataTable

        Dim ret As DataTable

        ret = New DataTable
        Dim Connection_String As String = "Data Source=" & Settings_Path & "Settings.db;Version=3;"
        Dim TELVIRIX_DB As New SQLiteConnection(Connection_String)

        Try
            TELVIRIX_DB.Open()
        Catch ex As System.Exception
        End Try

        Dim Is_Open As Boolean = TELVIRIX_DB.State = ConnectionState.Open

        If Is_Open = True Then
            Dim Sql As String = "SELECT * FROM Socket_Data"
            Dim ds As New DataSet
            Dim TELVIRIX_DB_Adapter As SQLiteDataAdapter = New SQLiteDataAdapter
            TELVIRIX_DB_Adapter.SelectCommand = New SQLiteCommand(Sql, TELVIRIX_DB)

            Fill_Or_Dispose(TELVIRIX_DB_Adapter, ds, TELVIRIX_DB)

            ' The returned table is the first table of the filled DataSet, so its columns follow
            ' the Socket_Data schema rather than Create_Socket_DataTable.
            ret = ds.Tables(0)

            TELVIRIX_DB_Adapter.SelectCommand.Dispose()
            TELVIRIX_DB_Adapter.Dispose()
            ds.Dispose()
        End If

        Try
            TELVIRIX_DB.Close()
            TELVIRIX_DB.Dispose()
        Catch ex As System.Exception
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Same pattern as Read_Socket_Data_From_DB, but for the Barcode_Scanner table. It also returns
    ''' an empty, column-less DataTable when the open fails.
    ''' </summary>
    Private Function Read_Barcode_Scanner_Data_From_DB() As DataTable

        Dim ret As DataTable = New DataTable
        Dim Connection_String As String = "Data Source=" & Settings_Path & "Settings.db;Version=3;"
        Dim TELVIRIX_DB As New SQLiteConnection(Connection_String)

        Try
            TELVIRIX_DB.Open()
        Catch ex As System.Exception
        End Try

        Dim Is_Open As Boolean = TELVIRIX_DB.State = ConnectionState.Open

        If Is_Open = True Then
            Dim Sql As String = "SELECT * FROM Barcode_Scanner"
            Dim ds As New DataSet
            Dim TELVIRIX_DB_Adapter As SQLiteDataAdapter = New SQLiteDataAdapter
            TELVIRIX_DB_Adapter.SelectCommand = New SQLiteCommand(Sql, TELVIRIX_DB)

            Fill_Or_Dispose(TELVIRIX_DB_Adapter, ds, TELVIRIX_DB)
            ret = ds.Tables(0)

            TELVIRIX_DB_Adapter.SelectCommand.Dispose()
            TELVIRIX_DB_Adapter.Dispose()
            ds.Dispose()
        End If

        Try
            TELVIRIX_DB.Close()
            TELVIRIX_DB.Dispose()
        Catch ex As System.Exception
        End Try

        Return ret

    End Function


    ''' <summary>
    ''' Finds the single row of the given table that matches Name and returns each of its column
    ''' values as a string, in column order.
    ''' </summary>
    Private Function Read_Barcode_Scanner_Data_From_DT(table As DataTable, Name As String) As String()
        Dim _ret() As String
        Dim filter As String
        ' Single quotes are doubled because the name is placed inside a quoted DataTable.Select
        ' filter literal; for example, O'Neil becomes O''Neil, which keeps the filter expression
        ' valid.
        If Name.Contains("'") Then
            Name = Name.Replace("'", "''")
        End If
        filter = gTN("ApD/ImG2l87ZA/gNyF6Mrg==", 61818) & Name & "'"
        Dim rows As DataRow() = table.[Select](filter)

        Dim Is_Single_Row As Boolean

        ' Only an exact single match counts. Zero matches and duplicate matches both fall through
        ' to the {"Default"} result.
        Is_Single_Row = rows.Length = 1

        If Is_Single_Row = True Then
            ReDim _ret(rows(0).ItemArray.Length - 1)

            For Column_Index = 0 To rows(0).ItemArray.Length - 1
                _ret(Column_Index) = rows(0).ItemArray(Column_Index).ToString
            Next

        Else
            ' The fallback array has length 1, so callers cannot read it by the same column
            ' indices as a real row.
            _ret = New String(0) {}
            _ret(0) = "Default"

        End If


        Return _ret

    End Function
    ''' <summary>
    ''' Replaces the shared Barcode_Scanner_DataTable with a fresh empty table of eleven columns,
    ''' disposing the previous one first.
    ''' </summary>
    Private Sub Create_Barcode_Scanner_DataTable()
        Dim Is_Exist As Boolean = Barcode_Scanner_DataTable IsNot Nothing

        If Is_Exist = True Then
            Barcode_Scanner_DataTable.Dispose()
        End If
        Barcode_Scanner_DataTable = New DataTable


        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("RVuZPiEUBZie3zkbtyEU0w==", 53097), gTN("5JloDo+cdMV+B67xTc7pRA==", 21529)), GetType(String))
        ' This column is typed Short, so its values are limited to -32768 through 32767.
        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("RVuZPiEUBZie3zkbtyEU0w==", 41094), gTN("WMg5LjY0rFt30x/FFts4XA==", 16956)), GetType(Short))
        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("yxInAi7Bvgc5hLuh3CPYig==", 41094), gTN("WMg5LjY0rFt30x/FFts4XA==", 16956)), GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("RVuZPiEUBZie3zkbtyEU0w==", 19663), gTN("MHxyiKabajAXSqUK9IfW8A==", 27424)), GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("yxInAi7Bvgc5hLuh3CPYig==", 19663), gTN("MHxyiKabajAXSqUK9IfW8A==", 27424)), GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("yxInAi7Bvgc5hLuh3CPYig==", 56285), gTN("uVcBq/jnnzLFeKP4PkPWCw==", 42065)), GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("RVuZPiEUBZie3zkbtyEU0w==", 26631), gTN("wcxFKTY8mmsBN6xSd3QqVQ==", 63125)), GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("yxInAi7Bvgc5hLuh3CPYig==", 26631), gTN("WMg5LjY0rFt30x/FFts4XA==", 16956)), GetType(String))
        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("yxInAi7Bvgc5hLuh3CPYig==", 7125), gTN("WMg5LjY0rFt30x/FFts4XA==", 36563)), GetType(String))
        ' This is the only Integer column in the table; all the other columns except the Short one
        ' hold strings.
        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("RVuZPiEUBZie3zkbtyEU0w==", 112224), gTN("ew9P0BIiOWuNG/9posqM9A==", 126923)), GetType(Integer))
        Barcode_Scanner_DataTable.Columns.Add(gTN(gTN("RVuZPiEUBZie3zkbtyEU0w==", 37673), gTN("+UjjYZ0ET9El0Ae7rMSMDQ==", 27424)), GetType(String))


    End Sub
End Class
