' Names, constants and small helpers of Standard_Runtime, and its job-flow routines (tightening
' result, abort, jump).
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Names and constants"

    ' File names that are joined to Data_Path / Settings_Path (those paths carry no trailing "\").
    Private Const File_Temp_Job_Process_Data As String = "Temp_Job_Process"
    Private Const ConDB2 As String = "\Temp_Job.db"
    Private Const Database_Name As String = "\Database.db"
    Private Const Data_Base_Directory_Name As String = "\Database"
    Private Const Data_DB As String = "\TRACK DATA.db"
    Private Const Data_Backup_DB As String = "\ERROR TRACK DATA.db"
    Private ReadOnly Restart_Path As String = Application.StartupPath & "\"
    Private ReadOnly TELVIRIX_Application_Path As String = Application.StartupPath
    Private ReadOnly Project_INI_File As String = Application.StartupPath & "\Project.ini"
    Private ReadOnly CONFIG_PATH As String = Application.StartupPath & "\Config"

    ' Column names of the device status table (the grid columns bind to them).
    Private Const const_Name As String = "Name"
    Private Const const_Status As String = "Status"
    Private Const CH_STRING As String = "ID"
    Private Const Const_Date_Format As String = "yyyy-MM-dd"
    Private Const Const_Registery As String = "SOFTWARE\TELVIRIX_Station"
    Private Const Const_Position_Module_Work_Mode As String = "Position_Module_Work_Mode"
    Private Const DB_Parameters As String = "Version=3;"

    ' Keys of the runtime resource strings used as message captions.
    Private Const LNG_CAPTION_QUESTION As String = "LNG_CAPTION_QUESTION"
    Private Const LNG_MESSAGE_SYSTEM_ERROR As String = "LNG_MESSAGE_SYSTEM_ERROR"
    Private Const LNG_MESSAGE_CURRENT_STEP_DATA_LOAD As String = "LNG_MESSAGE_CURRENT_STEP_DATA_LOAD"

    ' The three "none / all / any" option texts of the job settings (signal device, display mode).
    Private ReadOnly Common_Option_Text() As String = {"None", "All", "Any"}

    ' Tool types and multi-device texts that the code compares with the stored settings.
    Private Const Vision_Tool_Type As String = "VISION"
    Private Const CN_Tool_Type_Mixing As String = "Mixing"
    Private Const SITE_Name As String = "Platform"
    Private Const CONST_TOOLCHANGE As String = "Tool_Change"
    Private Const Disable_Word As String = "Disable"

    ' Colours
    Private ReadOnly Goods_color As Color = Color.Lime
    Private ReadOnly Text_Color_Black As Color = Color.Black
    Private ReadOnly Candidate_Color_OK As Color = Color.LightGreen
    Private ReadOnly Candidate_Color_NOK As Color = Color.LightCoral
    Private ReadOnly Alert_No As Color = Color.Orange
    Private ReadOnly Job_Inpos_Color As Color = Color.Yellow
    Private ReadOnly flyoutAlert_color As Color = Color.Red

    ' Device status images are <type>_<info>.png in Pic_Path: info 1 is OK, 0 is NG.
    Private ReadOnly Device_Status_Type() As String = {"Device"}
    Private ReadOnly Device_Status_Info() As String = {"NG", "OK"}

    Private Current_Barcode_Start_Status As Integer
    Private connect_status As Integer
    ' The devices the screen runs: a scanner added to it (Barcode_Scanner_Start_BackgroundWorker) starts its work.
    Private ReadOnly PoolingTask As New Device_Pool
    Private ReadOnly Job_Logger As New Runtime_Log_Writer("Job")
    Private ReadOnly Runtime_Logger As New Runtime_Log_Writer("Runtime")

    ' Hotspot labels are placed on the picture's hotspot panel.
    Private ReadOnly Property Picture_Zoom_In As Control
        Get
            Return Hotspot_Data_Panel
        End Get
    End Property
    Private ReadOnly Property pnl_Content As Control
        Get
            Return Hotspot_Data_Panel
        End Get
    End Property

    ' The clock label of the header, which Update_Datetime writes.
    Private ReadOnly Property lb_Date_Time As DevExpress.XtraEditors.LabelControl
        Get
            Return Datetime_LabelControl
        End Get
    End Property

    Private Sub Time_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Time_Timer.Elapsed
        Time_LabelControl.Text = Format(Now, "yyyy-MM-dd HH:mm:ss")
    End Sub

    ' Raised by the serial / folder abort watcher; handled by Job_External_Abort_Done.
    Private Event Job_External_Abort As EventHandler

    ''' <summary>Tool places 0 to 7 as the starting-condition events name them.</summary>
    Friend Enum DLL_Number
        Muster_Detection_Runtime = 0
        Conveyance_Runtime = 1
        Carton_Volume_Runtime = 2
        Article_Detection_Runtime = 3
        Barcode_Hotspot_Runtime = 4
        Overlap_Runtime = 5
        Barcode_Runtime = 6
        Hopper_Fill_Level_Runtime = 7
    End Enum

    ''' <summary>Step status codes written by Change_Current_Job_Status.</summary>
    Private Enum Current_Job_Action
        Wait = 0
        Finished = 1
        Failed = 2
        Redo = 3
    End Enum

    ''' <summary>Save_Pic_Vision_Camera's answer: no error text means the picture was saved.</summary>
    Private NotInheritable Class ErrCode
        Public Const ERR_OK As String = ""
    End Class

#End Region

#Region "Resource look-ups (hidden texts stay as the resources hold them)"

    Private ReadOnly Property g_ResMgr As Resources.ResourceManager
        Get
            Return My.Resources.ResourceManager
        End Get
    End Property

    Private Class Language_Entry
        Public Property Active As String = ""
    End Class

    Private Function Language_Data(ByVal Index As Integer) As Language_Entry
        Return New Language_Entry With {.Active = My.Resources.ResourceManager.GetString(Index.ToString())}
    End Function

    Private Function Language_Datebase(ByVal Index As Integer) As String
        Return My.Resources.ResourceManager.GetString(Index.ToString())
    End Function

    Private Function String_Table_Function(ByVal Index As Integer) As String
        Return My.Resources.ResourceManager.GetString(Index.ToString())
    End Function

    Private NotInheritable Class General
        Friend NotInheritable Class GL_Lang
            ''' <summary>Returns the English text, or the other text when the English one is blank.</summary>
            Friend Shared Function ENG_text(ByVal English As String, ByVal Other As String) As String
                If String.IsNullOrEmpty(English) Then Return Other
                Return English
            End Function
        End Class
    End Class

#End Region

#Region "Small helpers"

    ''' <summary>Writes one line to the runtime log file of the day (Log_Path).</summary>
    Private Class Runtime_Log_Writer
        Private ReadOnly Log_Name As String
        Public Sub New(Name As String)
            Log_Name = Name
        End Sub
        Public Sub Write_Log(Text As String)
            Try
                Dim Folder As String = Path.Combine(Application.StartupPath, "Log")
                Directory.CreateDirectory(Folder)
                File.AppendAllText(Path.Combine(Folder, Log_Name & "_" & Now.ToString("yyyyMMdd") & ".log"), Now.ToString("HH:mm:ss.fff") & " " & Text & Environment.NewLine)
            Catch ex As Exception
            End Try
        End Sub
    End Class

    Private NotInheritable Class Utility
        Friend Enum ColorMode
            Normal = 0
            ErrorMessage = 1
            Warning = 2
        End Enum
        Friend Shared Sub SetItemColor(Appearance As DevExpress.Utils.AppearanceObject, Mode As ColorMode)
            Select Case Mode
                Case ColorMode.ErrorMessage
                    Appearance.ForeColor = Color.Red
                Case ColorMode.Warning
                    Appearance.ForeColor = Color.DarkOrange
                Case Else
                    Appearance.ForeColor = Color.Black
            End Select
        End Sub
    End Class

    Private NotInheritable Class StringExtensions
        Friend Shared Function RemoveSpace(Text As String) As String
            If Text Is Nothing Then Return ""
            Return Text.Replace(" ", "")
        End Function
    End Class

    Private NotInheritable Class clsTELVIRIXDataContext
        Friend Shared Sub WriteException(ex As Exception)
            Try
                Dim Folder As String = Path.Combine(Application.StartupPath, "Log")
                Directory.CreateDirectory(Folder)
                File.AppendAllText(Path.Combine(Folder, "Exception_" & Now.ToString("yyyyMMdd") & ".log"), Now.ToString("HH:mm:ss.fff") & " " & ex.ToString() & Environment.NewLine)
            Catch
            End Try
        End Sub
    End Class

    Private NotInheritable Class SRCompac
        ''' <summary>Creates an empty SQLite database file when it is missing.</summary>
        Friend Shared Sub Create_Recipe_Database(File_Name As String)
            If Not File.Exists(File_Name) Then
                SQLiteConnection.CreateFile(File_Name)
            End If
        End Sub
    End Class

    Private Sub Show_Error_MSG(ByVal Message As String)
        DevExpress.XtraEditors.XtraMessageBox.Show(Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub AddLog(ByVal Level As Integer, ByVal Kind As Integer, ByVal Text As String)
        Runtime_Logger.Write_Log(Level.ToString() & "," & Kind.ToString() & "," & Text)
    End Sub

    ''' <summary>"#RRGGBB", a colour name or an ARGB number.</summary>
    Private Function HTML_Color_Code(ByVal Code As String) As Color
        If String.IsNullOrEmpty(Code) Then Return Color.Transparent
        Try
            Dim Value As Integer
            If Integer.TryParse(Code, Value) Then Return Color.FromArgb(Value)
            Return ColorTranslator.FromHtml(Code)
        Catch ex As Exception
            Return Color.Transparent
        End Try
    End Function

    Private Function Get_Color_From_Show_Result_Layer_Color(ByVal Code As String) As Color
        Return HTML_Color_Code(Code)
    End Function

    Private Function Get_UInt32_Color(ByVal Code As String) As Color
        Dim Value As UInteger
        If UInteger.TryParse(Code, Value) Then
            Return Color.FromArgb(CInt(Value And &H7FFFFFFFUI) Or If(Value > &H7FFFFFFFUI, Integer.MinValue, 0))
        End If
        Return HTML_Color_Code(Code)
    End Function

    Private Sub Label_Change_Status_set(ByVal Appearance As DevExpress.Utils.AppearanceObject, ByVal Back_Color As Color)
        Appearance.BackColor = Back_Color
        Appearance.ForeColor = Color.White
    End Sub

    Private Sub staticConditionInfoX(ByVal Label As DevExpress.XtraEditors.LabelControl, ByVal Text As String)
        Label.Text = Text
    End Sub

    Private Sub FlyoutAlertShow_LCB(ByVal Flyout As DevExpress.Utils.FlyoutPanel)
        Flyout.ShowPopup()
    End Sub

    Private ReadOnly Property fatal_error_flyout As DevExpress.Utils.FlyoutPanel
        Get
            Return Message_FlyoutPanel
        End Get
    End Property

    ''' <summary>The tool place (0 to 7) carried as the first element of a driver event's data.</summary>
    Private Function Tool_ID_Total_Index(ByVal Place As Object) As Integer
        Return CInt(Place)
    End Function

    Private Function Tool_5_Index(ByVal Place As Object) As Integer
        Return CInt(Place)
    End Function

    Private Function Calculate_Work_Time_Millisecond(ByVal Work_Time As String) As Date
        Dim Span As TimeSpan
        If TimeSpan.TryParse(Work_Time, Span) Then Return Date.MinValue.Add(Span)
        Dim Seconds As Double
        If Double.TryParse(Work_Time, Seconds) Then Return Date.MinValue.AddSeconds(Seconds)
        Return Date.MinValue
    End Function

    Private Sub Stop_Clock(ByVal Clock As Timers.Timer, ByVal Run As Boolean)
        Clock.Enabled = Run
    End Sub

    Private Sub Timer_Enable_Disable(ByVal Clock As Timers.Timer, ByVal Run As Boolean)
        Clock.Enabled = Run
    End Sub

    Private Sub Dispose_SQL_Connection(ByVal Connection As SQLiteConnection)
        Try
            If Connection.State <> ConnectionState.Closed Then Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SQLite_Create_Database_Connection(ByVal Connection As SQLiteConnection)
        If Connection.State <> ConnectionState.Open Then Connection.Open()
    End Sub

    Private Sub SQLite_Disconnect_Database_Connection(ByVal Connection As SQLiteConnection)
        If Connection.State <> ConnectionState.Closed Then Connection.Close()
    End Sub

    ''' <summary>Runs the command and shows its rows in the tightening data grid.</summary>
    Private Sub SQLite_Show_Dataset(ByVal Command As SQLiteCommand)
        Dim Table As New DataTable
        Using Adapter As New SQLiteDataAdapter(Command)
            Adapter.Fill(Table)
        End Using
        Production_Data_DataGridView.DataSource = Table
    End Sub

    ''' <summary>Cuts the name at the first Separator (and a trailing End_Text).</summary>
    Private Function DeleteRowData(ByVal Name As String, ByVal Separator As String, ByVal End_Text As String) As String
        Dim Cut As Integer = Name.IndexOf(Separator, StringComparison.Ordinal)
        If Cut >= 0 Then Name = Name.Substring(0, Cut)
        If Not String.IsNullOrEmpty(End_Text) Then Name = Name.Replace(End_Text, "")
        Return Name
    End Function

    ''' <summary>A day count kept in the INI file beside the program (section, key, default, day).</summary>
    Private Function Count_Data_Read(ByVal Section As String, ByVal Key As String, ByVal Default_Value As String, ByVal Day As String) As String
        Dim Value As String = INI.GetStrFromINI(Section, Key, Default_Value, Application.StartupPath & "")
        If String.IsNullOrEmpty(Value) Then Value = "0"
        Return Value
    End Function

    Private Sub Tower_Light_Status_Set(ByVal Light As Tower_Light, ByVal Parameter() As Integer)
        If Light Is Nothing Then Exit Sub
        Try
            Light.USB_3_Set_Output(Parameter)
        Catch ex As Exception
            logger.Error("Tower_Light_Status_Set: " & ex.Message)
        End Try
    End Sub

    Private Function Get_Image_From_File(ByVal File_Name As String) As Image
        Dim Full_Name As String = Path.Combine(If(Pic_Path, ""), File_Name)
        If Not File.Exists(Full_Name) Then Full_Name = Path.Combine(Application.StartupPath, File_Name)
        If File.Exists(Full_Name) Then
            ' Read through a stream: the file name may hold backslashes (Pic_Path), which only
            ' the managed file calls map under Mono.
            Using Source_Stream As New FileStream(Full_Name, FileMode.Open, FileAccess.Read), Source As Image = Image.FromStream(Source_Stream)
                Return New Bitmap(Source)
            End Using
        End If
        Return New Bitmap(24, 24)
    End Function

    Private Sub ShowJobStatus()
        Job_Status_LabelControl.Text = Current_Job_Name & " " & Current_Step_ID.ToString() & "/" & Current_Job_Step_Count.ToString()
    End Sub

    Private Sub Execute_Hide_Pset01_Disable_Reason(ByVal Form As Standard_Runtime)
        Form.Tool_Disable_Reason_FlyoutPanel.HidePopup()
    End Sub

    Private Sub Start_Socket_Tray_Arr_Thread(ByVal Tray As Socket_Tray)
        If Tray IsNot Nothing Then Tray.Start_Work()
    End Sub

    Private Sub Start_Vision_Camera(ByVal Camera As Vision_Camera)
        If Camera IsNot Nothing Then Camera.Start_Work()
    End Sub

    ''' <summary>Vision_Stop_Play's stop after a saved picture: the stream stops (Vision_Camera's
    ''' Stop_Vision_Camera through Stop_Play) and the camera stays open for the next vision step.</summary>
    Private Sub Stop_Vision_Camera(ByVal Camera As Vision_Camera)
        If Camera IsNot Nothing Then Camera.Stop_Play()
    End Sub

    ''' <summary>The daily refresh of a screw feeder: a new log file for the new day.</summary>
    Private Sub Aging_Machine_Refresh(ByVal Feeder As ASD)
        If Feeder IsNot Nothing Then Feeder.Change_Logger_Name()
    End Sub

    Private Sub Position_Stop(ByVal Module_Object As Position_Module)
        If Module_Object IsNot Nothing Then Module_Object.Stop_Work()
    End Sub

    ''' <summary>Brings the runtime screen back in front of the other panels.</summary>
    Private Sub Change_Screen()
        Me.WindowState = FormWindowState.Maximized
        Me.BringToFront()
        Me.Activate()
    End Sub

    ''' <summary>Reloads every settings table and restarts the devices.</summary>
    Private Sub Application_Load()
        New_Start()
    End Sub

    ''' <summary>Feeds the torque column of the tightening table into the CPK calculator.</summary>
    Private Sub Calc_CPK_Data_Update_For_Table(ByVal Calculator As CPK, ByVal Source As DataTable)
        Dim Column As Integer = If(Source.Columns.Contains("Torque"), Source.Columns.IndexOf("Torque"), 0)
        Dim Values As New List(Of Double)
        For Each Row As DataRow In Source.Rows
            Dim Value As Double
            If Double.TryParse(Row(Column).ToString(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Value) Then Values.Add(Value)
        Next
        CallByName(Calculator, "Calculate", CallType.Method, Values.ToArray())
    End Sub

    ''' <summary>The abort watcher's report: success aborts the job, failure shows the message.</summary>
    Private Sub Job_External_Abort_Done(ByVal Success As Boolean, ByVal File_Name As String, ByVal Message As String)
        If Success Then
            Job_External_Abort_Done(File_Name, EventArgs.Empty)
        Else
            Job_Status_LabelControl.Text = Message
            Job_Status_LabelControl.Appearance.ForeColor = Color.Red
        End If
    End Sub

#End Region

#Region "Steps: jump, next, last"

    ''' <summary>Loads step Target_Step through the step delay timer (which loads Current_Step_ID + 1).</summary>
    Private Sub Jump_Step(ByVal Target_Step As Integer)
        If Target_Step < 1 OrElse Target_Step > Current_Job_Step_Count Then Exit Sub
        Stop_Current_Tightening()
        Current_Step_ID = Target_Step - 1
        Step_Delay_Timer.Interval = 100
        Step_Delay_Timer.Enabled = True
    End Sub

    Private Sub Next_Step()
        If Current_Step_ID < Current_Job_Step_Count Then
            Jump_Step(Current_Step_ID + 1)
        ElseIf Not Job_Finish_BackgroundWorker.IsBusy Then
            Stop_Current_Tightening()
            Job_Finish_BackgroundWorker.RunWorkerAsync(Current_Job_Code)
        End If
    End Sub

    Private Sub Last_Step()
        If Current_Step_ID > 1 Then Jump_Step(Current_Step_ID - 1)
    End Sub

#End Region

#Region "Tightening: Pset type 01"

    Private Function Tool_Cycle_Scanner(ByVal Place As Integer) As Timers.Timer
        Select Case Place
            Case 0 : Return Pset_Type01_Cycle_Scanner_1
            Case 1 : Return Pset_Type01_Cycle_Scanner_2
            Case 2 : Return Pset_Type01_Cycle_Scanner_3
            Case 3 : Return Pset_Type01_Cycle_Scanner_4
            Case 4 : Return Pset_Type01_Cycle_Scanner_5
            Case 5 : Return Pset_Type01_Cycle_Scanner_6
            Case 6 : Return Pset_Type01_Cycle_Scanner_7
            Case 7 : Return Pset_Type01_Cycle_Scanner_8
        End Select
        Return Nothing
    End Function

    Private Shared Function Array_Item(Of T)(ByVal Values() As T, ByVal Index As Integer, ByVal Default_Value As T) As T
        If Values Is Nothing OrElse Index < 0 OrElse Index >= Values.Length Then Return Default_Value
        If Values(Index) Is Nothing Then Return Default_Value
        Return Values(Index)
    End Function

    ''' <summary>The place of a tool by its name in Tool_Name, or -1.</summary>
    Private Function Tool_Place_Of(ByVal Name As String) As Integer
        If Tool_Name Is Nothing Then Return -1
        For i As Integer = 0 To Tool_Name.Length - 1
            If Tool_Name(i) = Name Then Return i
        Next
        Return -1
    End Function

    ''' <summary>The index in Current_Hotspot_Tool_Name_Array of the tool at a place, or -1.</summary>
    Private Function Hotspot_Tool_Slot(ByVal Place As Integer) As Integer
        If Current_Hotspot_Tool_Name_Array Is Nothing OrElse Tool_Name Is Nothing OrElse Place < 0 OrElse Place >= Tool_Name.Length Then Return -1
        For i As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
            If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Place) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Sets up a tightening step: reads the Pset, lays the hotspots of its tools over the job
    ''' picture, shows the first hotspot of each tool and starts each tool's cycle scanner, which
    ''' transfers the parameters and enables the tool.
    ''' </summary>
    Private Sub Select_Pset_Type01(ByVal Pset_ID As Integer, ByVal Barcode As String, ByVal Screen_Message As String)
        Dim Pset_Data_Array() As String = Read_Pset_Data_From_DT(Pset_DataTable, Pset_ID)
        If Pset_Data_Array.Length < 8 OrElse Pset_Data_Array(0) = "N/A" Then Exit Sub

        Current_VIN = Barcode
        Current_Pset_ID = CInt(Pset_Data_Array(0))
        Current_Pset_Name = Pset_Data_Array(1)
        Current_Pset_Type = CInt(Pset_Data_Array(2))
        Current_Pset_Barcode_Select = CInt(Val(Pset_Data_Array(3)))
        Current_Pset_Device_Name = Pset_Data_Array(4)
        Current_Pset_Batch_Size = CInt(Val(Pset_Data_Array(5)))
        Current_Pset_Properties = Pset_Data_Array(6)
        Current_Pset_Screen_Background_Image = Pset_Data_Array(7)
        Current_Pset_Screen_Background_Width = 600
        Current_Pset_Screen_Background_Height = 450
        If Pset_Data_Array.Length > 12 Then Current_Pset_Display_Message = Pset_Data_Array(12)

        ' Properties: NG size, NG action, multi-device type.
        Dim Properties() As String = Current_Pset_Properties.Split(","c)
        Current_Pset_NG_Size = CInt(Val(Array_Item(Properties, 0, "0")))
        Current_Pset_NG_Action = CInt(Val(Array_Item(Properties, 1, "0")))
        Current_Pset_Multi_Device = Array_Item(Properties, 2, "")

        Current_Pset_Batch_Count = 0
        Current_Pset_NG_Count = 0
        Current_Tool_1_Count = 0
        Current_Tool_2_Count = 0

        If Trim(Screen_Message) = "" Then
            Screen_Message_MemoEdit.Text = Current_Pset_Display_Message
        Else
            Screen_Message_MemoEdit.Text = Screen_Message
        End If

        ' Hotspots of this Pset and the tools they belong to.
        Current_Hotspot_Tool_Name_Array = Read_Hotspot_Tool_Name_From_DT(Hotspot_DataTable, Current_Pset_ID)
        Current_Hotspot_Size_Array = Read_Hotspot_Size_From_DT(Hotspot_DataTable, Current_Pset_ID)
        If Current_Hotspot_Tool_Name_Array(0) = "NoHS" Then
            ' A Pset without hotspots is tightened by the step's own tools.
            Current_Hotspot_Tool_Name_Array = Step_Device_Name(Current_Step_ID - 1).Split(","c)
        End If
        ReDim Current_Hotspot_ID(Current_Hotspot_Tool_Name_Array.Length - 1)
        ReDim Current_Hotspot_Start_Color(Current_Hotspot_Tool_Name_Array.Length - 1)
        ReDim Current_Hotspot_Oval_Type(Current_Hotspot_Tool_Name_Array.Length - 1)

        If Hotspot_Data_ShapeContainer Is Nothing Then Add_Hotspot_ShapeContainer()
        If Current_Hotspot_Size_Array(0) <> "NoHS" Then
            Add_Hotspot_Oval(Current_Pset_Screen_Background_Width, Current_Pset_Screen_Background_Height, Current_Hotspot_Size_Array)
        End If

        For Slot As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
            Dim Hotspot_IDs() As String = Read_Master_Multi_Tool_Hotspot_ID_From_DT(Hotspot_DataTable, Current_Pset_ID, Current_Hotspot_Tool_Name_Array(Slot))
            Current_Hotspot_ID(Slot) = CInt(Val(Array_Item(Hotspot_IDs, 0, "0")))
            Dim Place As Integer = Tool_Place_Of(Current_Hotspot_Tool_Name_Array(Slot))
            If Place < 0 Then Continue For
            If Current_Hotspot_ID(Slot) > 0 Then Show_Tool_Hotspot(Place, Current_Hotspot_ID(Slot))
            Start_Tool_Tightening(Place)
        Next

        Current_Pset_Type01_Status = True
        Current_Pset_Status = True
        Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString() & "/" & Current_Pset_Batch_Size.ToString()
        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 4)
    End Sub

    ''' <summary>Clears a tool's run flags and starts its cycle scanner.</summary>
    Private Sub Start_Tool_Tightening(ByVal Place As Integer)
        Tool_Stop_Work_Signal(Place) = False
        Tool_Parameter_Transfer_Signal(Place) = False
        Tool_Ready_Signal(Place) = False
        Tool_Final_Enable(Place) = False
        Tool_Final_Disable(Place) = False
        Tool_Force_Disable(Place) = False
        Tool_IO_Output_Signal(Place) = False
        IO_Stop_Work_Signal = False
        Tool_Cycle_Scanner(Place).Enabled = True
    End Sub

    ''' <summary>Stops every tool of the current tightening step and disables it.</summary>
    Private Sub Stop_Current_Tightening()
        Current_Pset_Type01_Status = False
        If Tool_Object Is Nothing Then Exit Sub
        For Place As Integer = 0 To Math.Min(Tool_Object.Length, 8) - 1
            Stop_Tool(Place)
        Next
    End Sub

    Private Sub Stop_Tool(ByVal Place As Integer)
        Tool_Stop_Work_Signal(Place) = True
        Tool_Cycle_Scanner(Place).Enabled = False
        Tool_Ready_Signal(Place) = False
        Tool_Final_Enable(Place) = False
        Tool_Final_Disable(Place) = False
        If Tool_Object(Place) IsNot Nothing AndAlso Tool_Enable_Status(Place) = 1 Then
            Try
                Tool_Object(Place).Tool_Disable(Tool_ID(Place), Place)
            Catch ex As Exception
                logger.Error("Tool_Disable: " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' One tick of a tool's cycle scanner (the single-tool model is Order_Overview's
    ''' Pset_Type01_Cycle_Scanner_Elapsed): transfer the Pset parameters once the tool is connected,
    ''' then enable or disable it as its starting condition is met or not.
    ''' </summary>
    Private Sub Pset_Type01_Cycle_Scanner_Work(ByVal Place As Integer)
        If Tool_Stop_Work_Signal(Place) Then
            Tool_Cycle_Scanner(Place).Enabled = False
            Exit Sub
        End If
        If Tool_Object(Place) Is Nothing Then Exit Sub

        If Tool_Connect_Status(Place) = 0 Then
            Tool_Parameter_Transfer_Signal(Place) = False
            Exit Sub
        End If

        Dim Ready As Boolean = Starting_Condition_Ready(Place)
        Tool_Ready_Signal(Place) = Ready
        If Tool_Force_Disable(Place) Then Exit Sub

        If Not Tool_Parameter_Transfer_Signal(Place) Then
            Dim Slot As Integer = Place
            Try
                Tool_Object(Place).Transfer_Parameter(Current_VIN, Current_Pset_ID, Array_Item(Current_App_ID, Slot, Current_Pset_ID),
                                                      Array_Item(Current_Torque_Threshold, Slot, ""), Array_Item(Current_Target_Torque, Slot, ""),
                                                      Array_Item(Current_Max_Torque, Slot, ""), Array_Item(Current_Min_Torque, Slot, ""),
                                                      Array_Item(Current_Target_Angle, Slot, ""), Array_Item(Current_Max_Angle, Slot, ""),
                                                      Array_Item(Current_Min_Angle, Slot, ""), Array_Item(Current_Torque_Control, Slot, 0),
                                                      Array_Item(Current_Angle_Control, Slot, 0), Array_Item(Current_Torque_Rate, Slot, ""),
                                                      Array_Item(Current_Angle_Rate, Slot, ""), Current_Pset_Position_Control,
                                                      Tool_Offline_Signal(Place), Tool_ID(Place), Place)
                Tool_Parameter_Transfer_Signal(Place) = True
            Catch ex As Exception
                logger.Error("Transfer_Parameter: " & ex.Message)
            End Try
            Exit Sub
        End If

        If Ready Then
            If Not Tool_Final_Enable(Place) Then
                Try
                    Tool_Object(Place).Start_Tool_2(Tool_ID(Place), Place)
                    Tool_Final_Enable(Place) = True
                    Tool_Final_Disable(Place) = False
                    Tool_Enable_Status(Place) = 1
                Catch ex As Exception
                    logger.Error("Start_Tool_2: " & ex.Message)
                End Try
            End If
        ElseIf Not Tool_Final_Disable(Place) Then
            Try
                Tool_Object(Place).Tool_Disable(Tool_ID(Place), Place)
            Catch ex As Exception
                logger.Error("Tool_Disable: " & ex.Message)
            End Try
            Tool_Final_Enable(Place) = False
            Tool_Final_Disable(Place) = True
            Tool_Enable_Status(Place) = 0
        End If
    End Sub

    ''' <summary>
    ''' One tightening result of a tool: store it, colour its hotspot, count the batch or the NG,
    ''' and finish or abort the step when the batch or the NG limit is reached.
    ''' </summary>
    Private Sub Tool_Tightening_Result(ByVal Place As Integer, ByVal Data As Object)
        Dim Result() As Object = Tightening_Result_Row(Data)
        If Result Is Nothing OrElse Not Current_Pset_Type01_Status Then Exit Sub

        Dim Text(33) As String
        For i As Integer = 0 To 33
            Text(i) = If(Result(i) Is Nothing, "", Result(i).ToString())
        Next
        Set_Tool_Output(Place, Text)

        If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
        End If

        Dim Status As String = Text(17)
        Dim Passed As Boolean = String.Equals(Status.Trim(), "OK", StringComparison.OrdinalIgnoreCase)
        Dim Bolt_No As Integer = Current_Pset_Batch_Count + 1

        ' One value a column of Pset01_Detail_Data (docs/DATA_LAYOUT.md 3.2), each under its name.
        Create_Pset01_Detail_DataTable()
        Dim Record(Pset01_Detail_DataTable.Columns.Count - 1) As String
        For i As Integer = 0 To Record.Length - 1
            Record(i) = ""
        Next
        Dim Column As Func(Of String, Integer) = Function(Name) Pset01_Detail_DataTable.Columns(Name).Ordinal
        Record(Column("Merge_Result_ID")) = Current_Pset_Result_ID
        Record(Column("VIN_Number")) = Text(6)
        Record(Column("Tightening_Batch")) = Bolt_No.ToString()
        Record(Column("Tightening_ID")) = Text(18)
        Record(Column("Controller_Name")) = Text(2)
        Record(Column("Program_Number")) = Text(4)
        Record(Column("Tool_Serial_Number")) = Text(3)
        Record(Column("Tool_Channel_ID")) = Tool_ID(Place).ToString()
        Record(Column("Target_Angle")) = Text(11)
        Record(Column("Final_Target_Torque")) = Text(7)
        Record(Column("Tightening_Status")) = Status
        Record(Column("Torque_Status")) = Text(15)
        Record(Column("Angle_Status")) = Text(16)
        Record(Column("Final_Angle")) = Text(12)
        Record(Column("Final_Torque")) = Text(8)
        Record(Column("Tightening_Date")) = Format(Now, "yyyy-MM-dd")
        Record(Column("Tightening_Hour_Time")) = Format(Now, "HH:mm:ss")
        Store_Pset01_Data_To_DataTable(Record)
        Store_Pset01_Overview_To_DataTable(Bolt_No, If(Text(21) = "", Tool_Name(Place), Text(21)), Text(8), Text(12), Status, Text(22), Text(15), Text(16), Text(9), Text(10), Text(13), Text(14), CShort(Bolt_No))

        Current_Min_Torque_Display_SimpleLabelItem.Text = Text(10)
        Current_Max_Torque_Display_SimpleLabelItem.Text = Text(9)
        Current_Torque_Display_SimpleLabelItem.Text = Text(8)
        Current_Min_Angle_Display_SimpleLabelItem.Text = Text(14)
        Current_Max_Angle_Display_SimpleLabelItem.Text = Text(13)
        Current_Angle_Display_SimpleLabelItem.Text = Text(12)

        Dim Slot As Integer = Hotspot_Tool_Slot(Place)
        Dim Hotspot As Integer = If(Slot >= 0, Current_Hotspot_ID(Slot), 0)

        If Passed Then
            Current_Pset_Batch_Count += 1
            If Hotspot > 0 Then Hotspot_Result(Place, Hotspot, 1)
            Current_Batch_Count_Display_SimpleLabelItem.Text = Current_Pset_Batch_Count.ToString() & "/" & Current_Pset_Batch_Size.ToString()
            If Current_Pset_Batch_Count >= Current_Pset_Batch_Size Then
                Stop_Current_Tightening()
                Current_Step_Data = Status
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("Finish")
                End If
            ElseIf Slot >= 0 Then
                Advance_Tool_Hotspot(Place, Slot)
            End If
        Else
            Current_Pset_NG_Count += 1
            If Hotspot > 0 Then Hotspot_Result(Place, Hotspot, 2)
            Current_Error_Count_Display_SimpleLabelItem.Text = Current_Pset_NG_Count.ToString() & "/" & Current_Pset_NG_Size.ToString()
            If Current_Pset_NG_Size > 0 AndAlso Current_Pset_NG_Count >= Current_Pset_NG_Size Then
                Select Case Current_Pset_NG_Action
                    Case 1, 2
                        ' The NG limit disables the tool; action 2 also aborts the job.
                        Tool_Force_Disable(Place) = True
                        Stop_Tool(Place)
                        If Current_Pset_NG_Action = 2 Then Abort_Assembly(Place)
                    Case Else
                End Select
            End If
        End If
    End Sub

    ''' <summary>The 34 result values of a driver's Data event: a row of an Object(,) or an Object().</summary>
    Private Shared Function Tightening_Result_Row(ByVal Data As Object) As Object()
        Dim Row(33) As Object
        If TypeOf Data Is Object(,) Then
            Dim Table As Object(,) = DirectCast(Data, Object(,))
            For j As Integer = 0 To Math.Min(33, Table.GetLength(1) - 1)
                Row(j) = Table(0, j)
            Next
            Return Row
        End If
        If TypeOf Data Is Object() Then
            Dim Values As Object() = DirectCast(Data, Object())
            For j As Integer = 0 To Math.Min(33, Values.Length - 1)
                Row(j) = Values(j)
            Next
            Return Row
        End If
        Return Nothing
    End Function

    ''' <summary>Moves a tool to its next hotspot after an OK result. Returns False when none is left.</summary>
    Private Function Advance_Tool_Hotspot(ByVal Place As Integer, ByVal Slot As Integer) As Boolean
        Dim Hotspot_IDs() As String = Read_Master_Multi_Tool_Hotspot_ID_From_DT(Hotspot_DataTable, Current_Pset_ID, Current_Hotspot_Tool_Name_Array(Slot))
        For i As Integer = 0 To Hotspot_IDs.Length - 1
            If CInt(Val(Hotspot_IDs(i))) = Current_Hotspot_ID(Slot) AndAlso i + 1 < Hotspot_IDs.Length Then
                Current_Hotspot_ID(Slot) = CInt(Val(Hotspot_IDs(i + 1)))
                Show_Tool_Hotspot(Place, Current_Hotspot_ID(Slot))
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The hotspot step of a multi-device Pset (type 1: each tool walks its own hotspots; type 2:
    ''' the tools share one batch). Status 1 = OK, 2 = NG, 4 = skipped. Returns True when the tool
    ''' moved on to another hotspot.
    ''' </summary>
    Private Function Hotspot_Multi_Device_Operation(ByVal Place As Integer, ByVal Device_Type As Integer, ByVal Status As Integer) As Boolean
        Dim Slot As Integer = Hotspot_Tool_Slot(Place)
        If Slot < 0 Then Return False
        If Current_Hotspot_ID(Slot) > 0 Then Hotspot_Result(Place, Current_Hotspot_ID(Slot), Status)
        If Status = 2 Then Return False
        If Device_Type = 2 Then
            ' Shared batch: every tool of the Pset moves on together.
            Dim Moved As Boolean = False
            For Other As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                Dim Other_Place As Integer = Tool_Place_Of(Current_Hotspot_Tool_Name_Array(Other))
                If Other_Place >= 0 Then Moved = Advance_Tool_Hotspot(Other_Place, Other) Or Moved
            Next
            Return Moved
        End If
        Return Advance_Tool_Hotspot(Place, Slot)
    End Function

    ''' <summary>
    ''' Aborts the tightening of the tool at a place: stops and disables it and lets the Pset
    ''' finish worker end the step, which stores the bolts tightened so far (an aborted step stores
    ''' no row for a bolt never tightened, as the Job_Aborted displays say; the step is stored FAIL).
    ''' </summary>
    Private Sub Abort_Assembly(ByVal Place As Integer)
        ' The tool answers Tool_Abort_Job with Job_Aborted, whose display calls this again: once
        ' the tightening is stopped, nothing is left to do.
        If Not Current_Pset_Type01_Status Then Exit Sub
        If Tool_Object IsNot Nothing AndAlso Place < Tool_Object.Length Then
            Stop_Tool(Place)
            If Tool_Object(Place) IsNot Nothing Then
                Try
                    Tool_Object(Place).Tool_Abort_Job(Tool_ID(Place), Place)
                Catch ex As Exception
                    logger.Error("Tool_Abort_Job: " & ex.Message)
                End Try
            End If
        End If
        Stop_Current_Tightening()
        IO_Stop_Work_Signal = True

        Current_Step_Data = "NG"
        If Not Pset_Finish_BackgroundWorker.IsBusy Then
            Pset_Finish_BackgroundWorker.RunWorkerAsync("Abort")
        End If
    End Sub

#End Region

#Region "Pset finish worker"

    ''' <summary>
    ''' Stores the finished step's detail rows (Pset type 0 to 6) in the data database, or in the
    ''' backup database when that fails. The result is 1 for an abort or a finished batch (the
    ''' completed handler then ends a cycle job at once) and 0 otherwise.
    ''' </summary>
    Private Sub Pset_Finish_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Pset_Finish_BackgroundWorker.DoWork
        Dim Argument As String = If(e.Argument Is Nothing, "", e.Argument.ToString())
        Dim Stored As Boolean = False
        Try
            Select Case Current_Pset_Type
                Case 0
                    Stored = Store_Pset01_Detail_Data_To_Database(0, Pset01_Detail_DataTable) OrElse Store_Pset01_Detail_Data_To_Database(1, Pset01_Detail_DataTable)
                Case 1
                    Stored = Store_Pset02_Detail_Data_To_Database(0, Pset02_Detail_DataTable) OrElse Store_Pset02_Detail_Data_To_Database(1, Pset02_Detail_DataTable)
                Case 2
                    Stored = Store_Pset03_Detail_Data_To_Database(0, Pset03_Detail_DataTable) OrElse Store_Pset03_Detail_Data_To_Database(1, Pset03_Detail_DataTable)
                Case 3
                    Stored = Store_Pset04_Detail_Data_To_Database(0, Pset04_Detail_DataTable) OrElse Store_Pset04_Detail_Data_To_Database(1, Pset04_Detail_DataTable)
                Case 4
                    Stored = Store_Pset05_Detail_Data_To_Database(0, Pset05_Detail_DataTable) OrElse Store_Pset05_Detail_Data_To_Database(1, Pset05_Detail_DataTable)
                Case 5
                    Stored = Store_Pset06_Detail_Data_To_Database(0, Pset06_Detail_DataTable) OrElse Store_Pset06_Detail_Data_To_Database(1, Pset06_Detail_DataTable)
                Case 6
                    Stored = Store_Pset07_Detail_Data_To_Database(0, Pset07_Detail_DataTable) OrElse Store_Pset07_Detail_Data_To_Database(1, Pset07_Detail_DataTable)
            End Select
        Catch ex As Exception
            logger.Error("Pset_Finish_BackgroundWorker_DoWork: " & ex.Message)
        End Try
        If Not Stored Then logger.Error("Pset_Finish_BackgroundWorker_DoWork: step data not stored")
        Select Case Argument
            Case "Abort", "Finish"
                e.Result = 1
            Case Else
                e.Result = 0
        End Select
    End Sub

#End Region

End Class

Partial Public Class Standard_Runtime

#Region "Tool drivers"

    ''' <summary>
    ''' Starts the tool at place t: loads its driver (by its tool type), joins the driver's events
    ''' to Tool_(t+1)_*_Event and keeps it in Tool_Object(t). A sub tool shares the channel of the
    ''' main tool at Main_Tool_Index.
    ''' </summary>
    Private Sub Start_Tool_Work(ByVal t As Integer, ByVal Is_Sub_Tool As Boolean, ByVal Main_Tool_Index As Integer)
        Dim Settings() As Object = {Tool_Name(t), Tool_ID(t), Tool_Type(t), Tool_Serial(t), Tool_Communication_Parameter(t),
                                    Tool_Tightening_Mode(t), Tool_Torque_Curve_Mode(t), Tool_Enable_Mode(t), Tool_Starting_Conditions(t),
                                    Tool_Last_Tightening_ID(t), t, Is_Sub_Tool, Main_Tool_Index, Log_Path}
        Try
            Tool_Object(t) = Tool_Driver_Loader.Create_Tool_Driver(Tool_Type(t), Settings)
        Catch ex As Exception
            logger.Error("Start_Tool_Work(" & Tool_Name(t) & "): " & ex.Message)
            Tool_Object(t) = Nothing
        End Try
        If Tool_Object(t) Is Nothing Then
            logger.Error("Start_Tool_Work(" & Tool_Name(t) & "): no driver " & Tool_Driver_Loader.Tool_Driver_File(Tool_Type(t)))
            Exit Sub
        End If
        Tool_Driver_Loader.Join_Tool_Events(Tool_Object(t), Me, t)
        Tool_In_Used(t) = True
        Try
            Tool_Object(t).Start_Work()
        Catch ex As Exception
            logger.Error("Start_Tool_Work(" & Tool_Name(t) & "): " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Small types the code names"

    Private NotInheritable Class Hotspot_Colors
        Friend Shared ReadOnly HOTSPOT_BORDER_COLOR As Color = Color.Yellow
        Friend Shared ReadOnly HOTSPOT_LINE_SELCTION_COLOR As Color = Color.Orange
        Friend Shared ReadOnly HOTSPOT_FILL_COLOR As Color = Color.Transparent
        Friend Shared ReadOnly HOTSPOT_TEXT_BACK_COLOR As Color = Color.Black
    End Class

    ''' <summary>Connection states of the barcode scanner link (connect_status).</summary>
    Private NotInheritable Class ModbusHelper
        Friend Const IS_CONNECTED As Integer = 1
        Friend Const IS_CONNECT_REJECT As Integer = 2
        Friend Const IS_LOST_CONNECT As Integer = 3
        Friend Const IS_CONNECTING As Integer = 4
        Friend Const IS_CONNECT_OTHER_ERROR As Integer = 5
        Friend Const IS_CONNECT_TIMEOUT As Integer = 6
    End Class

    ''' <summary>The pool PoolingTask names: a device added to it is kept and its work started (Start_Work).</summary>
    Private NotInheritable Class Device_Pool
        Inherits List(Of Barcode_Scanner)
        Public Shadows Sub Add(ByVal Device As Barcode_Scanner)
            MyBase.Add(Device)
            Device.Start_Work()
        End Sub
    End Class

    Private Const HDevAuto As String = "HDevAuto"

    ''' <summary>A progress bar whose value is set through Position.</summary>
    Friend Class Position_ProgressBar
        Inherits ProgressBar
        Public Property Position As Integer
            Get
                Return Value
            End Get
            Set(ByVal New_Value As Integer)
                Value = Math.Max(Minimum, Math.Min(Maximum, New_Value))
            End Set
        End Property
    End Class

#End Region

End Class

''' <summary>
''' Shows the data lines of a data-output step and saves them: mode 0 to a text file the user
''' chooses, mode 1 to an Excel sheet (EPPlus). The title names the file.
''' </summary>
Public Class Export_Data
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly Data_Lines() As String
    Private ReadOnly Export_Mode As Integer
    Private ReadOnly File_Title As String
    Private ReadOnly Data_ListBox As New ListBox With {.Dock = DockStyle.Fill}
    Private WithEvents Save_SimpleButton As New DevExpress.XtraEditors.SimpleButton With {.Dock = DockStyle.Bottom, .Height = 40}

    Public Sub New(ByVal Data() As String, ByVal Mode As Integer, ByVal Title As String)
        Data_Lines = If(Data, New String() {})
        Export_Mode = Mode
        File_Title = Title
        Text = Title
        Size = New Size(640, 480)
        StartPosition = FormStartPosition.CenterParent
        Save_SimpleButton.Text = "Save"
        Data_ListBox.Items.AddRange(Data_Lines)
        Controls.Add(Data_ListBox)
        Controls.Add(Save_SimpleButton)
    End Sub

    Private Sub Save_SimpleButton_Click(sender As Object, e As EventArgs) Handles Save_SimpleButton.Click
        Using Dialog As New SaveFileDialog
            Dialog.FileName = File_Title & If(Export_Mode = 1, ".xlsx", ".txt")
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            If Export_Mode = 1 Then
                Using Package As New OfficeOpenXml.ExcelPackage()
                    Dim Sheet = Package.Workbook.Worksheets.Add(File_Title)
                    For i As Integer = 0 To Data_Lines.Length - 1
                        Dim Cells() As String = Data_Lines(i).Split(","c)
                        For j As Integer = 0 To Cells.Length - 1
                            Sheet.Cells(i + 1, j + 1).Value = Cells(j)
                        Next
                    Next
                    Package.SaveAs(New IO.FileInfo(Dialog.FileName))
                End Using
            Else
                IO.File.WriteAllLines(Dialog.FileName, Data_Lines)
            End If
        End Using
        Close()
    End Sub

End Class
