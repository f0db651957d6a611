' Reads the plant and station settings from the Settings.db SQLite file under Settings_Path and
' keeps in-memory station tables for the settings form. Each database read opens its own
' connection and swallows a failure to open it. Instead of throwing, the plant read falls back to
' two localized defaults and the station read returns an empty DataTable.
' Read_Station_Data_From_DT turns a one-row station table into strings. The remaining methods
' build a typed Station_DataTable, append full rows to Settings_Station_DataTable and edit single
' cells of its first row.
Imports TELVIRIX.MV
Imports System.Data.SQLite
Imports System.IO

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "Definitions - Variables"
#End Region

#Region "Priavte Sub - Read Data"
    ''' <summary>
    ''' Returns a two-element array taken from the first two columns of the Plant table's single
    ''' row. A failed connection, zero rows or more than one row all give the localized
    ''' Device_Serial and Device_Inspection_Code strings instead.
    ''' </summary>
    Private Function Read_Plant_Data_From_DB() As String()

        Dim Data(1) As String
        Dim cn As SQLiteConnection
        Dim scn As String
        Dim sCmd As String
        Dim Table1Ds As DataSet
        Dim Table1Da As SQLiteDataAdapter
        Dim ExistFlag As Boolean
        Dim ConnectFlag As Boolean

        'Setting ConnectionString: the Plant table of Settings.db (docs/DATA_LAYOUT.md 2.1)
        scn = "Data Source=" & Settings_Path & "Settings.db"

        'Initialize a conneciont
        cn = New SQLiteConnection(scn)

        'Connect to the DB
        Try
            ' An open failure is swallowed here, and the state check below then chooses between
            ' querying and using the defaults, so callers never see the exception.
            cn.Open()
        Catch ex As Exception
        End Try

        ConnectFlag = cn.State = ConnectionState.Open

        If (ConnectFlag) Then
            'QE_SqlList
            sCmd = "SELECT * FROM Plant"
            Table1Ds = New DataSet
            Table1Da = New SQLiteDataAdapter
            Table1Da.SelectCommand = New SQLiteCommand(sCmd, cn)
            Fill_Or_Dispose(Table1Da, Table1Ds, cn)

            ' Exactly one row is required. With two rows, for example, neither is read and the
            ' defaults from rm are used.
            ExistFlag = Table1Ds.Tables(0).Rows.Count = 1
            If (ExistFlag = True) Then
                ' Columns are read by position, so the Plant table must hold the serial first and
                ' the inspection code second. ToString turns a database null into an empty string.
                Data(0) = Table1Ds.Tables(0).Rows(0).ItemArray(0).ToString
                Data(1) = Table1Ds.Tables(0).Rows(0).ItemArray(1).ToString
            Else
                Data(0) = rm.GetString(StringLanguageKey.Device_Serial)
                Data(1) = rm.GetString(StringLanguageKey.Device_Inspection_Code)
            End If

            Table1Da.SelectCommand.Dispose()
            Table1Da.Dispose()
            Table1Ds.Dispose()
        Else
            Data(0) = rm.GetString(StringLanguageKey.Device_Serial)
            Data(1) = rm.GetString(StringLanguageKey.Device_Inspection_Code)
        End If

        ' Cleanup runs on both paths, including after a failed Open, and the Try keeps a failing
        ' Close or Dispose from escaping.
        Try
            cn.Close()
            cn.Dispose()
        Catch ex As Exception
        End Try

        Return Data
    End Function

    ''' <summary>
    ''' Returns every row of the Station table, or a new empty DataTable with no columns when the
    ''' connection cannot be opened.
    ''' </summary>
    Private Function Read_Station_Data_From_DB() As DataTable

        Dim DT As New DataTable

        Dim cn As SQLiteConnection
        Dim scn As String
        Dim sCmd As String
        Dim Table1Ds As DataSet
        Dim Table1Da As SQLiteDataAdapter
        Dim ConnectFlag As Boolean

        'Setting ConnectionString
        scn = "Data Source=" + Settings_Path + "Settings.db"

        'Initialize a conneciont
        cn = New SQLiteConnection(scn)

        'Connect to the DB
        Try
            cn.Open()
        Catch ex As Exception
        End Try

        ConnectFlag = cn.State = ConnectionState.Open

        If ConnectFlag Then
            'MV_Cmd 
            sCmd = "SELECT * FROM Station"
            Table1Ds = New DataSet
            Table1Da = New SQLiteDataAdapter

            Table1Da.SelectCommand = New SQLiteCommand(sCmd, cn)
            Fill_Or_Dispose(Table1Da, Table1Ds, cn)
            DT = Table1Ds.Tables(0)

            Table1Da.SelectCommand.Dispose()
            Table1Da.Dispose()
            Table1Ds.Dispose()
        End If

        Try
            cn.Close()
            cn.Dispose()
        Catch ex As Exception
        End Try

        Return DT
    End Function

    ''' <summary>
    ''' Returns one string per column of the table's only row. Any other row count, including an
    ''' empty table, returns a one-element array holding StringLanguageKey.Device_Serial.
    ''' </summary>
    Private Function Read_Station_Data_From_DT(table As DataTable) As String()
        Dim Rows() As DataRow
        Dim HasOnlyOneRow As Boolean
        Dim J As Integer
        Dim Data() As String

        Rows = table.Select

        HasOnlyOneRow = Rows.Length = 1
        If HasOnlyOneRow = False Then
            Data = New String(0) {}
            Data(0) = StringLanguageKey.Device_Serial
            Return Data
        End If

        ReDim Data(Rows(0).ItemArray.Length - 1)
        ' A row such as (1, "A", 0) gives {"1", "A", "0"}.
        For J = 0 To Rows(0).ItemArray.Length - 1
            Data(J) = Rows(0).ItemArray(J).ToString
        Next

        Return Data
    End Function

    Private Sub Create_Station_DataTable()
        ' The earlier Station_DataTable is disposed before it is replaced, so repeated calls do
        ' not leave old tables behind.
        If Station_DataTable IsNot Nothing Then
            Station_DataTable.Dispose()
        End If
        Station_DataTable = New DataTable
        With Station_DataTable
            ' Mode, type and flag columns are Int16, so values added to them must lie between
            ' -32768 and 32767.
            .Columns.Add("ID", GetType(System.Int16))
            .Columns.Add("Station_Name", GetType(String))
            .Columns.Add("Station_Start_Select_Mode", GetType(System.Int16))
            .Columns.Add("Station_Start_Select_Device", GetType(String))
            .Columns.Add("Station_Login_Mode", GetType(System.Int16))
            .Columns.Add("Station_Login_Device", GetType(String))
            .Columns.Add("Station_Barcode_Check_Mode", GetType(System.Int16))
            .Columns.Add("Station_Order_Mode", GetType(System.Int16))
            .Columns.Add("Station_Language_Type", GetType(System.Int16))
            .Columns.Add("Station_Tower_Light_Device", GetType(String))
            .Columns.Add("Station_Troubleshooting_Mode", GetType(System.Int16))
            .Columns.Add("Station_Logo", GetType(String))
            .Columns.Add("Station_Login_Information_Reserve", GetType(System.Int16))
            .Columns.Add("Station_Main_View", GetType(System.Int16))
            .Columns.Add("Station_Job_Information_Reserve", GetType(System.Int16))
            .Columns.Add("Station_Multi_User", GetType(System.Int16))
            .Columns.Add("Default_Job", GetType(System.Int16))
        End With

    End Sub

    ''' <summary>
    ''' Appends one row to Settings_Station_DataTable. Values are passed by position, so that
    ''' table's columns must follow this order and count.
    ''' </summary>
    Private Sub Add_Station_Data_Transfer(ID As Integer, Station_Name As String, Station_Start_Select_Mode As Integer, Station_Start_Select_Device As String, Station_Login_Mode As Integer, Station_Login_Device As String, Station_Barcode_Check_Mode As Integer, Station_Order_Mode As Integer, Station_Language_Type As Integer, Station_Tower_Light_Device As String, Station_Troubleshooting_Mode As Integer, Station_Logo As String, Station_Login_Information_Reserve As Integer, Station_Main_View As Integer, Station_Job_Information_Reserve As Integer, Station_Multi_User As Integer, Default_Job As Integer)
        With Settings_Station_DataTable
            '資料列
            .Rows.Add(ID, Station_Name, Station_Start_Select_Mode, Station_Start_Select_Device, Station_Login_Mode, Station_Login_Device, Station_Barcode_Check_Mode, Station_Order_Mode, Station_Language_Type, Station_Tower_Light_Device, Station_Troubleshooting_Mode, Station_Logo, Station_Login_Information_Reserve, Station_Main_View, Station_Job_Information_Reserve, Station_Multi_User, Default_Job)
        End With
    End Sub
#End Region
#Region "Private Function - Single Data Transfer"
    ''' <summary>
    ''' Writes one value into a named column of Settings_Station_DataTable and does nothing when the
    ''' table has no rows.
    ''' </summary>
    Private Sub Station_Single_Data_Transfer(Column_Name As String, Change_Value As String)
        Dim TMP_DataTable As DataTable

        TMP_DataTable = Settings_Station_DataTable
        Dim DT_Select_Arrar() As DataRow = TMP_DataTable.Select
        ' Despite its name, HasOnlyOneRow is True for any non-empty table, not only a single row.
        Dim HasOnlyOneRow As Boolean = DT_Select_Arrar.Length > 0

        If HasOnlyOneRow = False Then
            Return
        End If

        ' Only the first row is changed. The DataRow converts the string to the column's type, so
        ' an unknown column name, or a non-numeric value for a numeric column, raises an
        ' exception.
        DT_Select_Arrar(0)(Column_Name) = Change_Value
    End Sub
#End Region
End Class
