' Keeps the form's card reader and IO box settings in DataTables. Rows are appended by column
' position, found by their name column through DataTable.Select filters, and then renamed, updated
' in one column, overwritten whole, or removed. Every name lookup first doubles single quotes so
' the name stays a valid literal inside the filter text. The IO box rows can also be loaded from
' Settings.db and read back as string arrays. Renaming a card reader and renaming its references
' in the station table are two separate calls that the caller must pair.
Imports System.Management
Imports InTheHand.Net
Imports InTheHand.Net.Sockets
Imports TELVIRIX_Logger
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Demos
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars.FluentDesignSystem
Imports DevExpress.DXperience.Demos
Imports HslCommunication
Imports HslCommunication.Profinet.Omron
Imports HslCommunication.Profinet.Panasonic
Imports HslCommunication.Profinet.Keyence
Imports HslCommunication.Profinet.LSIS
Imports HslCommunication.Profinet.Melsec
Imports HslCommunication.Profinet.Siemens
Imports HslCommunication.Profinet.AllenBradley
Imports System.Data.SQLite
Imports System.Math
Imports ADOX
Imports DATA_CONTROLLER
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports RECIPE_CONTROLLER
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Data.OleDb
Imports System.Net.Sockets

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "Setting DataTable"
#End Region

#Region "Function"

#Region "Card Reader"

    ''' <summary>
    ''' Values go into columns by position, so the argument order must match the card reader table's
    ''' column order, with Name first and Properties eleventh. No check is made for an existing row
    ''' with the same name. A duplicate added here would later make Delete_Card_Reader_Data do
    ''' nothing, since that method needs exactly one match.
    ''' </summary>
    Private Sub Add_Card_Reader_Data_Transfer(Name As String,
                                              Type As Integer,
                                              Port As String,
                                              BaudRate As String,
                                              Parity As String,
                                              DataBits As String,
                                              StopBits As String,
                                              NewLine As String,
                                              Ethernet_IP As String,
                                              Ethernet_Port As Integer,
                                              Properties As String)
        Settings_Card_Reader_DataTable.Rows.Add(Name, Type, Port, BaudRate, Parity, DataBits, StopBits, NewLine, Ethernet_IP, Ethernet_Port, Properties)
    End Sub

    ''' <summary>
    ''' Removes the matching row only when exactly one row has this name. With zero or several
    ''' matches the table is left unchanged.
    ''' </summary>
    Private Sub Delete_Card_Reader_Data(table As DataTable,
                                        Name As String)
        Dim rows() As DataRow
        Dim Change As Boolean
        Dim Is_Contain As Boolean
        ' Doubling quotes keeps the filter well formed: for the name Gate'A the filter text ends
        ' in = 'Gate''A', which Select reads back as Gate'A.
        Is_Contain = Name.Contains("'")
        If Is_Contain = True Then
            Name = Name.Replace("'", "''")
        End If
        rows = table.Select(mc_Col_Name & " = '" & Name & "'")
        Change = rows.Length = 1
        If Change = True Then
            table.Rows.Remove(rows(0))
        End If
    End Sub

    ''' <summary>
    ''' Writes the new name into column 0 only when exactly one row has the old name. The new name
    ''' is stored unescaped because it is a value, not filter text. Station rows that point at this
    ''' reader still hold the old name until Station_Card_Reader_Name_Change is also called.
    ''' </summary>
    Private Sub Card_Reader_Name_Change(Old_Name As String,
                                         Name As String)
        Dim Change_Data_Table As DataTable
        Dim rows() As DataRow
        Dim Is_Contain As Boolean
        Change_Data_Table = Settings_Card_Reader_DataTable
        Is_Contain = Old_Name.Contains("'")
        If Is_Contain = True Then
            Old_Name = Old_Name.Replace("'", "''")
        End If
        rows = Change_Data_Table.Select(mc_Col_Name & " = '" & Old_Name & "'")
        If rows.Length = 1 Then
            rows(0).Item(0) = Name
        End If
    End Sub

    ''' <summary>
    ''' Updates every station row whose card reader column matches the old name, so any number of
    ''' matches is handled and zero matches does nothing. The new name is written at index 5, which
    ''' presumes that index is the column mc_Col_Card_Reader_Name names.
    ''' </summary>
    Private Sub Station_Card_Reader_Name_Change(Old_Name As String,
                                                Name As String)
        Dim Change_Data_Table As DataTable
        Dim rows() As DataRow
        Dim Change As Boolean
        Dim Is_Contain As Boolean
        Change_Data_Table = Settings_Station_DataTable
        Is_Contain = Old_Name.Contains("'")
        If Is_Contain = True Then
            Old_Name = Old_Name.Replace("'", "''")
        End If
        rows = Change_Data_Table.Select(mc_Col_Card_Reader_Name & " = '" & Old_Name & "'")
        Change = rows.Length > 0
        If Change = True Then
            For i As Integer = 0 To rows.Length - 1 Step 1
                rows(i).Item(5) = Name
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Sets the column at position index in the first row with this name. When several rows share
    ''' the name, only the first one returned by Select changes; a missing name leaves the table as
    ''' it is. Change_Value is text, so if the target column is not a string column, the text must
    ''' convert to that column's type or the assignment throws.
    ''' </summary>
    Private Sub Card_Reader_Single_Data_Transfer(index As Integer,
                                                 Change_Value As String,
                                                 Name As String)
        Dim Change_Data_Table As DataTable
        Dim Rows() As DataRow
        Change_Data_Table = Settings_Card_Reader_DataTable
        Dim Change As Boolean
        Dim Is_Contain As Boolean
        Is_Contain = Name.Contains("'")
        If Is_Contain = True Then
            Name = Name.Replace("'", "''")
        End If
        Rows = Change_Data_Table.Select(mc_Col_Name & " = '" & Name & "'")
        Change = Rows.Length > 0
        If Change = True Then
            Rows(0).Item(index) = Change_Value
        End If
    End Sub

    ''' <summary>
    ''' Overwrites all eleven columns of the first row with this name, using the same positional
    ''' order as Add_Card_Reader_Data_Transfer. Because the lookup key is the name itself, column 0
    ''' only gets its own value back. A rename therefore has to go through Card_Reader_Name_Change
    ''' instead.
    ''' </summary>
    Private Sub Card_Reader_Data_Transfer(Name As String,
                                          Type As Integer,
                                          Port As String,
                                          BaudRate As String,
                                          Parity As String,
                                          DataBits As String,
                                          StopBits As String,
                                          NewLine As String,
                                          Ethernet_IP As String,
                                          Ethernet_Port As Integer,
                                          Properties As String)
        Dim Change_Data_Table As DataTable
        Dim Rows() As DataRow
        Change_Data_Table = Settings_Card_Reader_DataTable
        Dim Change_Name As String
        Dim Change As Boolean
        Dim Is_Contain As Boolean
        ' The escaped copy is used only to build the filter, while the original Name is what gets
        ' written back at index 0.
        Change_Name = Name
        Is_Contain = Change_Name.Contains("'")
        If Is_Contain = True Then
            Change_Name = Change_Name.Replace("'", "''")
        End If
        Rows = Change_Data_Table.Select(mc_Col_Name & " = '" & Change_Name & "'")
        Change = Rows.Length > 0
        If Change = True Then
            Rows(0)(0) = Name
            Rows(0)(1) = Type
            Rows(0)(2) = Port
            Rows(0)(3) = BaudRate
            Rows(0)(4) = Parity
            Rows(0)(5) = DataBits
            Rows(0)(6) = StopBits
            Rows(0)(7) = NewLine
            Rows(0)(8) = Ethernet_IP
            Rows(0)(9) = Ethernet_Port
            Rows(0)(10) = Properties
        End If
    End Sub

#End Region

#Region "IO Box"

    ''' <summary>
    ''' Opens Settings.db in the Settings_Path folder, reads every row of the IO box table through a
    ''' data adapter, and returns the first table of the filled DataSet. If the connection opens but
    ''' does not report the Open state, an empty DataTable with no columns is returned instead.
    ''' </summary>
    Private Function Read_IO_Box_Data_From_DB() As DataTable
        Dim result As DataTable
        Dim DBcon As SQLiteConnection
        Dim sql_con As String
        Dim Is_Open As Boolean

        result = New DataTable
        ' Settings_Path is joined to the file name as is, so it must end with a path separator for
        ' Settings.db to be found inside that folder.
        sql_con = "Data Source=" & Settings_Path & "Settings.db;"
        DBcon = New SQLiteConnection(sql_con)
        Try
            DBcon.Open()
        Catch ex As Exception
            ' The connection is disposed before rethrowing so a failed open does not leave it
            ' allocated. A bare Throw keeps the original stack trace.
            DBcon.Dispose()
            Throw
        End Try
        ' An open failure is passed on above, so in that case the caller gets the exception rather
        ' than an empty DataTable with no columns.
        Is_Open = DBcon.State = ConnectionState.Open
        If Is_Open = True Then
            Dim sql As String = "SELECT * FROM " & TABLE_NAME_IO_BOX
            Dim ds As DataSet = New DataSet()
            Dim da As SQLiteDataAdapter = New SQLiteDataAdapter()
            da.SelectCommand = New SQLiteCommand(sql, DBcon)
            Fill_Or_Dispose(da, ds, DBcon)
            result = ds.Tables(0)

            da.SelectCommand.Dispose()
            da.Dispose()
            ds.Dispose()
        End If
        ' Errors while closing are swallowed so the table that was already loaded is still
        ' returned.
        Try
            DBcon.Close()
            DBcon.Dispose()
        Catch ex As Exception

        End Try
        Return result
    End Function

    ''' <summary>
    ''' When exactly one row matches, returns every column of that row as text, in column order;
    ''' DBNull values become empty strings through ToString. With no match or several matches, it
    ''' returns a one-element array holding the fixed marker string, which callers can test for
    ''' instead of an empty array.
    ''' </summary>
    Private Function Read_IO_Box_Data_From_DT(ByVal table As DataTable,
                                               ByVal Name As String) As String()
        Dim Common_result() As String
        Dim rows() As DataRow
        Dim Change As Boolean
        Dim length As Integer
        Dim i As Integer
        Dim Is_Contain As Boolean
        Is_Contain = Name.Contains("'")
        If Is_Contain = True Then
            Name = Name.Replace("'", "''")
        End If
        rows = table.Select(mc_Col_Name & " = '" & Name & "'")
        Change = rows.Length = 1
        If Change = True Then
            Common_result = New String(rows(0).ItemArray.Length - 1) {} 'Gán mảng có bao nhiêu thành phần trong rows
        Else
            Common_result = New String(0) {}
            Common_result(0) = "Ch2Door1Plazadoor2Forceopen"
            Return Common_result
        End If
        length = rows(0).ItemArray.Length - 1
        For i = 0 To length Step 1
            Common_result(i) = rows(0).ItemArray(i).ToString
        Next i
        Return Common_result
    End Function

    ''' <summary>
    ''' Collects column 0 of every row in table order. For example, rows named Box1 and Box2 give
    ''' {"Box1", "Box2"}. An empty table gives the same one-element marker array as
    ''' Read_IO_Box_Data_From_DT, so the result is never empty.
    ''' </summary>
    Private Function Read_IO_Box_Name_From_DT(ByVal table As DataTable) As String()

        Dim result() As String
        Dim rows() As DataRow
        Dim Change As Boolean
        Dim length As Integer
        Dim i As Integer
        rows = table.Select
        Change = rows.Length > 0
        If Change = True Then
            result = New String(rows.Length - 1) {}
        Else
            result = New String(0) {}
            result(0) = "Ch2Door1Plazadoor2Forceopen"
            Return result
        End If
        length = rows.Length - 1
        For i = 0 To length Step 1
            result(i) = rows(i).ItemArray(0).ToString
        Next i
        Return result
    End Function

    ''' <summary>
    ''' Reads column 2 of the first row only and parses it with CInt; in the layout built by
    ''' Create_IO_Box_DataTable, that position is the module type. An empty table yields 0, and a
    ''' DBNull or non-numeric value makes CInt throw.
    ''' </summary>
    Private Function Read_IO_Box_Type_From_DT(ByVal table As DataTable) As Integer
        Dim result As Integer
        Dim rows() As DataRow
        Dim Change As Boolean
        rows = table.Select
        Change = rows.Length > 0
        If Change = True Then
            result = CInt(rows(0).ItemArray(2).ToString)
        Else
            result = 0
        End If
        Return result
    End Function

    ''' <summary>
    ''' Replaces IO_Box_DataTable with a fresh, empty seven-column table. The previous instance is
    ''' disposed first, so any reference still held to it points at a disposed table. The column
    ''' order is name, input delay, module type, IP address, port number, input type, UART port. The
    ''' module type and input type columns are Short, so values outside -32768 to 32767 are rejected
    ''' when rows are added.
    ''' </summary>
    Private Sub Create_IO_Box_DataTable()
        Dim Change As Boolean
        Change = IO_Box_DataTable IsNot Nothing
        If Change = True Then
            IO_Box_DataTable.Dispose()
        End If
        IO_Box_DataTable = New DataTable
        IO_Box_DataTable.Columns.Add("Name", GetType(String))
        IO_Box_DataTable.Columns.Add(COL_INPUT_DELAY, GetType(Integer))
        IO_Box_DataTable.Columns.Add(COL_MODULE_TYPE, GetType(Short))
        IO_Box_DataTable.Columns.Add(COL_IP_ADDRESS, GetType(String))
        IO_Box_DataTable.Columns.Add(COL_PORT_NO, GetType(String))
        IO_Box_DataTable.Columns.Add(COL_INPUT_TYPE, GetType(Short))
        IO_Box_DataTable.Columns.Add(COL_UART_PORT, GetType(String))
    End Sub

    ''' <summary>
    ''' Appends to Settings_IO_Box_DataTable by position, in an argument order that mirrors the
    ''' layout built by Create_IO_Box_DataTable. If that table uses the same Short columns, a
    ''' Module_Type or Input_Type of 40000 would fail on Add. No check is made for an existing row
    ''' with the same name.
    ''' </summary>
    Private Sub Add_IO_Box_Data_Transfer(Name As String,
                                         Input_Delay As Integer,
                                         Module_Type As Integer,
                                         IP_Address As String,
                                         Port_No As String,
                                         Input_Type As Integer,
                                         PortName As String)
        Settings_IO_Box_DataTable.Rows.Add(Name, Input_Delay, Module_Type, IP_Address, Port_No, Input_Type, PortName)
    End Sub

#End Region

#End Region

End Class
