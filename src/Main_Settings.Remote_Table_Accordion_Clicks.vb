' Loads the Remote_DataBase table from Settings.db, turns a one-row table into trimmed strings,
' builds an eight-column remote-database schema, and writes encrypted values into
' Settings_Remote_DataBase_DataTable by ID. Accordion click handlers on the form switch the
' NavigationFrame page and show at most one of four ribbon page groups. The transfer methods
' address columns by position, so they assume ID sits at index 0 and the remaining seven values
' follow in the order Create_Remote_Database_DataTable uses.
Imports DevExpress.XtraEditors.Repository
Imports HslCommunication
Imports DevExpress.Utils
Imports System.IO.Ports
Imports System.Data.SQLite
Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Reads the whole Remote_DataBase table from Settings.db. If the file cannot be
    ''' opened, the error is swallowed and an empty DataTable with no columns is returned.
    ''' </summary>
    Private Function Read_Remote_Database_Data_From_DB() As DataTable

        Dim result As New DataTable
        ' Settings_Path is joined directly, so it must end with a separator; for example "C:\App\"
        ' yields "Data Source=C:\App\Settings.db".
        Dim SQLite_ConnectionString As String = "Data Source=" & Settings_Path & "Settings.db"
        Dim SQLite_Connection As New SQLiteConnection(SQLite_ConnectionString)

        Dim Connection_State As Boolean = False

        Try

            SQLite_Connection.Open()

        Catch ex As Exception

        End Try

        ' The query runs only when the state check passes, so a failed Open above skips it and the
        ' empty table is returned.
        Connection_State = SQLite_Connection.State = ConnectionState.Open

        If Connection_State Then

            Dim SQL As String = "SELECT * FROM Remote_DataBase"

            Dim ds As New DataSet
            Dim ret As Integer

            Dim SQLite_DataAdapter As New SQLiteDataAdapter

            SQLite_DataAdapter.SelectCommand = New SQLiteCommand(SQL, SQLite_Connection)

            Fill_Or_Dispose(SQLite_DataAdapter, ds, SQLite_Connection)

            ' This line and the next assume Fill_Or_Dispose left at least one table in ds.
            result = ds.Tables(0)

            ret = ds.Tables(0).Columns.Count

            SQLite_DataAdapter.SelectCommand.Dispose()

            SQLite_DataAdapter.Dispose()

            ds.Dispose()

        End If

        ' Close and Dispose run whether or not Open succeeded, and any error they raise is
        ' ignored.
        Try

            SQLite_Connection.Close()
            SQLite_Connection.Dispose()

        Catch ex As Exception

        End Try

        Return result

    End Function
    ''' <summary>
    ''' Returns the fields of the only row as trimmed strings; a row with eight columns gives an
    ''' eight-element array. Zero rows and several rows give the same result, a single empty string,
    ''' so callers cannot tell those cases apart by length.
    ''' </summary>
    Private Function Read_Remote_Database_Data_From_DT(table As DataTable) As String()

        Dim result As String()

        Dim rows As DataRow() = table.Select()
        ' The flag is true only for exactly one row.
        Dim isNumbered As Boolean = rows.Length = 1
        Dim maxIdx As Integer
        Dim startIdx = 0

        If isNumbered Then

            ReDim result(rows(0).ItemArray.Length - 1)
            maxIdx = rows(0).ItemArray.Length - 1

            For i = startIdx To maxIdx

                ' A DBNull field turns into an empty string here, because DBNull.ToString returns
                ' "".
                result(i) = rows(0).ItemArray(i).ToString().Trim()

            Next

        Else

            ReDim result(0)
            result(0) = ""

        End If

        Return result

    End Function

    ''' <summary>
    ''' Disposes any existing Remote_DataBase_DataTable and rebuilds it with an ID column of type
    ''' Short followed by seven string columns at positions 1 to 7.
    ''' </summary>
    Private Sub Create_Remote_Database_DataTable()

        ' This check is a negated Is Nothing test, so Dispose is skipped on the first call.
        If Remote_DataBase_DataTable Is Nothing = False Then

            Remote_DataBase_DataTable.Dispose()

        End If

        Remote_DataBase_DataTable = New DataTable()

        Remote_DataBase_DataTable.Columns.Add("ID", GetType(Short))
        Remote_DataBase_DataTable.Columns.Add("Database_Type", GetType(String))

        Remote_DataBase_DataTable.Columns.Add("Data_Source", GetType(String))
        Remote_DataBase_DataTable.Columns.Add("Initial_Catalog", GetType(String))
        Remote_DataBase_DataTable.Columns.Add("User_ID", GetType(String))
        Remote_DataBase_DataTable.Columns.Add("Password", GetType(String))

        Remote_DataBase_DataTable.Columns.Add("Addition_Data", GetType(String))
        Remote_DataBase_DataTable.Columns.Add("Web_Address", GetType(String))

    End Sub
    ''' <summary>
    ''' Values go in column order. Every text value goes through Crypto, WebAddress too, as the
    ''' single and full updates store it.
    ''' </summary>
    Private Sub Add_Remote_Database_Data_Transfer(ID As Integer, DatabaseType As Integer, DataSource As String, InitialCatalog As String, UserID As String, Password As String, Addition_Data As String, WebAddress As String)

        Settings_Remote_DataBase_DataTable.Rows.Add(ID, DatabaseType, Crypto(DataSource), Crypto(InitialCatalog), Crypto(UserID), Crypto(Password), Crypto(Addition_Data), Crypto(WebAddress))

    End Sub
    ''' <summary>
    ''' Encrypts one value and stores it in the named column of the row whose ID matches. When no
    ''' row matches, nothing happens. A column name that does not exist makes the DataRow indexer
    ''' throw.
    ''' </summary>
    Private Sub Remote_Database_Single_Data_Transfer(ID As Integer, Column_Name As String, Change_Value As String)

        Dim DT = Settings_Remote_DataBase_DataTable

        ' The filter is built from the integer's text, so ID 3 gives "ID = 3". If IDs repeat, only
        ' the first match is changed.
        Dim ROW() As DataRow = DT.Select("ID = " & ID.ToString())

        Dim IsLen As Boolean = ROW.Length > 0

        If IsLen Then ROW(0).Item(Column_Name) = Crypto(Change_Value)

    End Sub
    ''' <summary>
    ''' Overwrites every value column of the matching row by position. When no row has that ID, the
    ''' method is a no-op.
    ''' </summary>
    Private Sub Remote_Database_Data_Transfer(ID As Integer, DatabaseType As Integer, DataSource As String, InitialCatalog As String, UserID As String, Password As String, Addition_Data As String, WebAddress As String)

        Dim DT = Settings_Remote_DataBase_DataTable

        Dim ROW() As DataRow = DT.Select("ID = " & ID.ToString())

        Dim IsLen As Boolean = ROW.Length > 0

        ' DatabaseType is stored as given, while columns 2 to 7 go through Crypto.
        If IsLen Then ROW(0).Item(1) = DatabaseType
        If IsLen Then ROW(0).Item(2) = Crypto(DataSource)
        If IsLen Then ROW(0).Item(3) = Crypto(InitialCatalog)
        If IsLen Then ROW(0).Item(4) = Crypto(UserID)
        If IsLen Then ROW(0).Item(5) = Crypto(Password)
        If IsLen Then ROW(0).Item(6) = Crypto(Addition_Data)
        If IsLen Then ROW(0).Item(7) = Crypto(WebAddress)

    End Sub

    ''' <summary>
    ''' The Station page has no ribbon group of its own, so all four groups are hidden.
    ''' </summary>
    Private Sub Station_AccordionControlElement_Click(sender As Object, e As EventArgs) Handles Station_AccordionControlElement.Click

        Hardware_RibbonPageGroup.Visible = False
        Pset_RibbonPageGroup.Visible = False
        Job_RibbonPageGroup.Visible = False
        User_RibbonPageGroup.Visible = False

        Me.NavigationFrame.SelectedPage = Station_NavigationPage

    End Sub
    ''' <summary>
    ''' Each section handler shows only its own group and hides the other three, so the ribbon
    ''' matches the page that is selected.
    ''' </summary>
    Private Sub Hardware_AccordionControlElement_Click(sender As Object, e As EventArgs) Handles Hardware_AccordionControlElement.Click

        Hardware_RibbonPageGroup.Visible = True
        Pset_RibbonPageGroup.Visible = False
        Job_RibbonPageGroup.Visible = False
        User_RibbonPageGroup.Visible = False

        Me.NavigationFrame.SelectedPage = Hardware_NavigationPage

    End Sub

    Private Sub Pset_AccordionControlElement_Click(sender As Object, e As EventArgs) Handles Pset_AccordionControlElement.Click

        Hardware_RibbonPageGroup.Visible = False
        Pset_RibbonPageGroup.Visible = True
        Job_RibbonPageGroup.Visible = False
        User_RibbonPageGroup.Visible = False

        Me.NavigationFrame.SelectedPage = Pset_NavigationPage

    End Sub
    Private Sub Job_AccordionControlElement_Click(sender As Object, e As EventArgs) Handles Job_AccordionControlElement.Click

        Hardware_RibbonPageGroup.Visible = False
        Pset_RibbonPageGroup.Visible = False
        Job_RibbonPageGroup.Visible = True
        User_RibbonPageGroup.Visible = False

        Me.NavigationFrame.SelectedPage = Job_NavigationPage

    End Sub
    Private Sub User_AccordionControlElement_Click(sender As Object, e As EventArgs) Handles User_AccordionControlElement.Click

        Hardware_RibbonPageGroup.Visible = False
        Pset_RibbonPageGroup.Visible = False
        Job_RibbonPageGroup.Visible = False
        User_RibbonPageGroup.Visible = True

        Me.NavigationFrame.SelectedPage = User_NavigationPage

    End Sub

    ''' <summary>
    ''' Like Station, the local database page hides every ribbon group.
    ''' </summary>
    Private Sub Local_Database_AccordionControlElement_Click(sender As Object, e As EventArgs) Handles Local_Database_AccordionControlElement.Click

        Hardware_RibbonPageGroup.Visible = False
        Pset_RibbonPageGroup.Visible = False
        Job_RibbonPageGroup.Visible = False
        User_RibbonPageGroup.Visible = False

        Me.NavigationFrame.SelectedPage = Local_Database_NavigationPage

    End Sub
    ''' <summary>
    ''' The remote database page also hides all four groups before it switches to
    ''' Remote_Database_Settings_NavigationPage.
    ''' </summary>
    Private Sub Remote_Database_AccordionControlElement_Click(sender As Object, e As EventArgs) Handles Remote_Database_AccordionControlElement.Click

        Hardware_RibbonPageGroup.Visible = False
        Pset_RibbonPageGroup.Visible = False
        Job_RibbonPageGroup.Visible = False
        User_RibbonPageGroup.Visible = False

        Me.NavigationFrame.SelectedPage = Remote_Database_Settings_NavigationPage

    End Sub

End Class
