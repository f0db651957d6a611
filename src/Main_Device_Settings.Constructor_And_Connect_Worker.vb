' Main_Device_Settings' constructor, the separator and name-column helpers that the transfer
' routines filter and join with, and the tool connection test's DoWork with the stop on close.
Imports System.ComponentModel
Imports System.Reflection

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Names and constants"

    ''' <summary>
    ''' Joins the parts of a stored parameter string; the Display_* routines split the same
    ''' strings on ",".
    ''' </summary>
    Private Const Configuration_Seperate_String As String = ","

    ''' <summary>The name column of every device table (Select filters are built on it).</summary>
    Private Const Name_Text As String = "Name"

    ''' <summary>
    ''' The name column of a device table as a filter term: its first column, Tool_Name for tools
    ''' and barcode scanners, Name for the other types (docs/DATA_LAYOUT.md §2.4).
    ''' </summary>
    Private Shared Function Name_Column(ByVal table As DataTable) As String
        Return "[" & table.Columns(0).ColumnName & "]"
    End Function

    ''' <summary>The tool types offered by Tool_Type_ComboBoxEdit: the driver names handed in.</summary>
    Private Tool_Driver_Name() As String

    ''' <summary>The device this form edits; its "_Undefined" and "_Head" forms mark missing values.</summary>
    Private ReadOnly Property Master_Device_Name As String
        Get
            Return Device_Name
        End Get
    End Property

    ''' <summary>Column name and read-failed marker as Read_Device_Data_From_DT gives them.</summary>
    Private NotInheritable Class String_Manager
        Public Const Name As String = "Name"
        ''' <summary>What Read_Device_Data_From_DT returns in place of a row it did not find.</summary>
        Public Const String_Read_failed As String = "Select"
    End Class

    ''' <summary>The value of a combo box or check box editor as text ("" when nothing is set).</summary>
    Private Function Get_ComboBox_CheckBox_Str_Value(Editor As Object) As String
        If TypeOf Editor Is DevExpress.XtraEditors.CheckEdit Then
            Return CType(Editor, DevExpress.XtraEditors.CheckEdit).Checked.ToString()
        End If
        If TypeOf Editor Is DevExpress.XtraEditors.ComboBoxEdit Then
            Dim Value As Object = CType(Editor, DevExpress.XtraEditors.ComboBoxEdit).EditValue
            If Value Is Nothing OrElse IsDBNull(Value) Then Return CType(Editor, DevExpress.XtraEditors.ComboBoxEdit).Text
            Return Value.ToString()
        End If
        If TypeOf Editor Is Control Then Return CType(Editor, Control).Text
        Return ""
    End Function

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Opens the editor of one device: ID, Name and Type pick the row and the page (0 tool ...
    ''' 11 audio); Device_DataTable is the table of that type, edited in memory and read back by
    ''' the caller when Device_Result is 1; Socket_DataTable is handed only with a tool.
    ''' </summary>
    Public Sub New(ByVal ID As Integer, ByVal Name As String, ByVal Type As Integer, ByVal Device_DataTable As DataTable,
                   ByVal IO_Box_DataTable As DataTable, ByVal Tool_Driver_Name() As String, ByVal Socket_DataTable As DataTable)

        rm = New System.Resources.ResourceManager(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".Resources", System.Reflection.Assembly.GetExecutingAssembly())

        ' This call is required by the designer.
        InitializeComponent()

        UID = ID
        Device_Name = Name
        Device_Type = Type
        Me.Device_DataTable = Device_DataTable
        Me.IO_Box_DataTable = If(IO_Box_DataTable, New DataTable)
        Me.Socket_DataTable = Socket_DataTable
        Me.Tool_Driver_Name = If(Tool_Driver_Name, New String() {})

        ' The arrays the Leave handlers write into by index.
        Serial_Input_Temp = New String(1) {"", ""}
        Barcode_Scanner_Properties_Array = New String(1) {"0", "0"}
        Card_Reader_Properties_Array = New String(1) {"", ""}
        Tower_Light_Properties_Array = New String(1) {"", "0"}
        Position_Module_Communication_Parameter = New String(10) {}
        Tool_Communication_Parameter = New String(4) {}

        ' A tool's stored parameters, split as the DoWork joins them, so fields left untouched
        ' are saved as they were.
        If Type = TELVIRIX.Device_Type.Tool AndAlso Device_DataTable IsNot Nothing Then
            Dim Tool_Row As String() = Read_Device_Data_From_DT(Device_DataTable, Name)
            If Tool_Row.Length > 4 AndAlso Tool_Row(4) <> "" Then
                Dim Parts As String() = Tool_Row(4).Split(New String() {Configuration_Seperate_String}, StringSplitOptions.None)
                Tool_Communication_Parameter = New String(Math.Max(4, Parts.Length - 1)) {}
                Array.Copy(Parts, Tool_Communication_Parameter, Parts.Length)
            End If
        End If

        ' A scanner's stored values, for the same reason (Display_Barcode_Scanner_Data loads none
        ' for type 0): Name, Type, Port, BaudRate, Parity, DataBits, StopBits, NewLine,
        ' Ethernet_IP, Ethernet_Port, Properties.
        If Type = TELVIRIX.Device_Type.Barcode_Scanner AndAlso Device_DataTable IsNot Nothing Then
            Dim Scanner_Row As String() = Read_Device_Data_From_DT(Device_DataTable, Name)
            If Scanner_Row.Length >= 11 Then
                Barcode_Scanner_PortName = Scanner_Row(2)
                Barcode_Scanner_BaudRate = Scanner_Row(3)
                Barcode_Scanner_Parity = Scanner_Row(4)
                Barcode_Scanner_DataBits = Scanner_Row(5)
                Barcode_Scanner_StopBits = Scanner_Row(6)
                Barcode_Scanner_IP = Scanner_Row(8)
                Barcode_Scanner_Port = Scanner_Row(9)
                Dim Read_Line As String() = Scanner_Row(7).Split(New String() {Configuration_Seperate_String}, StringSplitOptions.None)
                If Read_Line.Length = 2 Then Serial_Input_Temp = Read_Line
                Dim Read_Window As String() = Scanner_Row(10).Split(New String() {Configuration_Seperate_String}, StringSplitOptions.None)
                If Read_Window.Length = 2 Then Barcode_Scanner_Properties_Array = Read_Window
            End If
        End If

        Tool_Type_ComboBoxEdit.Properties.Items.Clear()
        For Each Driver As String In Me.Tool_Driver_Name
            Tool_Type_ComboBoxEdit.Properties.Items.Add(Driver)
        Next
        Tool_Inpos_Module_ComboBoxEdit.Properties.Items.AddRange(Read_IO_Box_Data_From_DT(Me.IO_Box_DataTable))

        ' The page of this device type; the name is the title.
        Device_Settings_NavigationFrame.SelectedPageIndex = Type
        Me.Text = Name

    End Sub

#End Region

#Region "Tool connection test"

    ''' <summary>
    ''' Loads the tool driver named by the tool type (the argument) through the same loading as
    ''' the runtimes (Tool_Driver_Loader), joins its Connected, Disconnected, Closed and
    ''' Supplier_Code_Error events to this form and starts it; Tool_Object stays Nothing when no
    ''' driver could be created, which RunWorkerCompleted reports.
    ''' </summary>
    Private Sub Tool_Connect_BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles Tool_Connect_BackgroundWorker.DoWork
        Stop_Tool_Object()

        Dim Driver_Name As String = CStr(GetWorkArgument(e))
        If String.IsNullOrEmpty(Driver_Name) Then Exit Sub

        Dim Parameter As String = ""
        If Tool_Communication_Parameter IsNot Nothing Then
            Parameter = String.Join(Configuration_Seperate_String, Tool_Communication_Parameter.Where(Function(p) p <> "").ToArray())
        End If
        Dim Settings() As Object = {Device_Name, Tool_ID, Driver_Name, Tool_Serial, Parameter, Tool_Tightening_Mode, Tool_Torque_Curve_Mode,
                                    Tool_Enable_Mode, Tool_Starting_Conditions, Tool_Last_Tightening_ID, 0, False, 0,
                                    INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Application.StartupPath & "\Data.ini")}
        Dim Driver As Object
        Try
            Driver = Tool_Driver_Loader.Create_Tool_Driver(Driver_Name, Settings)
        Catch ex As Exception
            Driver = Nothing
        End Try
        If Driver Is Nothing Then Exit Sub

        Dim Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        For Each Kind As String In {"Connected", "Disconnected", "Closed", "Supplier_Code_Error"}
            Dim Event_Info As EventInfo = Driver.GetType().GetEvent(Kind, Flags)
            Dim Handler As MethodInfo = GetType(Main_Device_Settings).GetMethod("Tool_" & Kind & "_Event", Flags)
            If Event_Info Is Nothing OrElse Handler Is Nothing Then Continue For
            AddEventInfoHandler(Event_Info, Driver, [Delegate].CreateDelegate(Event_Info.EventHandlerType, Me, Handler))
        Next

        Tool_Object = Driver
        Try
            Tool_Object.Start_Work()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Stops a tool started by an earlier test, if any.</summary>
    Private Sub Stop_Tool_Object()
        If Tool_Object Is Nothing Then Exit Sub
        ' Cleared first, so the displays of a Disconnected raised by the stop show no message.
        Dim Old_Tool As Object = Tool_Object
        Tool_Object = Nothing
        Try
            Old_Tool.Stop_Work()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Main_Device_Settings_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Stop_Tool_Object()
    End Sub

#End Region

End Class
