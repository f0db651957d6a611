' Looks up barcodes in a SQLite inspection database, loads the Multi_Barcode settings table, and
' builds the empty DataTables behind several DevExpress grids on the form. Each Create_ routine
' disposes whatever table its form field already holds and builds a new one with fixed columns.
' All of them except the job list routine then bind the table as a grid DataSource, so rows added
' later show up in that grid. Add_Device_Status_Transfer writes into Device_Status_DataTable, so
' Create_Device_Status must run first. The database readers open a new connection on every call
' and report problems as False or Nothing rather than throwing.
Imports System.ComponentModel
Imports System.Data.SQLite


Imports System.Management
Imports DevExpress.Data.Browsing.Design.SqlDataSourceWizard
Imports DevExpress.Utils

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    '----------Start Tool Background Worker


    '----------Sub Function

    Private Function Read_Barcode_Exist_From_DB(ByVal Barcode As String) As Boolean
        ' Returns True only when Vision_Inspect_Main has at least one row whose column named by
        ' Main_Barcode equals the trimmed barcode; a missing file, a failed open or any query
        ' error all give False.
        Try
            Dim DB_File As String = Data_Path & DB_Name
            Dim DB_Connect As String = "Data Source=" & DB_File
            Dim DB_Con As New SQLiteConnection(DB_Connect)
            ' Dir returns an empty string when the file is absent, so a missing database is
            ' reported before any connection attempt.
            If ((Dir(DB_File) = "")) Then
                Debug.Print(DB_File + " does not exist")
                Return (False)
            End If
            Dim SQL_Command As String
            ' Only the barcode value is passed as a parameter; the column name is concatenated in,
            ' so Main_Barcode must hold a valid column name of Vision_Inspect_Main.
            SQL_Command = "SELECT * FROM Vision_Inspect_Main WHERE " + Main_Barcode + "=@Barcode"
            Dim DB_OPEN As Boolean = False
            Dim Table As DataTable
            Dim recCnt As Integer
            ' Open errors are swallowed here; the connection state checked next decides whether to
            ' continue.
            Try
                DB_Con.Open()
            Catch ex As Exception

            End Try
            DB_OPEN = DB_Con.State = ConnectionState.Open
            If DB_OPEN = False Then
                DB_Con.Dispose()
                Return (False)
            End If
            Dim DB_Adapter As New SQLiteDataAdapter
            Try
                Dim DS As New DataSet
                Dim dr As Integer
                Dim Find_Result As Boolean
                Call Trace_Message(Data_Path & DB_Name + " Checking")
                DB_Adapter.SelectCommand = New SQLiteCommand(SQL_Command, DB_Con)
                ' Trimming means a scanned value such as " ABC123 " matches a stored "ABC123";
                ' otherwise the comparison is an exact equality.
                DB_Adapter.SelectCommand.Parameters.AddWithValue("@Barcode", Barcode.Trim)

                DB_Adapter.Fill(DS)
                Table = DS.Tables(0)
                recCnt = Table.Rows.Count

                ' Any number of matching rows counts as found, for example recCnt 2 gives True
                ' just as recCnt 1 does.
                If recCnt > 0 Then
                    Find_Result = True
                Else
                    Find_Result = False
                End If
                ' The Finally block still runs after this Return, so the command, adapter and
                ' connection are released on both the success and the error path.
                Return (Find_Result)

            Catch ex As Exception

            Finally
                If DB_Adapter.SelectCommand IsNot Nothing Then DB_Adapter.SelectCommand.Dispose()
                DB_Adapter.Dispose()
                DB_Con.Close()
                DB_Con.Dispose()
            End Try

        Catch ex As Exception


        End Try
        ' Reached when the query throws, so errors are indistinguishable from "not found" for the
        ' caller.
        Return (False)
    End Function

    Private Sub Create_Barcode_Main_Display_DataTable()
        Try

            If Barcode_Main_Display_DataTable IsNot Nothing Then
                Barcode_Main_Display_DataTable.Dispose()
            End If
            Barcode_Main_Display_DataTable = New DataTable

            Barcode_Main_Display_DataTable.Columns.Add("Barcode", GetType(String))
            Barcode_Main_Display_DataTable.Columns.Add("DBResult", GetType(String))

            Barcode_Main_Display_GridControl.DataSource = Barcode_Main_Display_DataTable

        Catch ex As Exception

        End Try
    End Sub

    Private Function Read_Multi_Barcode_Data_From_DB() As DataTable
        ' Reads every row of Multi_Barcode. It returns Nothing when Settings.db is missing or an
        ' outer exception occurs, but returns an empty, column-less DataTable when the open or the
        ' query fails, so callers must handle both results.
        Try
            ' Settings_Path is used without a trailing backslash because one is added here.
            Dim DB_File As String = Settings_Path & "\Settings.db"
            Dim DB_Connect As String = "Data Source=" & DB_File
            Dim DB_Con As New SQLiteConnection(DB_Connect)
            If ((Dir(DB_File) = "")) Then
                Debug.Print(DB_File + " does not exist")
                Return (Nothing)
            End If
            Dim SQL_Command As String
            SQL_Command = "SELECT * FROM Multi_Barcode"
            Dim DB_OPEN As Boolean = False

            Dim dt As New DataTable
            Try
                DB_Con.Open()
            Catch ex As Exception

            End Try
            If DB_Con.State = ConnectionState.Open Then
                DB_OPEN = True
            End If
            If DB_OPEN = True Then
                Try
                    Dim DB_Adapter As New SQLiteDataAdapter
                    Dim DS As New DataSet

                    DB_Adapter.SelectCommand = New SQLiteCommand(SQL_Command, DB_Con)

                    DB_Adapter.Fill(DS)
                    dt = DS.Tables(0)
                    DB_Adapter.SelectCommand.Dispose()
                    DB_Adapter.Dispose()
                    DS.Dispose()

                Catch ex As Exception

                End Try
            End If
            ' The connection is closed whether or not the query succeeded.
            Try
                DB_Con.Close()
                DB_Con.Dispose()
            Catch ex As Exception

            End Try
            Return (dt)
        Catch ex As Exception
            Return (Nothing)
        End Try

    End Function

    Private Sub Create_Multi_Barcode_DataTable()
        Try
            Dim IsNull As Boolean

            ' IsNull is True when a previous table exists; that table is disposed before the
            ' replacement is created.
            IsNull = Multi_Barcode_DataTable IsNot Nothing
            If IsNull = True Then
                Multi_Barcode_DataTable.Dispose()
            End If
            Multi_Barcode_DataTable = New DataTable

            Multi_Barcode_DataTable.Columns.Add("Barcode", GetType(String))
            ' Number is Int16, so only values from -32768 to 32767 can be stored in this column.
            Multi_Barcode_DataTable.Columns.Add("Number", GetType(Int16))

            Multi_Multi_Barcode_grid.DataSource = Multi_Barcode_DataTable

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Create_Device_Status()
        Try
            Dim IsNull As Boolean

            IsNull = Device_Status_DataTable IsNot Nothing
            If IsNull = True Then
                Device_Status_DataTable.Dispose()
            End If
            ' The device status grid is rebound to a fresh, empty table, dropping any earlier
            ' rows.
            Device_Status_DataTable = New DataTable
            'Devicename, DeviceType, DeviceConnectStatus, DeviceEnableStatus

            Device_Status_DataTable.Columns.Add("Devicename", GetType(String))
            Device_Status_DataTable.Columns.Add("DeviceType", GetType(Int32))
            Device_Status_DataTable.Columns.Add("DeviceConnectStatus", GetType(Int32))
            Device_Status_DataTable.Columns.Add("DeviceEnableStatus", GetType(Int32))

            Device_Status_GridControl.DataSource = Device_Status_DataTable

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Add_Device_Status_Transfer(ByVal Device_Name As String, ByVal Device_Type As Integer, ByVal Device_Connect_Status As Integer, ByVal Device_Enable_Status As Integer)
        ' There is no Try here, so the call throws if Create_Device_Status has not run yet or
        ' Device_Name is Nothing; values are passed in column order.
        Device_Status_DataTable.Rows.Add(Device_Name.Trim, Device_Type, Device_Connect_Status, Device_Enable_Status)
    End Sub

    Private Sub Create_Select_Job_List_DataTable()
        Try
            Dim IsNull As Boolean

            IsNull = Select_Job_List_DataTable IsNot Nothing
            If IsNull = True Then
                Select_Job_List_DataTable.Dispose()
            End If
            Select_Job_List_DataTable = New DataTable

            ' This table is built but not bound to any grid here.
            Select_Job_List_DataTable.Columns.Add("Job_ID", GetType(Integer))
            Select_Job_List_DataTable.Columns.Add("Job_Name", GetType(String))

        Catch ex As Exception

        End Try
    End Sub


    Private Sub Create_Job_Barcode_Select_DataTable()
        Dim IsNull As Boolean

        ' Same dispose-and-recreate pattern as the other Create_ routines, but with the flag
        ' declared outside the Try.
        Try
            IsNull = Job_Barcode_Select_DataTable IsNot Nothing
            If IsNull = True Then
                Job_Barcode_Select_DataTable.Dispose()
            End If

            Job_Barcode_Select_DataTable = New DataTable


            ' One row per barcode rule in the column order of Settings.db Barcode_Rule (ID, Type, Usage,
            ' Name, Length, Character, Start_Index, End_Index, Fixed_Text, Enabled), named as the
            ' barcode search reads them.
            Job_Barcode_Select_DataTable.Columns.Add("ID", GetType(Integer))
            Job_Barcode_Select_DataTable.Columns.Add("Check_Type", GetType(String))
            Job_Barcode_Select_DataTable.Columns.Add("Store_Type", GetType(String))
            Job_Barcode_Select_DataTable.Columns.Add("Name", GetType(String))
            Job_Barcode_Select_DataTable.Columns.Add("Cut_Length", GetType(String))
            Job_Barcode_Select_DataTable.Columns.Add("Split_Char", GetType(String))
            Job_Barcode_Select_DataTable.Columns.Add("Cut_Start", GetType(String))
            Job_Barcode_Select_DataTable.Columns.Add("Split_Index", GetType(String))
            Job_Barcode_Select_DataTable.Columns.Add("Barcode_Define", GetType(String))
            Job_Barcode_Select_DataTable.Columns.Add("Enabled", GetType(String))

            ' Binding the new table makes the job barcode grid show only rows added after this
            ' call.
            Select_Job_GridControl.DataSource = Job_Barcode_Select_DataTable
        Catch ex As Exception

        End Try
    End Sub
End Class
