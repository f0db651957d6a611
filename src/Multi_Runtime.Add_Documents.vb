Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceProcess
Imports DevExpress.Pdf
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Deployment.Application
Imports System.Drawing.Printing
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraRichEdit
Imports HslCommunication
Imports TELVIRIX_Logger
Imports DevExpress.XtraWizard
Imports System.Reflection

Imports DevExpress.XtraGrid
Imports DevExpress.XtraTreeList

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Adds a task's order panel to the dashboard, wires its events to that task's handlers and
    ''' records which slot it occupies in Windows_Task_ID. Returns False when the dashboard already
    ''' holds four documents.
    ''' </summary>
    Private Function AddDocuments(ByVal Task_ID As Integer, ByVal Caption As String, ByVal User_Name As String, ByVal User_Role As String, ByVal Job_ID As Integer, ByVal Job_Code As String, ByVal Job_Extra_Code() As String) As Boolean
        ' Addable holds the result. It becomes True only after the cap check passes and the slot
        ' search has run; the full branch leaves it False, and Case 0 returns it False early.
        Dim Addable As Boolean = False
        ' Declared as Widget.Document because the slot search sets ColumnIndex and RowIndex, which
        ' place the panel in the widget view's grid. On the full branch it is never assigned.
        Dim Document As Widget.Document
        ' The cap of four matches the two-by-two grid. At four documents nothing is added, a
        ' warning is shown and False is returned.
        If WidgetView.Documents.Count < 4 Then
            ' The caption joins the task ID and the caption with a dash. For example, Task_ID 2
            ' with caption "Line A" gives "2-Line A".
            ' New DataTable(3) {} has an upper bound of 3, so it holds four tables at indexes 0 to
            ' 3. Order_Overview receives them by position, so the order Pset, Hotspot, Job, Step
            ' must stay as it is.
            Dim Order_DataTable() As DataTable = New DataTable(3) {}
            ' Copy gives each panel its own structure and rows. Edits made by one task's panel do
            ' not reach the shared tables or the other panels.
            Order_DataTable(0) = Pset_DataTable.Copy
            ' The copies are taken at the moment of this call, so a panel keeps the pset, hotspot,
            ' job and step rows as they stood then. Later changes to the shared tables do not
            ' reach an open panel.
            Order_DataTable(1) = Hotspot_DataTable.Copy
            ' Job_DataTable goes to index 2. Order_Overview reads by position, so swapping two of
            ' these lines still compiles but hands the panel the wrong table in each position.
            Order_DataTable(2) = Job_DataTable.Copy
            ' Step_DataTable fills index 3, the highest index the four-entry array allows.
            Order_DataTable(3) = Step_DataTable.Copy
            ' An upper bound of 4 gives five tables, passed by position: Tool, Barcode_Scanner,
            ' Card_Reader, IO_Box, Audio.
            Dim Device_DataTable() As DataTable = New DataTable(4) {}
            ' Tool_DataTable takes index 0, the first device table. As with the order tables, each
            ' panel keeps the device rows as they stood when it was added.
            Device_DataTable(0) = Tool_DataTable.Copy
            Device_DataTable(1) = Barcode_Scanner_DataTable.Copy
            Device_DataTable(2) = Card_Reader_DataTable.Copy
            Device_DataTable(3) = IO_Box_DataTable.Copy
            ' Audio_DataTable fills index 4, the last of the five entries. Any index left unfilled
            ' would reach Order_Overview as Nothing in that position.
            Device_DataTable(4) = Audio_DataTable.Copy
            ' Job_ID is passed as text. The form's own icon is handed over as a bitmap.
            Document = TryCast(WidgetView.AddDocument(New Order_Overview(Order_DataTable, Device_DataTable, User_DataTable, Task_ID, Station_Order_Mode, User_Name, User_Role, Job_ID.ToString, Job_Code, Job_Extra_Code, Station_Name, Station_Login_Device, Me.Icon.ToBitmap), Task_ID.ToString & "-" & Caption), Widget.Document)
            ' Tag carries the task ID. The slot search below reads it back with CInt, so it must
            ' stay an Integer.
            Document.Tag = Task_ID
            ' AllowClose True lets the user close this panel from its header. The setting is made
            ' per document, so each panel added here can be closed on its own.
            Document.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.True
            ' Fresh image options and a fresh appearance are built on every call, so each panel's
            ' header button has its own objects and changing one panel's button does not change
            ' the others.
            Dim Button_Image_Options As New CustomHeaderButtonImageOptions()
            Dim Button_Appearance As New DevExpress.Utils.SerializableAppearanceObject()
            ' The drag-dots SVG from the project resources is drawn on the header button at the 15
            ' by 15 pixel size set on the next line.
            Button_Image_Options.SvgImage = My.Resources.DragGrayDots
            Button_Image_Options.SvgImageSize = New Size(15, 15)
            ' Nine-point regular Microsoft Sans Serif, measured in points with character set 0,
            ' for the button text that names the user.
            Button_Appearance.Font = New Font("Microsoft Sans Serif", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Button_Appearance.ForeColor = Color.Red
            ' The Use flags must be set, or the font and fore color in this appearance are not
            ' applied to the button.
            Button_Appearance.Options.UseFont = True
            Button_Appearance.Options.UseForeColor = True
            ' The button text joins User_Name with a fixed label, so each panel's stop button
            ' shows which user it belongs to.
            Document.CustomHeaderButtons.AddRange(New DevExpress.XtraBars.Docking2010.IButton() {
            New CustomHeaderButton(User_Name & "-自動回船停止", True, Button_Image_Options, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Button_Appearance, Nothing, -1)})
            ' Task_ID selects which set of Task_n handlers is attached. An ID outside 1 to 4 gets
            ' no handlers but still goes through the slot search below.
            Select Case Task_ID
                ' Case 1 wires panel 1. Fourteen events are looked up by name, and each lookup is
                ' followed by one AddEventHandler call on this panel.
                Case 1
                    ' CType is used rather than TryCast, so if Document.Control were not an
                    ' Order_Overview the cast would throw here instead of leaving Order as
                    ' Nothing.
                    Dim Order As Order_Overview = CType(Document.Control, Order_Overview)
                    ' Events are looked up by name, including non-public ones, so renaming an
                    ' event in Order_Overview compiles cleanly and fails only at run time.
                    ' GetEvent returns Nothing for an unknown name, and the next AddEventHandler
                    ' call then throws. Each handler must fit the EventHandler signature, or
                    ' AddEventHandler throws an ArgumentException.
                    Dim Ready_Info As EventInfo = Order.GetType.GetEvent("Task_Ready_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    ' Handlers are attached only after the panel has been constructed and added to
                    ' the view, so any event it raises before this point reaches no handler here.
                    Ready_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_Ready_Event))
                    Dim Finish_Info As EventInfo = Order.GetType.GetEvent("Task_Finish_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    ' Task_Finish_Event goes to this task's own finish handler. All four cases
                    ' wire the same fourteen event names and differ only in which handlers they
                    ' attach.
                    Finish_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_Finish_Event))
                    Dim DataTable_Upload_Info As EventInfo = Order.GetType.GetEvent("Task_DataTable_Upload", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    ' Each panel gets its own task-numbered upload handler, so the handler that
                    ' runs already tells which task's table is being uploaded.
                    DataTable_Upload_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_DataTable_Upload_Event))
                    Dim Tool_Start_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Start_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Start_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_Tool_Start_Used_Event))
                    Dim Tool_Standby_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Standby_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Standby_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_Tool_Standby_Used_Event))
                    Dim Tool_Stop_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Stop_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Stop_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_Tool_Stop_Used_Event))
                    Dim Tool_Enable_Send_Info As EventInfo = Order.GetType.GetEvent("Tool_Enable_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Enable_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Enable_Send_Event))
                    Dim Tool_Parameter_Transfer_Info As EventInfo = Order.GetType.GetEvent("Tool_Parameter_Transfer", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    ' Tool_Parameter_Transfer is wired to Task_2_Tool_Parameter_Transfer_Event in
                    ' all four cases. That one handler serves every panel, so a change to it
                    ' affects all of them.
                    Tool_Parameter_Transfer_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Tool_Parameter_Transfer_Event))
                    Dim Tool_Flash_Send_Info As EventInfo = Order.GetType.GetEvent("Tool_Flash_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Flash_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_Tool_Flash_Send_Event))
                    Dim Tool_Abort_Job_Info As EventInfo = Order.GetType.GetEvent("Tool_Abort_Job", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Abort_Job_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_Tool_Abort_Job_Event))
                    Dim Tool_Finish_Job_Info As EventInfo = Order.GetType.GetEvent("Tool_Finish_Job", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Finish_Job_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_Tool_Finish_Job_Event))
                    Dim IO_Box_Output_Send_Info As EventInfo = Order.GetType.GetEvent("IO_Box_Output_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    IO_Box_Output_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_IO_Box_Output_Send_Event))
                    Dim Tower_Light_Output_Send_Info As EventInfo = Order.GetType.GetEvent("Tower_Light_Output_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tower_Light_Output_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_Tower_Light_Output_Send_Event))
                    Dim Audio_Act_Info As EventInfo = Order.GetType.GetEvent("Audio_Act_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    ' Audio_Act_Event is the last of the fourteen subscriptions for panel 1. Every
                    ' call builds a fresh Order_Overview, so these subscriptions never stack onto
                    ' an earlier panel.
                    Audio_Act_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_1_Audio_Act_Event))
                ' Case 2 repeats the same fourteen lookups for panel 2. An event renamed in
                ' Order_Overview must be renamed in all four cases, or the lookup for that case
                ' returns Nothing.
                Case 2
                    ' Same cast as in Case 1. Order refers to the panel just added, not to any
                    ' earlier one.
                    Dim Order As Order_Overview = CType(Document.Control, Order_Overview)
                    Dim Ready_Info As EventInfo = Order.GetType.GetEvent("Task_Ready_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Ready_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Ready_Event))
                    Dim Finish_Info As EventInfo = Order.GetType.GetEvent("Task_Finish_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Finish_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Finish_Event))
                    Dim DataTable_Upload_Info As EventInfo = Order.GetType.GetEvent("Task_DataTable_Upload", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    DataTable_Upload_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_DataTable_Upload_Event))
                    Dim Tool_Start_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Start_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Start_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Tool_Start_Used_Event))
                    Dim Tool_Standby_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Standby_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Standby_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Tool_Standby_Used_Event))
                    Dim Tool_Stop_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Stop_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Stop_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Tool_Stop_Used_Event))
                    Dim Tool_Enable_Send_Info As EventInfo = Order.GetType.GetEvent("Tool_Enable_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Enable_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Enable_Send_Event))
                    Dim Tool_Parameter_Transfer_Info As EventInfo = Order.GetType.GetEvent("Tool_Parameter_Transfer", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    ' The same shared parameter transfer handler as in Case 1.
                    Tool_Parameter_Transfer_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Tool_Parameter_Transfer_Event))
                    Dim Tool_Flash_Send_Info As EventInfo = Order.GetType.GetEvent("Tool_Flash_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Flash_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Flash_Send_Event))
                    Dim Tool_Abort_Job_Info As EventInfo = Order.GetType.GetEvent("Tool_Abort_Job", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Abort_Job_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Tool_Abort_Job_Event))
                    Dim Tool_Finish_Job_Info As EventInfo = Order.GetType.GetEvent("Tool_Finish_Job", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Finish_Job_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Tool_Finish_Job_Event))
                    Dim IO_Box_Output_Send_Info As EventInfo = Order.GetType.GetEvent("IO_Box_Output_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    IO_Box_Output_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_IO_Box_Output_Send_Event))
                    Dim Tower_Light_Output_Send_Info As EventInfo = Order.GetType.GetEvent("Tower_Light_Output_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tower_Light_Output_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Tower_Light_Output_Send_Event))
                    Dim Audio_Act_Info As EventInfo = Order.GetType.GetEvent("Audio_Act_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Audio_Act_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Audio_Act_Event))
                ' Case 3 attaches handlers for panel 3, following the same pattern and order as
                ' Case 1.
                Case 3
                    ' Order is declared again in each case because each Case block has its own
                    ' scope.
                    Dim Order As Order_Overview = CType(Document.Control, Order_Overview)
                    Dim Ready_Info As EventInfo = Order.GetType.GetEvent("Task_Ready_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Ready_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_Ready_Event))
                    Dim Finish_Info As EventInfo = Order.GetType.GetEvent("Task_Finish_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Finish_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_Finish_Event))
                    Dim DataTable_Upload_Info As EventInfo = Order.GetType.GetEvent("Task_DataTable_Upload", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    DataTable_Upload_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_DataTable_Upload_Event))
                    Dim Tool_Start_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Start_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Start_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_Tool_Start_Used_Event))
                    Dim Tool_Standby_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Standby_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Standby_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_Tool_Standby_Used_Event))
                    Dim Tool_Stop_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Stop_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Stop_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_Tool_Stop_Used_Event))
                    Dim Tool_Enable_Send_Info As EventInfo = Order.GetType.GetEvent("Tool_Enable_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Enable_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_Tool_Enable_Send_Event))
                    Dim Tool_Parameter_Transfer_Info As EventInfo = Order.GetType.GetEvent("Tool_Parameter_Transfer", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    ' The same shared parameter transfer handler again.
                    Tool_Parameter_Transfer_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Tool_Parameter_Transfer_Event))
                    Dim Tool_Flash_Send_Info As EventInfo = Order.GetType.GetEvent("Tool_Flash_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Flash_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Flash_Send_Event))
                    Dim Tool_Abort_Job_Info As EventInfo = Order.GetType.GetEvent("Tool_Abort_Job", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Abort_Job_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_Tool_Abort_Job_Event))
                    Dim Tool_Finish_Job_Info As EventInfo = Order.GetType.GetEvent("Tool_Finish_Job", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Finish_Job_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_Tool_Finish_Job_Event))
                    Dim IO_Box_Output_Send_Info As EventInfo = Order.GetType.GetEvent("IO_Box_Output_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    IO_Box_Output_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_IO_Box_Output_Send_Event))
                    Dim Tower_Light_Output_Send_Info As EventInfo = Order.GetType.GetEvent("Tower_Light_Output_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tower_Light_Output_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_Tower_Light_Output_Send_Event))
                    Dim Audio_Act_Info As EventInfo = Order.GetType.GetEvent("Audio_Act_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Audio_Act_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_3_Audio_Act_Event))
                ' Case 4 attaches handlers for panel 4. It is the highest Task_ID that receives
                ' any handlers.
                Case 4
                    Dim Order As Order_Overview = CType(Document.Control, Order_Overview)
                    Dim Ready_Info As EventInfo = Order.GetType.GetEvent("Task_Ready_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Ready_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Ready_Event))
                    Dim Finish_Info As EventInfo = Order.GetType.GetEvent("Task_Finish_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Finish_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Finish_Event))
                    Dim DataTable_Upload_Info As EventInfo = Order.GetType.GetEvent("Task_DataTable_Upload", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    DataTable_Upload_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_DataTable_Upload_Event))
                    Dim Tool_Start_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Start_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Start_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Start_Used_Event))
                    Dim Tool_Standby_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Standby_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Standby_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Standby_Used_Event))
                    Dim Tool_Stop_Used_Info As EventInfo = Order.GetType.GetEvent("Tool_Stop_Used", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Stop_Used_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Stop_Used_Event))
                    Dim Tool_Enable_Send_Info As EventInfo = Order.GetType.GetEvent("Tool_Enable_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Enable_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Enable_Send_Event))
                    Dim Tool_Parameter_Transfer_Info As EventInfo = Order.GetType.GetEvent("Tool_Parameter_Transfer", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    ' The same shared parameter transfer handler as in the other three cases.
                    Tool_Parameter_Transfer_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_2_Tool_Parameter_Transfer_Event))
                    Dim Tool_Flash_Send_Info As EventInfo = Order.GetType.GetEvent("Tool_Flash_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Flash_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Flash_Send_Event))
                    Dim Tool_Abort_Job_Info As EventInfo = Order.GetType.GetEvent("Tool_Abort_Job", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Abort_Job_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Abort_Job_Event))
                    Dim Tool_Finish_Job_Info As EventInfo = Order.GetType.GetEvent("Tool_Finish_Job", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tool_Finish_Job_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tool_Finish_Job_Event))
                    Dim IO_Box_Output_Send_Info As EventInfo = Order.GetType.GetEvent("IO_Box_Output_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    IO_Box_Output_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_IO_Box_Output_Send_Event))
                    Dim Tower_Light_Output_Send_Info As EventInfo = Order.GetType.GetEvent("Tower_Light_Output_Send", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Tower_Light_Output_Send_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Tower_Light_Output_Send_Event))
                    Dim Audio_Act_Info As EventInfo = Order.GetType.GetEvent("Audio_Act_Event", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    ' After this last subscription the panel is fully wired, and its placement in
                    ' the grid follows.
                    Audio_Act_Info.AddEventHandler(Order, New EventHandler(AddressOf Task_4_Audio_Act_Event))
            End Select
            ' The count read here already includes the documents added above. The same slot search
            ' runs for counts 1 to 4, and a count above 4 matches no case.
            Select Case WidgetView.Documents.Count
                ' Case 0 returns False at once with no message and skips the Addable = True step
                ' below. Because the count is read after the add, this case is reached only if the
                ' view holds no documents at this point.
                Case 0
                    Addable = False
                    Return Addable
                ' Windows_Task_ID is form state shared across calls. It must hold at least four
                ' entries, since indexes 0 to 3 are read, and it tells later calls which slots are
                ' already taken.
                Case 1
                    ' The first free slot in order 0 to 3 wins. Slot index maps to the grid as
                    ' column = index Mod 2 and row = index \ 2. For example, index 2 gives column
                    ' 0, row 1, which is the bottom-left cell.
                    For Count As Integer = 0 To 3
                        ' A value of 0 marks a free slot. A panel whose Task_ID is 0 would leave
                        ' its slot looking free, so it could be handed out again.
                        If Windows_Task_ID(Count) = 0 Then
                            ' The four inner cases match the loop bounds 0 to 3 one to one, so
                            ' every index that is found free gets a grid cell.
                            Select Case Count
                                Case 0
                                    Document.ColumnIndex = 0
                                    Document.RowIndex = 0
                                Case 1
                                    Document.ColumnIndex = 1
                                    Document.RowIndex = 0
                                Case 2
                                    Document.ColumnIndex = 0
                                    Document.RowIndex = 1
                                Case 3
                                    Document.ColumnIndex = 1
                                    Document.RowIndex = 1
                            End Select
                            ' Recording the task ID marks the slot as taken. It stays taken until
                            ' this entry is set back to 0. The value comes from Tag, so it always
                            ' equals the Task_ID given to this call.
                            Windows_Task_ID(Count) = CInt(Document.Tag)
                            ' Only one slot is claimed per call. If no entry is 0, the loop ends
                            ' without placing the document or recording anything.
                            Exit For
                        End If
                    Next
                ' Case 2 runs the same search as Case 1. A change to the slot-to-cell mapping must
                ' be made in all four copies, or a panel's cell would depend on how many documents
                ' the view holds.
                Case 2
                    For Count As Integer = 0 To 3
                        ' Example: with Windows_Task_ID holding 1, 0, 3, 0 and task 2 being added,
                        ' the loop stops at index 1, places the panel at column 1, row 0, and the
                        ' array becomes 1, 2, 3, 0.
                        If Windows_Task_ID(Count) = 0 Then
                            Select Case Count
                                Case 0
                                    Document.ColumnIndex = 0
                                    Document.RowIndex = 0
                                Case 1
                                    Document.ColumnIndex = 1
                                    Document.RowIndex = 0
                                Case 2
                                    Document.ColumnIndex = 0
                                    Document.RowIndex = 1
                                Case 3
                                    Document.ColumnIndex = 1
                                    Document.RowIndex = 1
                            End Select
                            ' Only the first free entry is written. Any later free entries stay 0
                            ' for the next calls.
                            Windows_Task_ID(Count) = CInt(Document.Tag)
                            Exit For
                        End If
                    Next
                ' Case 3 repeats the search unchanged. The new panel takes the lowest free index,
                ' whatever the count is.
                Case 3
                    For Count As Integer = 0 To 3
                        ' Example: with 0, 2, 3, 0 the first free index is 0, so the panel goes to
                        ' column 0, row 0, the top-left cell, even though index 3 is also free.
                        If Windows_Task_ID(Count) = 0 Then
                            Select Case Count
                                Case 0
                                    Document.ColumnIndex = 0
                                    Document.RowIndex = 0
                                Case 1
                                    Document.ColumnIndex = 1
                                    Document.RowIndex = 0
                                Case 2
                                    Document.ColumnIndex = 0
                                    Document.RowIndex = 1
                                Case 3
                                    Document.ColumnIndex = 1
                                    Document.RowIndex = 1
                            End Select
                            ' Writes the task ID taken from Tag into the chosen entry, which keeps
                            ' that cell reserved for this panel.
                            Windows_Task_ID(Count) = CInt(Document.Tag)
                            Exit For
                        End If
                    Next
                ' Case 4 is the highest count the cap allows here. The fourth panel takes
                ' whichever entry is still 0.
                Case 4
                    For Count As Integer = 0 To 3
                        ' Example: with 1, 2, 3, 0 only index 3 is free, which gives column 1, row
                        ' 1, the bottom-right cell, and the array becomes 1, 2, 3, 4 when task 4
                        ' is added.
                        If Windows_Task_ID(Count) = 0 Then
                            Select Case Count
                                Case 0
                                    Document.ColumnIndex = 0
                                    Document.RowIndex = 0
                                Case 1
                                    Document.ColumnIndex = 1
                                    Document.RowIndex = 0
                                Case 2
                                    Document.ColumnIndex = 0
                                    Document.RowIndex = 1
                                Case 3
                                    Document.ColumnIndex = 1
                                    Document.RowIndex = 1
                            End Select
                            ' Same recording step as in the other counts.
                            Windows_Task_ID(Count) = CInt(Document.Tag)
                            Exit For
                        End If
                    Next
            End Select
            ' True is returned whenever the cap check passed, even if the slot search found no
            ' free entry.
            Addable = True
        Else
            ' Nothing is created on this path: no tables are copied, no panel is built and no
            ' handlers are attached.
            Addable = False
            ' Both message texts come from resource keys, so the wording follows the resources in
            ' use. The box is modal and needs OK before the method returns.
            XtraMessageBox.Show(rm.GetString("Message_Windows_Full"), rm.GetString("Message_Title"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' This is the exit for both branches; only Case 0 returns earlier.
        Return Addable
    End Function
End Class
