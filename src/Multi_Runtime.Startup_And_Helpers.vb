' Multi_Runtime's constants, enums and helper classes (the names its device code compares with), the user and settings-table start-up, shared helpers, and the routines that serve the task panels.
Imports System.IO
Imports System.Data.SQLite
Imports DevExpress.XtraBars.Docking2010.Views

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Constants And Helper Types"
    ' The "no row" answer of every Read_*_From_DT of this form ("EMPTY", as Read_Job_Data_From_DT returns).
    Private Const NumberDisplayName As String = "EMPTY"
    ''' <summary>
    ''' empty is the same text as NumberDisplayName, and GCS.DefaultString is too, so changing
    ''' NumberDisplayName changes every comparison made through any of the three names.
    ''' </summary>
    Private Const empty As String = NumberDisplayName
    ' Local database kinds by stored number: 1 is SQL Server, 2 SQLite.
    Private ReadOnly DatabaseType() As String = {"None", "SQL Server", "SQLite"}
    ' Names the code hides (connection string pieces, SQL, file and column names): declared, not decoded.
    Private Const AGStr As String = "" : Private Const AGStr2 As String = "" : Private Const AGStr3 As String = ""
    Private Const AGStr4 As String = "" : Private Const AGStr5 As String = "" : Private Const AGStr6 As String = ""
    Private Const AGStr7 As String = "" : Private Const AGStr8 As String = "" : Private Const AGStr9 As String = ""
    Private Const AGStr10 As String = "" : Private Const AGStr11 As String = "" : Private Const AGStr12 As String = ""
    Private Const AGStr13 As String = "" : Private Const AGStr14 As String = "" : Private Const AGStr15 As String = ""
    Private Const AGStr16 As String = "" : Private Const AGStr17 As String = "" : Private Const AGStr18 As String = ""
    Private Const AGStr19 As String = "" : Private Const AGStr20 As String = "" : Private Const AGStr21 As String = ""
    Private Const AGStr22 As String = ""
    ' The settings file of the plant, station and Pset reads (joined to Settings_Path).
    Private Const CONFIG_DB_NAME As String = "\Settings.db"
    ''' <summary>
    ''' DATA_DB_NAME holds the same file name as CONFIG_DB_NAME, so reads and writes through either
    ''' name reach the same settings file.
    ''' </summary>
    Private Const DATA_DB_NAME As String = "\Settings.db"
    Private Const DB_TEMPLATES As String = ""
    Private Const DB_Name As String = ""
    Private Const Main_Barcode As String = ""
    ''' <summary>
    ''' The leading backslash lets this be appended to a folder string with &amp;. Passed to
    ''' Path.Combine as the second part, it would count as rooted and the folder would be dropped.
    ''' </summary>
    Private Const My_File_Name As String = "\Result\Result.db"
    Private Const Event_Log_Path As String = "Event_Log"
    ''' <summary>
    ''' The path is fixed once, when the form instance is built, from the executable's folder. It
    ''' ends in a backslash so a file name can be appended directly.
    ''' </summary>
    Private ReadOnly Template_CNC_Path As String = System.Windows.Forms.Application.StartupPath & "\Template\"
    Private Const FM_Proximity_String As String = "FM_Proximity"
    ''' <summary>
    ''' The four light positions are consecutive indices 0 to 3, so they fit a four-element array
    ''' indexed per light.
    ''' </summary>
    Private Const Tower_Light_Red As Integer = 0
    Private Const Tower_Light_Yellow As Integer = 1
    Private Const Tower_Light_Green As Integer = 2
    Private Const Tower_Light_Buzzer As Integer = 3
    Private Current_Select_Node As Object
    ' The stand-in document has no ToolTipTitle; task 4's tooltip text is kept here.
    Private Task_4_ToolTip_Title As String

    Private Delegate Sub MyDelegate_Multi_Machine(ByVal Text As String)

    ''' <summary>
    ''' Offline is a third state with value 2 here, while SPC_Item.Connect_Status.Offline is 0.
    ''' Casting a stored number through the wrong enum changes its meaning, so qualify the nested
    ''' one.
    ''' </summary>
    Private Enum Connect_Status
        Disconnected = 0
        Connected = 1
        Offline = 2
    End Enum

    Private Enum Enable_Status
        Disable = 0
        Enable = 1
    End Enum

    Private NotInheritable Class SPC_Item
        Public Enum Connect_Status
            Offline = 0
            Online = 1
        End Enum
        Public Enum Tool_Status
            Disable = 0
            Enable = 1
        End Enum
    End Class

    ''' <summary>
    ''' Every member carries an explicit value, so inserting or reordering members does not shift
    ''' the numbers of the others.
    ''' </summary>
    Private Enum Tower_Light_Type_Index
        USB = 0
        IO_Box = 1
        RS232 = 2
        Moxa_Modbus = 3
        SKP_Light = 4
        JEMA_TwoControl = 5
    End Enum

    ''' <summary>
    ''' These code numbers follow their own scheme: here 1 is a failed connection, while
    ''' Audio_CodeChangeCatched takes code 1 as connected.
    ''' </summary>
    Private Enum Tower_Light_Code_Index
        Open = 0
        Fail_to_connection = 1
        Command_Complete = 2
        Time_Out = 3
    End Enum

    Private Enum Tower_Light_Connect_Status_Index
        Disconnected = 0
        Connected = 1
    End Enum

    Private Enum Tower_Light_Enable_Status_Index
        Disabled = 0
        Enabled = 1
    End Enum

    Private Enum Position_Module_Run_Mode
        _Off = 0
        _On = 1
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so 0 matches no task. That agrees with Windows_Task_ID, where 0 marks
    ''' a free slot.
    ''' </summary>
    Private Enum TaskName
        Socket_Vision_Layer = 1
        Auto_Layer = 2
    End Enum

    Private NotInheritable Class Tool_Get_Info_Param_Name
        Public Const Torque_Meter_RS232 As String = "Torque_Meter_RS232"
    End Class

    Private NotInheritable Class GCS
        Public Const DefaultString As String = NumberDisplayName
    End Class

    ' Language lookups by number: the texts are hidden, so they answer nothing.
    Private NotInheritable Class LanguageSupport
        Public Shared ReadOnly Instance As New LanguageSupport()
        Public Function GetString(ByVal Id As Integer) As String
            Return ""
        End Function
    End Class

    Private NotInheritable Class LanguageChange
        Public Shared Function Text(ByVal Id As Integer) As String
            Return ""
        End Function
    End Class

    Private NotInheritable Class LangPack
        ''' <summary>
        ''' The array has only indices 0 and 1; any other index throws IndexOutOfRangeException.
        ''' </summary>
        Public Shared ReadOnly Array19() As String = {"", ""}
    End Class

    ' Resource texts and SQL the code reads as Resources.X; absent texts answer Nothing, absent SQL a SELECT of its table.
    Private NotInheritable Class Resources
        Public Shared ReadOnly Property Names As String
            Get
                Return My.Resources.ResourceManager.GetString("Names")
            End Get
        End Property
        Public Shared ReadOnly Property Values As String
            Get
                Return My.Resources.ResourceManager.GetString("Values")
            End Get
        End Property
        Public Shared ReadOnly Property Card_Reader_Data As String
            Get
                ' If with two arguments falls back only when GetString returns Nothing. A resource
                ' that exists is returned as stored, whatever its text.
                Return If(My.Resources.ResourceManager.GetString("Card_Reader_Data"), "SELECT * FROM Card_Reader")
            End Get
        End Property
        Public Shared ReadOnly Property IO_Box_Data As String
            Get
                Return If(My.Resources.ResourceManager.GetString("IO_Box_Data"), "SELECT * FROM IO_Box")
            End Get
        End Property
    End Class

    Private NotInheritable Class Image_Library
        ''' <summary>
        ''' Each call builds a new Bitmap from the system icon, so the caller owns the returned
        ''' image and must dispose it.
        ''' </summary>
        Public Shared Function Get_Message_Image_01() As Image
            Return SystemIcons.Information.ToBitmap()
        End Function
        Public Shared Function Get_Message_Image_02() As Image
            Return SystemIcons.Warning.ToBitmap()
        End Function
    End Class

    ' Writes the form's exceptions and events to its logger.
    Private NotInheritable Class Exception_Log
        ''' <summary>
        ''' The owning form is kept rather than its logger, so a logger assigned to the form after
        ''' this object exists is still used.
        ''' </summary>
        Private ReadOnly Owner As Multi_Runtime
        Public Sub New(ByVal Owner As Multi_Runtime)
            Me.Owner = Owner
        End Sub
        Public Sub add_log(ByVal ex As Exception)
            ' Exceptions are written whole through ToString, stack trace included, at Info level.
            ' While the form has no logger, the entry is dropped.
            If Owner.logger IsNot Nothing Then Owner.logger.Info(ex.ToString)
        End Sub
        Public Sub Log(ByVal Message As String)
            ' Plain messages use the same Info level as exceptions, so the log level does not tell
            ' them apart.
            If Owner.logger IsNot Nothing Then Owner.logger.Info(Message)
        End Sub
    End Class

    Private _log As Exception_Log

    Private ReadOnly Property log As Exception_Log
        Get
            ' The logger wrapper is created on first access and reused afterwards. MyLogger
            ' returns this same instance.
            If _log Is Nothing Then _log = New Exception_Log(Me)
            Return _log
        End Get
    End Property

    Private ReadOnly Property MyLogger As Exception_Log
        Get
            Return log
        End Get
    End Property

    ' The user-change record: one line per change in Log_Path\<file>.
    Private NotInheritable Class Log_DataBase_Data
        Public Sub Log_Trace(ByVal Owner As Form, ByVal Active_Form As Form, ByVal Title As String, ByVal Message As String, ByVal File_Name As String)
            Try
                ' Entries go to Data_History under the executable's folder, named after File_Name.
                ' For example, "User" gives Data_History\User.log.
                Dim Folder As String = System.Windows.Forms.Application.StartupPath & "\Data_History"
                ' CreateDirectory does nothing when the folder already exists, so running it on
                ' every call costs little and covers a deleted folder.
                Directory.CreateDirectory(Folder)
                ' Each entry is one line: a 24-hour timestamp, the title and the message,
                ' separated by tabs. A tab or line break inside Title or Message splits the entry
                ' across fields or lines.
                File.AppendAllText(Path.Combine(Folder, File_Name & ".log"), Format(Now, "yyyy-MM-dd HH:mm:ss") & vbTab & Title & vbTab & Message & vbCrLf)
            Catch ex As Exception
            End Try
        End Sub
    End Class

    ''' <summary>GetSetting for a registry name the code hides (blank): the default, since blank names throw.</summary>
    Private Function Hidden_Setting(ByVal App_Name As String, ByVal Section As String, ByVal Key As String, ByVal [Default] As String) As String
        ' A blank value in any of the three names returns Default without touching the registry.
        If App_Name = "" OrElse Section = "" OrElse Key = "" Then Return [Default]
        Return GetSetting(App_Name, Section, Key, [Default])
    End Function

    Private Function RuntimeEnvironment() As String
        ' The trailing backslash lets callers append a file name with & directly.
        Return System.Windows.Forms.Application.StartupPath & "\"
    End Function
#End Region

#Region "Initial"
    ''' <summary>
    ''' Takes the signed-in user. The constructor's argument order is used: name, role, card number,
    ''' level, password, Chinese name, enabled modules, displayed modules, refresh signal.
    ''' </summary>
    Private Sub Initial_User(ByVal User_Name As String, ByVal User_Role As String, ByVal User_Card_No As String, ByVal User_Level As String, ByVal User_Password As String, ByVal User_CN_Name As String, ByVal User_Module_Enable As String, ByVal User_Module_Display As String, ByVal Refresh_Signal As Boolean)
        ' The texts are read from the resources (hidden ones answer Nothing).
        If rm Is Nothing Then rm = New Text_Resources("TELVIRIX.Resources", GetType(Multi_Runtime).Assembly)
        Me.User_Name = User_Name
        Me.User_Role = User_Role
        Me.User_Card_No = User_Card_No
        Me.User_Level = User_Level
        Me.User_Password = User_Password
        Me.User_CN_Name = User_CN_Name
        ' A Nothing module list becomes an empty string, so the Split calls below never run on
        ' Nothing.
        Me.User_Module_Enable = If(User_Module_Enable, "")
        Me.User_Module_Display = If(User_Module_Display, "")
        ' Split always returns at least one element. For example, "A,B" gives two entries, and a
        ' user with no modules gets one blank entry, not an empty array.
        Me.User_Module_Enable_Array = Me.User_Module_Enable.Split(","c)
        Me.User_Module_Display_Array = Me.User_Module_Display.Split(","c)
        Current_User_Name = User_Name
        Current_User_Role = User_Role
        Current_User_Level = User_Level
        ' The label shows the Chinese name when there is one and the user name otherwise. The line
        ' is skipped while the label does not exist yet.
        If User_LabelControl IsNot Nothing Then User_LabelControl.Text = If(String.IsNullOrEmpty(User_CN_Name), User_Name, User_CN_Name)
        ' A row is added only when Refresh_Signal is set and the list table exists. The five
        ' values follow that table's column order with True first. Nothing checks for an existing
        ' row, so calling again with the same user adds a second row.
        If Refresh_Signal AndAlso User_List_DataTable IsNot Nothing Then
            User_List_DataTable.Rows.Add(True, User_Name, User_CN_Name, User_Role, User_Card_No)
        End If
    End Sub

    ''' <summary>
    ''' Reads every settings table into memory from Settings_Path\Settings.db (docs/DATA_LAYOUT.md 2).
    ''' Each table starts as the empty table of its Create_* routine and is replaced by the read
    ''' when the read gives a table. The user and local/remote database readers name hidden
    ''' names (AGStr...), so those reads give nothing (the users then come from Settings.db Users);
    ''' without a station row the station is the one the start read (Program).
    ''' </summary>
    Private Sub Initial_Read_DataTable(ByVal Refresh_Signal As Boolean)
        ' The create routines run before any read, so each table exists, empty, even when its read
        ' fails. Each one runs in its own Try, so one failure does not stop the rest.
        Dim Creators As Action() = {
            AddressOf Create_Station_DataTable, AddressOf Create_Device_DataTable, AddressOf Create_Tool_DataTable, AddressOf Create_ASD_DataTable,
            AddressOf Create_Barcode_Scanner_DataTable, AddressOf Create_Card_Reader_DataTable, AddressOf Create_IO_Box_DataTable,
            AddressOf Create_Protocol_Module_DataTable, AddressOf Create_Position_Module_DataTable, AddressOf Create_Tower_Light_DataTable,
            AddressOf Create_Measure_Module_DataTable, AddressOf Create_Socket_Tray_DataTable, AddressOf Create_Audio_DataTable,
            AddressOf Create_Pset_DataTable, AddressOf Create_Hotspot_DataTable, AddressOf Create_Job_DataTable, AddressOf Create_Step_DataTable,
            AddressOf Create_Barcode_Rule_DataTable, AddressOf Create_User_DataTable, AddressOf Create_Local_Database_DataTable,
            AddressOf Create_Barcode_Main_Display_DataTable, AddressOf Create_Multi_Barcode_DataTable}
        For Each Creator As Action In Creators
            Try
                Creator()
            Catch ex As Exception
                log.add_log(ex)
            End Try
        Next
        ' Take_Table replaces a table only with a read result that has columns. When the socket
        ' tray or audio connection does not open, those readers return a table with no columns, so
        ' the empty created table stays.
        Take_Table(AddressOf Read_Station_Data_From_DB, Sub(t) Station_DataTable = t)
        ' The fallback table names its columns Column_0, Column_1 and so on. Code that reads the
        ' station by position works with it; code that reads by the database's column names does
        ' not.
        If Station_DataTable.Rows.Count = 0 Then Station_DataTable = Start_Station_DataTable()
        Take_Table(AddressOf Read_Device_Data_From_DB, Sub(t) Device_DataTable = t)
        Take_Table(AddressOf Read_Tool_Data_From_DB, Sub(t) Tool_DataTable = t)
        Take_Table(AddressOf Read_ASD_Data_From_DB, Sub(t) ASD_DataTable = t)
        Take_Table(AddressOf Read_Barcode_Scanner_Data_From_DB, Sub(t) Barcode_Scanner_DataTable = t)
        Take_Table(AddressOf Read_Card_Reader_Data_From_DB, Sub(t) Card_Reader_DataTable = t)
        Take_Table(AddressOf Read_IO_Box_Data_From_DB, Sub(t) IO_Box_DataTable = t)
        Take_Table(AddressOf Read_Protocol_Module_Data_From_DB, Sub(t) Protocol_Module_DataTable = t)
        Take_Table(AddressOf Read_Position_Module_Data_From_DB, Sub(t) Position_Module_DataTable = t)
        Take_Table(AddressOf Read_Tower_Light_Data_From_DB, Sub(t) Tower_Light_DataTable = t)
        Take_Table(AddressOf Read_Measure_Module_Data_From_DB, Sub(t) Measure_Module_DataTable = t)
        Take_Table(AddressOf Read_Socket_Tray_Data_From_DB, Sub(t) Socket_Tray_DataTable = t)
        Take_Table(AddressOf Read_Audio_Data_From_DB, Sub(t) Audio_DataTable = t)
        Take_Table(AddressOf Read_Pset_Data_From_DB, Sub(t) Pset_DataTable = t)
        Take_Table(AddressOf Read_Hotspot_Data_From_DB, Sub(t) Hotspot_DataTable = t)
        Take_Table(AddressOf Read_Job_Data_From_DB, Sub(t) Job_DataTable = t)
        Take_Table(AddressOf Read_Step_Data_From_DB, Sub(t) Step_DataTable = t)
        Take_Table(AddressOf Read_Barcode_Rule_Data_From_DB, Sub(t) Barcode_Rule_DataTable = t)
        Take_Table(AddressOf Read_User_Data_From_DB, Sub(t) User_DataTable = t)
        ' This check must come after the read above. The Settings.db Users table is tried only
        ' when the first result has no User_Name column.
        If Not User_DataTable.Columns.Contains("User_Name") Then Take_Table(AddressOf Read_Users_From_Settings, Sub(t) User_DataTable = t)
        Take_Table(AddressOf Read_Local_Database_Data_From_DB, Sub(t) Local_DataBase_DataTable = t)
        Take_Table(AddressOf Read_Remote_Database_Data_From_DB, Sub(t) Remote_DataBase_DataTable = t)
        Take_Table(AddressOf Read_Multi_Barcode_Data_From_DB, Sub(t) Multi_Barcode_DataTable = t)
        ' No create routine above makes the remote table, so when its read fails or has no columns
        ' this line keeps it from staying Nothing.
        If Remote_DataBase_DataTable Is Nothing Then Remote_DataBase_DataTable = New DataTable()
        ' Four dashboard slots, all free (0) until AddDocuments claims them.
        If Windows_Task_ID Is Nothing Then Windows_Task_ID = New Integer(3) {}
        ' Both slot arrays are created only when missing, so calling this again keeps the current
        ' slot state.
        If Task_ID_In_Used Is Nothing Then Task_ID_In_Used = New Boolean(3) {}
    End Sub

    ''' <summary>The users of Settings_Path\Settings.db (docs/DATA_LAYOUT.md 2.3).</summary>
    Private Function Read_Users_From_Settings() As DataTable
        Dim Users As New DataTable
        ' Fill builds the columns from the query. A missing Users table makes Fill throw, and
        ' Take_Table catches and logs that.
        Using Adapter As New SQLite.SQLiteDataAdapter("SELECT * FROM Users", "Data Source=" & Settings_Path & "\Settings.db")
            Adapter.Fill(Users)
        End Using
        Return Users
    End Function

    ''' <summary>Keeps a settings read when it gives a table with columns; a failed read is logged.</summary>
    Private Sub Take_Table(ByVal Reader As Func(Of DataTable), ByVal Keep As Action(Of DataTable))
        Try
            ' Any exception from the reader is logged, and the previous table stays in place.
            Dim Table As DataTable = Reader()
            ' A table without columns is ignored, as is Nothing.
            If Table IsNot Nothing AndAlso Table.Columns.Count > 0 Then Keep(Table)
        Catch ex As Exception
            log.add_log(ex)
        End Try
    End Sub

    ''' <summary>The station row the start read from Settings.db (Program), as a one-row table.</summary>
    Private Function Start_Station_DataTable() As DataTable
        Dim Table As New DataTable
        Dim Station_Row() As String = Program.Read_Station_Data_From_DB()
        ' A row with fewer than two fields counts as no station and gives an empty table with no
        ' columns. The caller assigns that directly, without Take_Table's column check.
        If Station_Row.Length < 2 Then Return Table
        For Index As Integer = 0 To Station_Row.Length - 1
            Table.Columns.Add("Column_" & Index.ToString, GetType(String))
        Next
        ' The String array is passed as the values ParamArray, one value per column. The columns
        ' were built from the same array, so the counts always match.
        Table.Rows.Add(Station_Row)
        Return Table
    End Function

    Private Sub Font_Change()
        ' Scale is the form width over 1280, held between 0.6 and 2.0. A width of 1920 gives 1.5:
        ' 24 pt bold for the station name and 15 pt for the others. A width of 640 gives 0.5,
        ' raised to 0.6: 9.6 pt and 6 pt.
        Dim Scale As Single = Math.Max(0.6F, Math.Min(2.0F, CSng(Me.Width) / 1280.0F))
        Station_Name_LabelControl.Font = New Font(Station_Name_LabelControl.Font.FontFamily, 16.0F * Scale, FontStyle.Bold)
        Datetime_LabelControl.Font = New Font(Datetime_LabelControl.Font.FontFamily, 10.0F * Scale)
        User_LabelControl.Font = New Font(User_LabelControl.Font.FontFamily, 10.0F * Scale)
    End Sub

    Private Function Read_Remote_Database_Data_From_DT(ByVal table As DataTable) As String()
        ' A Nothing table is treated like a table with no rows.
        Dim rows() As DataRow = If(table Is Nothing, New DataRow() {}, table.Select())
        ' Zero rows and several rows both return a one-element array holding NumberDisplayName.
        ' Callers must check element 0 for that marker before using any other index.
        If rows.Length <> 1 Then Return New String() {NumberDisplayName}
        Return rows(0).ItemArray.Select(Function(v) v.ToString).ToArray()
    End Function
#End Region

#Region "Helpers"
    Private Sub Erase_Memory(ByVal Data As IDisposable)
        If Data IsNot Nothing Then Data.Dispose()
    End Sub

    Private Sub CloseDataTable(ByVal Table As DataTable)
        If Table IsNot Nothing Then
            ' Clear runs before Dispose, so anything else still holding this table sees it with no
            ' rows.
            Table.Clear()
            Table.Dispose()
        End If
    End Sub

    Private Sub OpenConnection(ByVal Connection As Data.Common.DbConnection)
        ' Open is called only when the connection is not already open, so calling twice is
        ' harmless. A Nothing connection is ignored.
        If Connection IsNot Nothing AndAlso Connection.State <> ConnectionState.Open Then Connection.Open()
    End Sub

    Private Sub CloseConnection(ByVal Connection As Data.Common.DbConnection)
        If Connection IsNot Nothing AndAlso Connection.State <> ConnectionState.Closed Then Connection.Close()
    End Sub

    ''' <summary>The settings database in the settings folder, as an SQLite connection string.</summary>
    Private Function GET_Data_Base_Path(ByVal Settings_Folder As String) As String
        ' The result is an SQLite connection string, not a file path. For example, folder C:\Set
        ' gives "Data Source=C:\Set\Settings.db".
        Return "Data Source=" & Settings_Folder & "\Settings.db"
    End Function

    Private Function ConvertToInteger(ByVal Value As Object) As Integer
        Dim Result As Integer
        ' The value is trimmed before parsing, so " 42 " gives 42. Nothing, DBNull, decimals such
        ' as "3.5" and values beyond Integer's range all give 0, so a stored 0 cannot be told
        ' apart from a failed parse.
        If Value Is Nothing OrElse Not Integer.TryParse(Value.ToString.Trim, Result) Then Return 0
        Return Result
    End Function

    Private Function CheckDBNull(ByVal Value As Object) As Object
        ' Only Nothing and DBNull are replaced. Any other value comes back unchanged, keeping its
        ' original type.
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        Return Value
    End Function

    Private Sub Copy_File(ByVal Source As String, ByVal Target As String)
        ' The target's folder is created first. File.Copy then overwrites an existing target, and
        ' a missing source throws to the caller.
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(Target)))
        File.Copy(Source, Target, True)
    End Sub

    Private Sub CopyArraylist(ByVal Target As ArrayList, ByVal Source As Object())
        If Source Is Nothing Then Return
        ' Source elements are appended after whatever Target already holds. A Nothing source
        ' leaves Target unchanged.
        Target.AddRange(Source)
    End Sub

    Private Function LNG(ByVal Section As String, ByVal Key As String) As String
        If rm Is Nothing Then Return ""
        ' The lookup uses Key alone. A missing resource manager or key gives an empty string
        ' rather than Nothing.
        Return If(rm.GetString(Key), "")
    End Function

    Private Sub Trace_Message(ByVal Message As String)
        log.Log(Message)
    End Sub

    Private Sub GUI_Exception(ByVal ex As Exception)
        log.add_log(ex)
    End Sub

    Private Sub Application_Error_Handler(ByVal Source As String, ByVal Message As String)
        ' Source and message are joined with a single space and written at the same Info level as
        ' every other entry.
        log.Log(Source & " " & Message)
    End Sub

    Private Sub HideWindowEx(ByVal Popup As DevExpress.XtraBars.PopupControlContainer)
        Popup.HidePopup()
    End Sub

    Private Sub PopupListBoxControl_Initiation(ByVal List As DevExpress.XtraEditors.ListBoxControl, ByVal Table As DataTable)
        List.DataSource = Table
        ' DisplayMember is set only when the table has a User_Name column. Otherwise the list
        ' keeps its default display.
        If Table IsNot Nothing AndAlso Table.Columns.Contains("User_Name") Then List.DisplayMember = "User_Name"
    End Sub

    ''' <summary>Stores a scanned or entered barcode record in Data_Path\order_data.db (table order_data).</summary>
    Private Function Store_Barcode_Data_To_Database(ByVal Barcode_Data() As String, ByVal Order_Mode As Integer) As Boolean
        Try
            ' System.Data.SQLite creates order_data.db on first open when the file does not exist.
            Using Connection As New SQLiteConnection("Data Source=" & Path.Combine(Data_Path, "order_data.db"))
                Connection.Open()
                Using Command As SQLiteCommand = Connection.CreateCommand()
                    ' IF NOT EXISTS leaves an existing table and its rows as they are, so this
                    ' runs before every insert.
                    Command.CommandText = "CREATE TABLE IF NOT EXISTS order_data (fid TEXT, fnr TEXT, gtin TEXT, yearweek TEXT)"
                    Command.ExecuteNonQuery()
                    ' Only fid and fnr are written, so gtin and yearweek stay NULL. Both values
                    ' are bound as parameters, so quotes in a barcode are stored as typed.
                    Command.CommandText = "INSERT INTO order_data (fid, fnr) VALUES (@fid, @fnr)"
                    ' Missing elements are stored as empty text. For example, a one-element
                    ' barcode stores its value as fid and an empty fnr.
                    Command.Parameters.AddWithValue("@fid", If(Barcode_Data.Length > 0, Barcode_Data(0), ""))
                    Command.Parameters.AddWithValue("@fnr", If(Barcode_Data.Length > 1, Barcode_Data(1), ""))
                    Command.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            log.add_log(ex)
            ' Any failure, such as a locked file or a Nothing Barcode_Data, is logged and reported
            ' as False instead of being thrown.
            Return False
        End Try
    End Function

    Private Sub Remove_CNC_Program_ToolStripMenuItem_Click(ByVal Node As Object, ByVal Index As Integer)
        ' An index outside the dashboard's documents is ignored. After disposal, the refresh frees
        ' that panel's task slot.
        If Index < 0 OrElse Index >= WidgetView.Documents.Count Then Return
        BtnDisposeDocumentGroup(WidgetView.Documents(Index))
        Widget_Documents_Refresh()
    End Sub
#End Region

#Region "Task Panels"
    ''' <summary>The task number a panel's caption starts with ("2-Caption" gives 2).</summary>
    Private Function SQL_search_Wip_fit_this_Document(ByVal Caption As String) As Integer
        Dim Task_ID As Integer
        ' With no dash, the whole caption is parsed. A caption that does not start with a number,
        ' such as "Task-1", leaves 0, the free-slot value.
        Integer.TryParse(Caption.Split("-"c)(0), Task_ID)
        Return Task_ID
    End Function

    Private Sub Display_Order_Overview(ByVal Order As Order_Overview, ByVal Display_Signal As Boolean, ByVal Lines() As String, ByVal Title As String)
        ' A Nothing overview form is ignored, and the same holds in the two routines below.
        If Order IsNot Nothing Then Order.Display_News(Display_Signal, Lines, Title)
    End Sub

    Private Sub Sub_UpDate_Overview_Form(ByVal Order As Order_Overview, ByVal Refresh_Signal As Boolean, ByVal Data() As String, ByVal Tool_Names As Object)
        If Order IsNot Nothing Then Order.Order_Refresh(Refresh_Signal, Data)
    End Sub

    Private Sub Show_Tool_Inpos_Message(ByVal Order As Order_Overview, ByVal Message As String, ByVal Display_Signal As Boolean)
        If Order IsNot Nothing Then Order.Tool_Inpos_Message_Import(Message, Display_Signal)
    End Sub

    ''' <summary>Removes a task panel; its slot in Windows_Task_ID is freed by Widget_Documents_Refresh.</summary>
    Private Sub BtnDisposeDocumentGroup(ByVal Document As BaseDocument)
        ' Disposing takes the panel off the dashboard. Its task ID stays in Windows_Task_ID until
        ' Widget_Documents_Refresh runs.
        If Document IsNot Nothing Then Document.Dispose()
    End Sub

    ''' <summary>Marks as taken only the slots whose task panel is still on the dashboard.</summary>
    Private Sub Widget_Documents_Refresh()
        For Slot As Integer = 0 To Windows_Task_ID.Length - 1
            Dim Task_ID As Integer = Windows_Task_ID(Slot)
            ' A slot is reset to 0 when no document's Tag equals its task ID, and slots already at
            ' 0 are skipped. For example, slots {2,0,3,0} with only a document tagged 2 become
            ' {2,0,0,0}. Task_ID_In_Used is not changed here.
            If Task_ID <> 0 AndAlso Not WidgetView.Documents.Any(Function(d) d.Tag IsNot Nothing AndAlso CInt(d.Tag) = Task_ID) Then Windows_Task_ID(Slot) = 0
        Next
    End Sub

    ''' <summary>Sends the IO box outputs of every box again (after IO_Box_Output_Value changed).</summary>
    Private Sub Runtime_Refresh(ByVal Owner As Multi_Runtime, ByVal Output_Signal As Boolean)
        ' IO_Box stays Nothing when the socket tray start found its first device name disabled, so
        ' nothing is sent.
        If IO_Box Is Nothing Then Return
        For Index As Integer = 0 To IO_Box.Length - 1
            ' Boxes whose slot was never filled are skipped, and the others are sent one after
            ' another.
            If IO_Box(Index) IsNot Nothing Then Set_IO_Box_Output(Index)
        Next
    End Sub

    ''' <summary>Sets one output of one box and sends that box's outputs.</summary>
    Private Sub IO_Box_Output_Send(ByVal Output_Value(,) As Integer, ByVal Box_Index As Integer, ByVal Output_Index As Integer, ByVal Value As Integer)
        ' Output_Index must be 0 to 15, the width the socket tray start gives each box's outputs.
        ' Any other index throws before anything is sent.
        Output_Value(Box_Index, Output_Index) = Value
        Set_IO_Box_Output(Box_Index)
    End Sub

    ''' <summary>Raises the trigger output (1-based) and drops the reset output of one box, then sends them.</summary>
    Private Sub IO_Box_Output(ByVal Output_Value(,) As Integer, ByVal Box_Index As Integer, ByVal Trigger As Integer, ByVal Reset As Integer)
        ' Trigger and Reset are 1-based, and 0 or less skips that change. For example, Trigger 3
        ' and Reset 1 set column 2 to 1 and column 0 to 0. If both name the same output, the reset
        ' wins because it runs second.
        If Trigger > 0 Then Output_Value(Box_Index, Trigger - 1) = 1
        If Reset > 0 Then Output_Value(Box_Index, Reset - 1) = 0
        Set_IO_Box_Output(Box_Index)
    End Sub

#End Region

End Class

Namespace Global.TELVIRIX
    ' Tool type names the multi runtime compares Tool_Type with.
    Public NotInheritable Class TOOL_TYPE
        ''' <summary>
        ''' Tool_Type values are compared with this text as plain strings, so case and spelling must
        ''' match exactly.
        ''' </summary>
        Public Const Screw_Driver_1_To_Many As String = "Screw_Driver_1_To_Many"
    End Class
End Namespace
