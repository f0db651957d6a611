' Holds the state of a Pset settings form and builds the form for one Pset. The constructor keeps
' private copies of the tables passed in and sets which controls can be used, based on the edit
' mode. It shows the navigation page that matches the type and fills that page's combo boxes with
' names read from chosen entries of the device table array. It also sizes Pset_Properties_Array to
' the slot count of that type. The other fields start at 0, empty strings or False, and nothing
' here changes them.
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Resources

Partial Public Class Main_Pset_Settings
    Inherits XtraForm

    ''' <summary>
    ''' The constructor sets this from its argument, and it decides both the page shown and which
    ''' selectors get filled.
    ''' </summary>
    Private Pset_Type As Integer = 0
    Private Pset_Barcode_Select As Integer = 0
    Private Pset_Device_Name As String = ""
    Private Pset_Hotspot_Count As Integer = 0
    Private Pset_Properties As String = ""
    Private Pset_Screen_Background_Image As String = ""
    Private Pset_Screen_Background_Width As Integer = 0
    Private Pset_Screen_Background_Height As Integer = 0
    Private Pset_Help_Document As String = ""
    Private Pset_Help_Video As String = ""
    Private Pset_Display_Message As String = ""
    Private Pset_Multi_Device As String = ""
    ''' <summary>
    ''' Eight slots, 0 to 7. The constructor sets only slot 2, to the type 3 barcode selector, so
    ''' the other slots stay Nothing here.
    ''' </summary>
    Private Pset_Type_Barcode_Select_ComboBoxEdit(7) As ComboBoxEdit
    Public Device_Result As Integer = 0
    Private Hotspot_Starting_Condition_Properties As String = ""
    Private Hotspot_Starting_Condition_Output_Properties As String = ""
    Private Hotspot_Socket_Tray_Properties As String = ""
    Private Hotspot_Socket_Properties As String = ""
    Private Wizard_Mode As Integer = 0
    ''' <summary>
    ''' Eight slots, 0 to 7, for the tool selectors. The constructor fills them only when the type
    ''' is 0, so for any other type every slot stays Nothing.
    ''' </summary>
    Private Tool_Selection_ComboBoxEdit(7) As ComboBoxEdit
    ''' <summary>
    ''' The base name comes from the entry assembly's file name (the executing one's when the host
    ''' has no entry assembly, as a test runner), but resources are looked up in the executing assembly.
    ''' That table is My.Resources' (TELVIRIX.resources), where some names (Warning) are images: Text_Resources.
    ''' </summary>
    Private rm As New Text_Resources(Path.GetFileNameWithoutExtension(If(Assembly.GetEntryAssembly(), Assembly.GetExecutingAssembly()).Location) & "", Assembly.GetExecutingAssembly())
    Private Pset_Displayed As Boolean = False
    Private Hotspot_Create_In_Progress As Boolean = False
    ''' <summary>
    ''' Twelve slots, 0 to 11, each Nothing until assigned.
    ''' </summary>
    Private Hotspot_Properties(11) As String
    Private Hotspot_Additional_Pset_Tool_Settings As String = ""
    Private Pset_Type03_Can_Do As Boolean = False

    ''' <summary>
    ''' Device_DataTable is indexed by position, up to 9 for type 0 and 10 for type 6. The array
    ''' must be long enough for the entries the given type reads, or an IndexOutOfRangeException
    ''' ends construction.
    ''' </summary>
    Public Sub New(Pset_ID As Integer, Pset_Name As String, Pset_Type As Integer, Pset_DataTable As DataTable, Barcode_DataTable As DataTable, Hotspot_DataTable As DataTable, Device_DataTable As DataTable(), Wizard_Mode As Integer, Pset_Edit_Mode As Integer, Socket_DataTable As DataTable)
        ' This call is required by the designer.
        InitializeComponent()
        ' The designer call just above must come first, because it creates every control this
        ' constructor touches.
        Me.Pset_ID = Pset_ID
        Me.Pset_Name = Pset_Name.Clone
        Me.Pset_Type = Pset_Type
        ' DataTable.Copy duplicates the structure and the rows, so edits made on this form do not
        ' touch the caller's tables.
        Me.Pset_DataTable = Pset_DataTable.Copy
        Me.Hotspot_DataTable = Hotspot_DataTable.Copy
        Me.Barcode_DataTable = Barcode_DataTable.Copy
        Me.Socket_DataTable = Socket_DataTable.Copy

        ' Mode 0 enables its list of controls and mode 1 disables its list. The two lists name
        ' partly different controls, and any other mode value leaves every control as the designer
        ' set it.
        Select Case Pset_Edit_Mode
            Case 0
                Pset_Type01_Name_TextEdit.Enabled = True
                Create_Pset_ComboBoxEdit.Enabled = True
                Cancel_SimpleButton.Enabled = True
                Apply_SimpleButton.Enabled = True
                Pset_from_DB_ComboBoxEdit.Enabled = True
                Enable_SimpleButton.Enabled = True
                Disable_SimpleButton.Enabled = True
            Case 1
                Pset_Name_TextEdit.Enabled = False
                Create_Pset_ComboBoxEdit.Enabled = False
                Cancel_SimpleButton.Enabled = False
                Apply_SimpleButton.Enabled = False
                Pset_Type05_Name_TextEdit.Enabled = False
                Pset_Type06_Name_TextEdit.Enabled = False
                Disable_SimpleButton.Enabled = False
        End Select

        ' VB array sizes are given as an upper bound, so Length - 1 yields Length slots. For 3
        ' tables this is New DataTable(2) {} with slots 0 to 2. An empty array gives bound -1,
        ' which is an empty array, and the loop then does not run.
        Me.Device_DataTable = New DataTable(Device_DataTable.Length - 1) {}
        For Device_Index As Integer = 0 To Device_DataTable.Length - 1
            Me.Device_DataTable(Device_Index) = Device_DataTable(Device_Index).Copy
        Next Device_Index

        Me.Wizard_Mode = Wizard_Mode

        ' The page index follows the type one to one: type 0 shows page 0 and type 6 shows page 6.
        Pset_NavigationFrame.SelectedPageIndex = Pset_Type
        Me.Text = "" & Pset_ID.ToString & "" & Pset_Name & "" & rm.GetString("")

        Pset_Type_Barcode_Select_ComboBoxEdit(2) = Pset_Type03_Barcode_Select_ComboBoxEdit

        ' Each type reads its own device entries. Type 0 uses 0, 5 and 9 plus the socket table,
        ' type 2 uses 1 and 7, type 3 uses 4, types 4 and 5 both use 3, and type 6 uses 10. Any
        ' other type fills no list and leaves Pset_Properties_Array unsized here.
        Select Case Pset_Type
            Case 0
                Tool_Selection_ComboBoxEdit(0) = Tool_Selection_1_ComboBoxEdit
                Tool_Selection_ComboBoxEdit(1) = Tool_Selection_2_ComboBoxEdit
                Tool_Selection_ComboBoxEdit(2) = Tool_Selection_3_ComboBoxEdit
                Tool_Selection_ComboBoxEdit(3) = Tool_Selection_4_ComboBoxEdit
                Tool_Selection_ComboBoxEdit(4) = Tool_Selection_5_ComboBoxEdit
                Tool_Selection_ComboBoxEdit(5) = Tool_Selection_6_ComboBoxEdit
                Tool_Selection_ComboBoxEdit(6) = Tool_Selection_7_ComboBoxEdit
                Tool_Selection_ComboBoxEdit(7) = Tool_Selection_8_ComboBoxEdit

                ' The device type list is cleared first, so it ends with exactly the names from
                ' entry 0. The eight tool selectors get the same names in the same order.
                Pset_Type01_Device_Type_ComboBoxEdit.Properties.Items.Clear()
                Dim Device00_Array() As String = Read_Device_Name(Device_DataTable(0))
                For Device00_Index As Integer = 0 To Device00_Array.Length - 1
                    Tool_Selection_1_ComboBoxEdit.Properties.Items.Add(Device00_Array(Device00_Index))
                    Tool_Selection_2_ComboBoxEdit.Properties.Items.Add(Device00_Array(Device00_Index))
                    Tool_Selection_3_ComboBoxEdit.Properties.Items.Add(Device00_Array(Device00_Index))
                    Tool_Selection_4_ComboBoxEdit.Properties.Items.Add(Device00_Array(Device00_Index))
                    Tool_Selection_5_ComboBoxEdit.Properties.Items.Add(Device00_Array(Device00_Index))
                    Tool_Selection_6_ComboBoxEdit.Properties.Items.Add(Device00_Array(Device00_Index))
                    Tool_Selection_7_ComboBoxEdit.Properties.Items.Add(Device00_Array(Device00_Index))
                    Tool_Selection_8_ComboBoxEdit.Properties.Items.Add(Device00_Array(Device00_Index))
                    Pset_Type01_Device_Type_ComboBoxEdit.Properties.Items.Add(Device00_Array(Device00_Index))
                Next Device00_Index

                Pset_Type01_Device_Select_ComboBoxEdit.Properties.Items.Clear()
                Dim Device05_Array() As String = Read_Device_Name(Device_DataTable(5))
                For Device05_Index As Integer = 0 To Device05_Array.Length - 1
                    Pset_Type01_Device_Select_ComboBoxEdit.Properties.Items.Add(Device05_Array(Device05_Index))
                Next Device05_Index

                ASD_Module_Selection_ComboBoxEdit.Properties.Items.Clear()
                Dim Module_Array() As String = Read_Device_Name(Device_DataTable(9))
                For Module_Index As Integer = 0 To Module_Array.Length - 1
                    ASD_Module_Selection_ComboBoxEdit.Properties.Items.Add(Module_Array(Module_Index))
                Next Module_Index

                ' The socket names come from the socket table argument rather than the device
                ' array.
                Pset_Type01_Socket_Select_ComboBoxEdit.Properties.Items.Clear()
                Dim Socket_Name_Array() As String = Read_Socket_Name(Socket_DataTable)
                For Socket_Name_Index As Integer = 0 To Socket_Name_Array.Length - 1
                    Pset_Type01_Socket_Select_ComboBoxEdit.Properties.Items.Add(Socket_Name_Array(Socket_Name_Index))
                Next Socket_Name_Index

                ' ReDim takes an upper bound, so 6 gives seven slots, 0 to 6, all Nothing, and
                ' drops any earlier contents.
                ReDim Pset_Properties_Array(6)
            ' Type 1 fills no selectors; its two slots start as the page shows them (what the Leave
            ' handlers store), so a Pset confirmed untouched stores "-1,00:00:00", which this page
            ' and the runtime read back.
            Case 1
                Pset_Properties_Array = {Pset_Type02_Confirm_Type_ComboBoxEdit.SelectedIndex.ToString, Pset_Type02_Delay_TimeSpanEdit.EditValue.ToString}
            Case 2
                Pset_Type03_Device_Type_ComboBoxEdit.Properties.Items.Clear()
                Dim Device01_Array() As String = Read_Device_Name(Device_DataTable(1))
                Dim Device07_Array() As String = Read_Device_Name(Device_DataTable(7))
                For Device01_Index As Integer = 0 To Device01_Array.Length - 1
                    Pset_Type03_Device_Type_ComboBoxEdit.Properties.Items.Add(Device01_Array(Device01_Index))
                Next Device01_Index
                For Device07_Index As Integer = 0 To Device07_Array.Length - 1
                    ' Empty names from entry 7 are skipped while every name from entry 1 is added.
                    ' The list therefore holds entry 1's names followed by the non-empty names of
                    ' entry 7.
                    If Device07_Array(Device07_Index) <> "" Then
                        Pset_Type03_Device_Type_ComboBoxEdit.Properties.Items.Add(Device07_Array(Device07_Index))
                    End If
                Next Device07_Index
                ' Four slots, 0 to 3.
                ReDim Pset_Properties_Array(3)
            Case 3
                Pset_Type04_Device_Type_ComboBoxEdit.Properties.Items.Clear()
                Dim Device04_Array() As String = Read_Device_Name(Device_DataTable(4))
                For Device04_Index As Integer = 0 To Device04_Array.Length - 1
                    Pset_Type04_Device_Type_ComboBoxEdit.Properties.Items.Add(Device04_Array(Device04_Index))
                Next Device04_Index
                ' A single slot, index 0.
                ReDim Pset_Properties_Array(0)
            Case 4
                Pset_Type05_Device_Type_ComboBoxEdit.Properties.Items.Clear()
                Dim Device03_Array() As String = Read_Device_Name(Device_DataTable(3))
                For Device03_Index As Integer = 0 To Device03_Array.Length - 1
                    Pset_Type05_Device_Type_ComboBoxEdit.Properties.Items.Add(Device03_Array(Device03_Index))
                Next Device03_Index
                ' Types 4 and 5 read the same entry 3 names but fill the lists on their own pages,
                ' and each gets two slots, 0 and 1.
                ReDim Pset_Properties_Array(1)
            Case 5
                Pset_Type06_Device_Type_ComboBoxEdit.Properties.Items.Clear()
                Dim Device03_Array() As String = Read_Device_Name(Device_DataTable(3))
                For Device03_Index As Integer = 0 To Device03_Array.Length - 1
                    Pset_Type06_Device_Type_ComboBoxEdit.Properties.Items.Add(Device03_Array(Device03_Index))
                Next Device03_Index
                ReDim Pset_Properties_Array(1)
            Case 6
                Pset_Type07_Device_Type_ComboBoxEdit.Properties.Items.Clear()
                Dim Device10_Array() As String = Read_Device_Name(Device_DataTable(10))
                For Device10_Index As Integer = 0 To Device10_Array.Length - 1
                    Pset_Type07_Device_Type_ComboBoxEdit.Properties.Items.Add(Device10_Array(Device10_Index))
                Next Device10_Index
                ' Eight slots, 0 to 7, the most of any type.
                ReDim Pset_Properties_Array(7)
        End Select
    End Sub

End Class
