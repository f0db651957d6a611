Imports System.IO
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

' The settings window's (user, role, mode) constructor, the other names its code uses for its
' controls, the column and table name constants, the store of one settings table, and the small
' UI and DB helpers used only by this form.
Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "Constructor"
    ''' <summary>
    ''' Opened by the runtime screens with the logged-in user, the role and the mode: 0 all but
    ''' users, 1 users only, 2 users and everything (User_Settings_Signal).
    ''' </summary>
    Public Sub New(ByVal User_Name As String, ByVal User_Role As String, ByVal Mode As Integer)
        ' The program's own language strings (TELVIRIX.Language), also when another program hosts this window.
        rm = New System.Resources.ResourceManager(GetType(Main_Settings).Assembly.GetName.Name & ".Language", System.Reflection.Assembly.GetExecutingAssembly)

        ' This call is required by the designer.
        InitializeComponent()

        Settings_Form_Instance = Me
        Current_User_Role = User_Role
        User_Settings_Signal = Mode
        User_Name_BarStaticItem.Caption = User_Name
        osk = "osk.exe"

        ReDim Settings_Job_Barcode_Selection(9)
        ReDim Settings_Job_Barcode_Selection_Store(9)
        ReDim Settings_Job_Barcode_Selection_Desc(9)
        ReDim Job_Barcode_Selection_ComboBoxEdit(9)
        ReDim Job_Barcode_Selection_Store_ComboBoxEdit(9)
        ReDim Job_Barcode_Selection_Desc_TextEdit(9)

        Factory_Name = ""
        Plant_Name = ""
        ' The four folders as the program reads them (StartupPath\Data.ini [Path]), each ending in "\".
        Dim Path_Ini As String = Application.StartupPath & "\Data.ini"
        Settings_Path = Folder_Of(INI.GetStrFromINI("Path", "Settings", Application.StartupPath & "\Data_Files\Settings", Path_Ini))
        Data_Path = Folder_Of(INI.GetStrFromINI("Path", "Data", Application.StartupPath & "\Data_Files", Path_Ini))
        Pic_Path = Folder_Of(INI.GetStrFromINI("Path", "PIC", Application.StartupPath & "\Data_Files\Pic", Path_Ini))
        Log_Path = Folder_Of(INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Path_Ini))

        Initial_DataTable()
        ' The tool driver list (StartupPath\Settings.db); without that table the list is empty.
        Try
            Tool_Driver_Name = Read_Tool_Driver_From_DB()
        Catch ex As Exception
            Tool_Driver_Name = New String() {}
        End Try
        Initial_Timer()
        Initial_Display()
    End Sub
    Private Shared Function Folder_Of(Folder As String) As String
        If Folder Is Nothing Then Return ""
        If Folder.EndsWith("\") OrElse Folder.EndsWith("/") Then Return Folder
        Return Folder & "\"
    End Function
#End Region

#Region "Controls named by the code under another name"
    Private ReadOnly Property Station_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Get
            Return Station_Settings_NavigationPage
        End Get
    End Property
    Private ReadOnly Property Hardware_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Get
            Return Hardware_Settings_NavigationPage
        End Get
    End Property
    Private ReadOnly Property Pset_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Get
            Return Pset_Settings_NavigationPage
        End Get
    End Property
    Private ReadOnly Property Job_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Get
            Return Job_Settings_NavigationPage
        End Get
    End Property
    Private ReadOnly Property User_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Get
            Return User_Settings_NavigationPage
        End Get
    End Property
    Private ReadOnly Property Local_Database_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Get
            Return Local_Database_Settings_NavigationPage
        End Get
    End Property
    ''' <summary>The job/step detail frame: page 0 job, 1 step, 2 empty.</summary>
    Private ReadOnly Property Settings_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
        Get
            Return Job_Detail_NavigationFrame
        End Get
    End Property
    Private ReadOnly Property Settings_Navigation_Frame As DevExpress.XtraBars.Navigation.NavigationFrame
        Get
            Return Job_Detail_NavigationFrame
        End Get
    End Property
    ''' <summary>The first page of the frame that Settings_NavigationFrame names.</summary>
    Private ReadOnly Property Factory_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Get
            Return Job_Detail_Data_NavigationPage
        End Get
    End Property
    Private ReadOnly Property Factory_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
        Get
            Return Station_AccordionControlElement
        End Get
    End Property
    Private ReadOnly Property Settings_Load_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
        Get
            Return Station_AccordionControlElement
        End Get
    End Property

    ' The job tree is the only tree of the window.
    Private ReadOnly Property Job_TreeList As DevExpress.XtraTreeList.TreeList
        Get
            Return Job_Overview_TreeList
        End Get
    End Property
    Private ReadOnly Property Job_Selection_TreeList As DevExpress.XtraTreeList.TreeList
        Get
            Return Job_Overview_TreeList
        End Get
    End Property
    Private ReadOnly Property Main_Settings_TreeList As DevExpress.XtraTreeList.TreeList
        Get
            Return Job_Overview_TreeList
        End Get
    End Property
    Private ReadOnly Property Settings_TreeList As DevExpress.XtraTreeList.TreeList
        Get
            Return Job_Overview_TreeList
        End Get
    End Property
    Private ReadOnly Property Step_TreeList As DevExpress.XtraTreeList.TreeList
        Get
            Return Job_Overview_TreeList
        End Get
    End Property
    Private ReadOnly Property TELVIRIX_Settings_TreeListBox As DevExpress.XtraTreeList.TreeList
        Get
            Return Job_Overview_TreeList
        End Get
    End Property
    Private ReadOnly Property TreeList1 As DevExpress.XtraTreeList.TreeList
        Get
            Return Job_Overview_TreeList
        End Get
    End Property
    Private ReadOnly Property Settings_control As Control
        Get
            Return Job_Overview_TreeList
        End Get
    End Property

    Private ReadOnly Property Device_GridView As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            Return Hardware_Data_GridView
        End Get
    End Property
    Private ReadOnly Property Settings_Device_GridView As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            Return Hardware_Data_GridView
        End Get
    End Property
    Private ReadOnly Property Device_GridControl As DevExpress.XtraGrid.GridControl
        Get
            Return Hardware_Data_GridControl
        End Get
    End Property
    Private ReadOnly Property Hardware_GridControl As DevExpress.XtraGrid.GridControl
        Get
            Return Hardware_Data_GridControl
        End Get
    End Property
    Private ReadOnly Property Pset_GridControl As DevExpress.XtraGrid.GridControl
        Get
            Return Pset_Data_GridControl
        End Get
    End Property
    Private ReadOnly Property Settings_Pset_GridControl As DevExpress.XtraGrid.GridControl
        Get
            Return Pset_Data_GridControl
        End Get
    End Property
    Private ReadOnly Property Main_Pset_Data_GridControl As DevExpress.XtraGrid.GridControl
        Get
            Return Pset_Data_GridControl
        End Get
    End Property
    Private ReadOnly Property User_Settings_GridView As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            Return User_Data_GridView
        End Get
    End Property

    Private ReadOnly Property Add_Hardware_PanelControl As Control
        Get
            Return Add_Hardware_FlyoutPanel
        End Get
    End Property
    Private ReadOnly Property Copy_Pset_PanelControl As Control
        Get
            Return Copy_Pset_FlyoutPanel
        End Get
    End Property
    Private ReadOnly Property Copy_Pset_Flyout_Panel As DevExpress.Utils.FlyoutPanel
        Get
            Return Copy_Pset_FlyoutPanel
        End Get
    End Property
    Private ReadOnly Property Pset_Data_PanelControl As Control
        Get
            Return Pset_Settings_GroupControl
        End Get
    End Property
    ''' <summary>The user list, locked while the add-user panel is open.</summary>
    Private ReadOnly Property User_Enter_GroupControl As Control
        Get
            Return User_Data_GridControl
        End Get
    End Property

    Private ReadOnly Property Save_Settings_BarButtonItem As BarButtonItem
        Get
            Return Save_BarButtonItem
        End Get
    End Property
    Private ReadOnly Property Save_Users_BarButtonItem As BarButtonItem
        Get
            Return Save_User_Settings_BarButtonItem
        End Get
    End Property
    Private ReadOnly Property Save_Settings_Button As BarButtonItem
        Get
            Return Save_BarButtonItem
        End Get
    End Property
    Private ReadOnly Property Settings_Save_Button_Object As BarButtonItem
        Get
            Return Save_BarButtonItem
        End Get
    End Property
    Private ReadOnly Property Hardware_Data_Group As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Get
            Return Hardware_RibbonPageGroup
        End Get
    End Property
    Private ReadOnly Property Save_Data_Group As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Get
            Return Normal_RibbonPageGroup
        End Get
    End Property
    Private ReadOnly Property FluentDesignFormControl2 As Control
        Get
            Return FluentDesignFormControl1
        End Get
    End Property
    Private ReadOnly Property Settings_Table_LayoutControl As Control
        Get
            Return Station_Data_LayoutControl
        End Get
    End Property

    Private ReadOnly Property Job_Settings_LayoutControl As DevExpress.XtraLayout.LayoutControl
        Get
            Return Job_Detail_Data_LayoutControl
        End Get
    End Property
    ''' <summary>The new job's number is the ID picked in the add-job panel.</summary>
    Private ReadOnly Property Add_Job_Number_TextEdit As ComboBoxEdit
        Get
            Return Add_Job_ID_ComboBoxEdit
        End Get
    End Property
    Private ReadOnly Property Station_Name_TextEdit As ButtonEdit
        Get
            Return Station_Name_ButtonEdit
        End Get
    End Property
    Private ReadOnly Property Job_Description_MemoEdit As MemoEdit
        Get
            Return Job_Description_TextEdit
        End Get
    End Property
    Private ReadOnly Property Job_Comment_MemoEdit As MemoEdit
        Get
            Return Job_Description_TextEdit
        End Get
    End Property
    Private ReadOnly Property Job_Quantity_SpinEdit As SpinEdit
        Get
            Return Job_Step_Count_SpinEdit
        End Get
    End Property
    Private ReadOnly Property Job_Count_SpinEdit As SpinEdit
        Get
            Return Job_Step_Count_SpinEdit
        End Get
    End Property
    Private ReadOnly Property Job_Index_ComboBoxEdit As ComboBoxEdit
        Get
            Return Job_Cycle_Mode_ComboBoxEdit
        End Get
    End Property
    Private ReadOnly Property Job_Excel_Output_ComboBoxEdit As ComboBoxEdit
        Get
            Return Job_Excel_Ouput_ComboBoxEdit
        End Get
    End Property
    Private ReadOnly Property Job_Signal_Settings_ComboBoxEdit As ComboBoxEdit
        Get
            Return Job_Step_Start_ComboBoxEdit
        End Get
    End Property
    Private ReadOnly Property Step_Comment_MemoEdit As MemoEdit
        Get
            Return Step_Screen_Message_MemoEdit
        End Get
    End Property
    Private ReadOnly Property Step_Audio_DropDownButton As DropDownButton
        Get
            Return Step_Audio_Act_DropDownButton
        End Get
    End Property
    Private ReadOnly Property Insert_Step_Type_RepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Get
            Return Step_Insert_Type_RepositoryItemComboBox
        End Get
    End Property
    Private ReadOnly Property Local_Database_Address_TextEdit As ButtonEdit
        Get
            Return Local_Database_Server_Address_ButtonEdit
        End Get
    End Property
    Private ReadOnly Property Local_DBase_Type_ComboBoxEdit As ComboBoxEdit
        Get
            Return Local_Database_Type_ComboBoxEdit
        End Get
    End Property
    Private ReadOnly Property DBase_Result_TextEdit As ButtonEdit
        Get
            Return Local_Database_Server_Address_ButtonEdit
        End Get
    End Property
    Private ReadOnly Property Local_Database_Login_TextEdit As TextEdit
        Get
            Return Local_Database_User_Name_TextEdit
        End Get
    End Property
    Private ReadOnly Property Local_Database_Table_TextEdit As ComboBoxEdit
        Get
            Return Local_Database_TableName_ComboBoxEdit
        End Get
    End Property
    Private ReadOnly Property Remote_Database_Login_TextEdit As TextEdit
        Get
            Return Remote_Database_User_Name_TextEdit
        End Get
    End Property
    Private ReadOnly Property Remote_Database_Server_TextEdit As TextEdit
        Get
            Return Remote_Database_Server_Address_TextEdit
        End Get
    End Property
    ''' <summary>The box the remote web address (Remote_DataBase.Web_Address) is typed in and shown again.</summary>
    Private ReadOnly Property Remote_Database_Table_TextEdit As TextEdit
        Get
            Return Remote_Web_Address_TextEdit
        End Get
    End Property
    Private ReadOnly Property Remote_Barcode_Location_ComboBoxEdit As ComboBoxEdit
        Get
            Return Remote_Barcode_Substring_ComboBoxEdit
        End Get
    End Property
#End Region

#Region "Names used as field names (NameOf) and tool names for Backup_Settings"
    Private Job_Type As Integer
    Private Job_Signal_Device As Integer
    Private Job_Step_Mode As Integer
    Private Job_Excel_Output As Integer

    ''' <summary>The backup names that Backup_Settings reads ("Data" or "Log").</summary>
    Private NotInheritable Class Tool
        Public Const Data_Base As String = "Data"
        Public Const Log As String = "Log"
    End Class
#End Region

#Region "Column, table and node names"
    ' Node tags of the job tree: a job at the root, its steps below it.
    Private Const Settings_Job_Node_Level As String = "Job"
    Private Const Settings_Process_Node_Level As String = "Step"
    Private Const Sequence_Home As String = "Job"
    Private Const Sequence_Step As String = "Step"
    ' Tree columns (field names of ID_TreeListColumn / Name_TreeListColumn); Column_ID also heads the local DB table.
    Private Const Column_ID As String = "UniqueIdentifier"
    Private Const Column_Description As String = "Description"
    ' Step table columns used in filters.
    Private Const Column_Step_ID As String = "Step_ID"
    Private Const Sequence_Pecipe_Job_ID As String = "Job_ID = "
    Private Const Sequence_Pecipe_Pset_Name As String = "Step_Properties = "
    ' Job fields named in Job_Single_Data_Transfer.
    Private Const General_Field_Name As String = "Job_Name"
    Private Const Job_Cycle_Mode_Field_Name As String = "Job_Cycle_Mode"
    Private Const Barcode_Tracking_Settings_Select_Field_Name As String = "Job_Barcode_Selection"
    ' Local database table columns.
    Private Const Column_Type As String = "Type"
    Private Const Column_Location As String = "Location"
    Private Const Column_InitialCatalog As String = "InitialCatalog"
    Private Const Column_UserID As String = "UserID"
    Private Const Column_Password As String = "Password"
    Private Const Column_Table_Name As String = "Table_Name"
    Private Const Folder_SettingDB_Dat_File As String = "Settings.db"
    Private Const Query_Select_LocalDB_Table_List As String = "SELECT * FROM Local_DataBase"
    ' IO box table.
    Private Const TABLE_NAME_IO_BOX As String = "IO_Box"
    Private Const COL_INPUT_DELAY As String = "Input_Delay"
    Private Const COL_MODULE_TYPE As String = "Module_Type"
    Private Const COL_IP_ADDRESS As String = "IP_Address"
    Private Const COL_PORT_NO As String = "Port_No"
    Private Const COL_INPUT_TYPE As String = "Input_Type"
    Private Const COL_UART_PORT As String = "UART_Port"
    ' Station columns naming a device, and tower light / measure module.
    Private Const mc_Col_Card_Reader_Name As String = "Station_Login_Device"
    Private Const mc_Col_Name As String = "Name"
    Private Const Param_cmd_Name As String = "Name"
    Private Const Param_cmd_Type As String = "Type"
    Private Const Param_cmd_Properties As String = "Properties"
    Private Const Param_Samef As String = "''"
    Private Const Param_Pset As String = "Tower_Light"
    Private Const Param_Measure_Module As String = "SELECT * FROM Measure_Module"
    ''' <summary>What the readers return when no single row was found (callers test Length &gt; 1).</summary>
    Private Const Title_NA As String = ""
    Private Const Work_Station_Name As String = ""
    Private Const Read_Settings_Flag As Boolean = True
    Private Const C_Vision_Inspection_System_Software_Title As String = "Vision_Inspection"
    Private Const C_Remote_Vision_Inspection_Verification_Enabled As String = "Remote_Verification_Enabled"
    ' Remote DB columns as Remote_Database_Single_Data_Transfer takes them: the index each box of the remote page passes
    ' (0 server, 1 database name, 2 user, 3 password, 202 addition data, 204 web address) names the Remote_DataBase column
    ' the runtime reads (docs/DATA_LAYOUT.md 2.11); the vision index 841 names no column of that table.
    Private ReadOnly Property db_Settings_Table_Data_Col(Index As Integer) As String
        Get
            Select Case Index
                Case 0 : Return "Data_Source"
                Case 1 : Return "Initial_Catalog"
                Case 2 : Return "User_ID"
                Case 3 : Return "Password"
                Case 202 : Return "Addition_Data"
                Case 204 : Return "Web_Address"
            End Select
            Return "Col" & Index.ToString
        End Get
    End Property
    Private ReadOnly table_Name_Array() As String = {"Remote_DataBase"}
    Private Const SQL_Settings_Where_Value As String = "ID = 0"
    Private Const RW_DB_Path As String = "Settings.db"

    ''' <summary>Language keys read through rm.</summary>
    Private NotInheritable Class StringLanguageKey
        Public Const Device_Serial As String = "Device_Serial"
        Public Const Device_Inspection_Code As String = "Device_Inspection_Code"
    End Class
#End Region

#Region "Settings store"
    ''' <summary>
    ''' The save of one working table (docs/DATA_LAYOUT.md 2), used in place of the per-table
    ''' Store_..._To_Database routines: in After_Settings_Path\Settings.db the table's rows are deleted and every
    ''' row of the working table is inserted, the working table's columns as parameters, in one
    ''' transaction. Working columns the table lacks (grid helpers such as RowID) are left out. The
    ''' table's marker file, which the runtime screen looks for before it reads the table, is written.
    ''' </summary>
    Private Function Store_Settings_Table(Table_Name As String, table As DataTable) As Boolean
        If table Is Nothing Then Return False
        Dim Settings_File As String = After_Settings_Path & "Settings.db"
        Try
            If Not File.Exists(Settings_File) AndAlso File.Exists(Settings_Path & "Settings.db") Then File.Copy(Settings_Path & "Settings.db", Settings_File)
            Using Conn As New SQLiteConnection("Data Source=" & Settings_File)
                Conn.Open()
                Dim Stored_Columns As New List(Of String)
                Using Cmd As New SQLiteCommand("PRAGMA table_info([" & Table_Name & "])", Conn)
                    Using Reader = Cmd.ExecuteReader()
                        While Reader.Read()
                            Stored_Columns.Add(Reader("name").ToString)
                        End While
                    End Using
                End Using
                Dim Columns = table.Columns.Cast(Of DataColumn).Where(Function(c) Stored_Columns.Contains(c.ColumnName, StringComparer.OrdinalIgnoreCase)).ToList
                If Columns.Count = 0 Then Return table.Rows.Count = 0
                Using Tx = Conn.BeginTransaction()
                    Using Delete_Cmd As New SQLiteCommand("DELETE FROM [" & Table_Name & "]", Conn, Tx)
                        Delete_Cmd.ExecuteNonQuery()
                    End Using
                    Using Insert_Cmd As New SQLiteCommand("INSERT INTO [" & Table_Name & "] (" & String.Join(", ", Columns.Select(Function(c) "[" & c.ColumnName & "]")) &
                                                          ") VALUES (" & String.Join(", ", Columns.Select(Function(c, i) "@P" & i.ToString)) & ")", Conn, Tx)
                        For Each Row As DataRow In table.Rows
                            If Row.RowState = DataRowState.Deleted Then Continue For
                            Insert_Cmd.Parameters.Clear()
                            For i = 0 To Columns.Count - 1
                                Insert_Cmd.Parameters.AddWithValue("@P" & i.ToString, Row(Columns(i)))
                            Next
                            Insert_Cmd.ExecuteNonQuery()
                        Next
                    End Using
                    Tx.Commit()
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
        Dim Marker As String = Nothing
        If Settings_Table_Marker.TryGetValue(Table_Name, Marker) AndAlso Not File.Exists(After_Settings_Path & Marker) Then
            Try
                File.WriteAllText(After_Settings_Path & Marker, "")
            Catch ex As Exception
            End Try
        End If
        Return True
    End Function
    ''' <summary>The marker files the runtime screen checks (Standard_Runtime.New_Start) per table.</summary>
    Private Shared ReadOnly Settings_Table_Marker As New Dictionary(Of String, String) From {
        {"Users", "User.ini"}, {"Station", "Station.ini"}, {"Tool", "Tool.ini"}, {"Pset", "Pset.ini"}, {"Barcode_Rule", "Barcode_Count.ini"},
        {"Hotspot", "Hotspot.ini"}, {"Job", "Job.ini"}, {"Step", "Step.ini"}, {"Device", "Device.ini"}, {"Local_DataBase", "Database.ini"}}
#End Region

#Region "DB helpers"
    ''' <summary>Connection strings of the SQLite files in a settings folder.</summary>
    Private NotInheritable Class LoginForm
        Public Shared ReadOnly config_db As New Settings_DB_Locator
    End Class
    Private NotInheritable Class Pub_Log
        ''' <summary>The connection string for a key of a section: an INI entry in the folder's Parameters.ini, else the file Key.db in the folder.</summary>
        Public Shared Function ReadString(Section As String, Folder As String, Key As String) As String
            Dim Value = INI.GetStrFromINI(Section, Key, "", Path.Combine(If(Folder, ""), "Parameters.ini"))
            If Value.Trim <> "" Then Return Value
            Return "Data Source=" & Path.Combine(If(Folder, ""), Key & ".db")
        End Function
    End Class
    Private NotInheritable Class Settings_DB_Locator
        Public Function GetValue(File_Name As String, Folder As String) As String
            Return "Data Source=" & Path.Combine(If(Folder, ""), File_Name)
        End Function
    End Class
    ''' <summary>Writes one column of the remote DB settings row in the settings database.</summary>
    Private NotInheritable Class dbConnection
        Public Shared Sub DB_Write_An_Input(Table_Name As String, Column_Name As String, Value As String, Where_Value As String)
            Dim Form = Settings_Form_Instance
            If Form Is Nothing Then Return
            Try
                Using conn As New SQLiteConnection("Data Source=" & Path.Combine(If(Form.Settings_Path, ""), RW_DB_Path))
                    conn.Open()
                    Using cmd = conn.CreateCommand()
                        cmd.CommandText = "UPDATE [" & Table_Name.Replace("]", "") & "] SET [" & Column_Name.Replace("]", "") & "] = @Value WHERE " & Where_Value
                        cmd.Parameters.AddWithValue("@Value", Value)
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
            Catch ex As Exception
                TELVIRIX_Message.Message(ex.Message, 3000)
            End Try
        End Sub
    End Class

    ''' <summary>Stored as given: nothing decrypts these columns when they are read back.</summary>
    Private Shared Function DES_Encryption(Value As Object) As String
        Return If(Value Is Nothing, "", Value.ToString.Trim)
    End Function
    Private Shared Function Str_Encrypt(Value As String) As String
        Return If(Value, "")
    End Function

    ''' <summary>A number kept as text, as an Integer (0 when it is not a number).</summary>
    Private Shared Function Text_To_Integer(Value As Object) As Integer
        Dim Result As Integer
        If Value Is Nothing Then Return 0
        If Integer.TryParse(Value.ToString.Trim, Result) Then Return Result
        Dim Double_Value As Double
        If Double.TryParse(Value.ToString.Trim, Double_Value) Then Return CInt(Double_Value)
        Return 0
    End Function

    ''' <summary>The table with a Device_Type column filled from Device_Name when the table has none.</summary>
    Private Shared Function Get_Device_Type(table As DataTable) As DataTable
        If table.Columns.Contains("Device_Type") Then Return table
        Dim Result = table.Copy
        Result.Columns.Add("Device_Type", GetType(String))
        Dim Name_Column = If(Result.Columns.Contains("Device_Name"), "Device_Name", If(Result.Columns.Count > 1, Result.Columns(1).ColumnName, Result.Columns(0).ColumnName))
        For Each Row As DataRow In Result.Rows
            Row("Device_Type") = Row(Name_Column).ToString
        Next
        Return Result
    End Function

    ''' <summary>Removes the characters that break the stored separators and SQL quoting.</summary>
    Private Shared Function TELVIRIX_Char_Remover(Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "").Replace(",", "").Replace(";", "").Replace("#", "").Trim
    End Function

    ''' <summary>Changes one station option kept outside the station row, in StartupPath\Parameters.ini [Section] Key,
    ''' where the station page and the runtime read it (the screen saver time).</summary>
    Private Sub Station_Single_Data_Change(Section As String, Key As String, Value As String, Flag As Boolean)
        INI.WriteStrINI(Section, Key, Value, Application.StartupPath & "\Parameters.ini")
        If Flag Then Save_BarButtonItem.Enabled = True
    End Sub
#End Region

#Region "UI helpers"
    ''' <summary>Unlocks the user list when the add-user panel closes (confirmed or cancelled).</summary>
    Private Sub Add_User_FlyoutPanel_Hidden(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs) Handles Add_User_FlyoutPanel.Hidden
        User_Enter_GroupControl.Enabled = True
    End Sub

    ''' <summary>Binds a table to a grid and shows its columns.</summary>
    Private Shared Sub Display_Data_In_Grid(Grid As DevExpress.XtraGrid.GridControl, Table As DataTable)
        Grid.DataSource = Nothing
        Grid.DataSource = Table
    End Sub

    ''' <summary>True while a process of that program (file name without extension) runs.</summary>
    Private Shared Function Get_Sensor_Status(Program As String) As Boolean
        Try
            Return Process.GetProcessesByName(Path.GetFileNameWithoutExtension(If(Program, ""))).Length > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Shows a wait cursor and locks the window while the worker runs (Show False = busy).</summary>
    Private Shared Sub Waiting_Form(Form As Form, Show As Boolean)
        Form.UseWaitCursor = Not Show
        Form.Cursor = If(Show, Cursors.Default, Cursors.WaitCursor)
    End Sub

    Private Shared Sub UnlockLayoutUpdate(Target As Control, Unlock As Boolean)
        If Target Is Nothing Then Return
        If Unlock Then Target.ResumeLayout(True) Else Target.SuspendLayout()
    End Sub

    Private Shared Sub UI_Disable_Enable_All(Form As Form, Enable As Boolean)
        For Each C As Control In Form.Controls
            C.Enabled = Enable
        Next
        Form.UseWaitCursor = Not Enable
        Form.Cursor = If(Enable, Cursors.Default, Cursors.WaitCursor)
        If Enable Then UnlockLayoutUpdate(Form, True)
    End Sub

    ''' <summary>Locks the ribbon while an add/copy panel is open; a second call unlocks it.</summary>
    Private Shared Sub Set_Form_Main_ModeSelector_Menu_Lock(Form As Main_Settings)
        Form.RibbonControl.Enabled = Not Form.RibbonControl.Enabled
        Form.Settings_AccordionControl.Enabled = Form.RibbonControl.Enabled
    End Sub

    ''' <summary>Disables the save button while a save runs.</summary>
    Private Shared Sub Prepare_Local_Database_Barbutton_Mode(Button As BarButtonItem)
        If Button IsNot Nothing Then Button.Enabled = False
    End Sub

    Private Sub Local_Database_Controls_Enabled(Enable As Boolean)
        Local_Database_Settings_LayoutControl.Enabled = Enable
    End Sub

    ''' <summary>Shows a dialog over the settings window and waits until it is closed.</summary>
    Private Sub Form_Setting(Dialog As Form)
        If Dialog Is Nothing OrElse Dialog.IsDisposed Then Return
        Dialog.StartPosition = FormStartPosition.CenterParent
        Dialog.ShowInTaskbar = False
        Dialog.ShowDialog(Me)
    End Sub

    ''' <summary>Releases a dialog after ShowDialog (a shown dialog is not disposed on close).</summary>
    Private Shared Sub Free_Forminstance(Dialog As Form)
        If Dialog IsNot Nothing AndAlso Not Dialog.IsDisposed Then Dialog.Dispose()
    End Sub

    ''' <summary>A message that closes itself after the given milliseconds.</summary>
    Private NotInheritable Class TELVIRIX_Message
        Public Shared Sub Message(Text As String, Milliseconds As Integer)
            Dim Box As New Form With {.Text = Application.ProductName, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen, .Size = New Size(480, 200), .TopMost = True, .ShowInTaskbar = False}
            Box.Controls.Add(New Label With {.Text = Text, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
            Dim Close_Timer As New Timer With {.Interval = Math.Max(1, Milliseconds)}
            AddHandler Close_Timer.Tick, Sub()
                                             Close_Timer.Stop()
                                             Close_Timer.Dispose()
                                             Box.Close()
                                         End Sub
            Close_Timer.Start()
            Box.Show()
        End Sub
    End Class
#End Region

End Class
