' Loads one stored parameter set into the settings form's editors and builds tree nodes for the
' set and its hotspots, whose tags encode the set and hotspot numbers at fixed offsets.
' Display_Pset_Type01_Data reads the record, fills the editors, appends a set node and one hotspot
' node per stored hotspot, then enables Display_Delay_Timer. When that timer fires, its handler
' shows set 1 and re-enables the main tree. The node-change timer handler decodes the focused
' node's tag and shows either a set or a hotspot. Both handlers first call Enable_Timer with False
' on their own timer.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the editors from the record for Pset_ID and rebuilds the tree nodes. Every path ends
    ''' by enabling Display_Delay_Timer, which performs the follow-up display.
    ''' </summary>
    Private Sub Display_Pset_Type01_Data(table As DataTable)
        Dim Data_Array As String()
        Dim Pset_Data_Flag As Boolean
        Dim Pset_Device_Name_Array As String()
        Dim Pset_Properties_Data_Array As String()
        Dim Hotspot_DataTable_Length As Integer
        Dim Multi_Device_Flag As Boolean
        Dim ASD_Device_Flag As Boolean
        Dim Hotspot_Flag As Boolean

        ' The clear runs before the data check, so a set without data still leaves the main tree
        ' empty.
        Main_Pset_Settings_TreeList.ClearNodes()

        ' Read PSet Data
        Data_Array = Read_Pset_Data(table, Pset_ID)

        ' A first field of "XXXX" marks a set with no stored data; the editors and tree are then
        ' left as they are. A record with fewer than 14 entries (indices 3 to 13) also leaves them.
        Pset_Data_Flag = Data_Array.Length > 13 AndAlso Data_Array(0) <> "XXXX"

        If Pset_Data_Flag = False Then
            GoTo Finish_Load
        End If

        ' Process Config Data
        Pset_Barcode_Select = CInt(Data_Array(3))
        Pset_Device_Name = Data_Array(4)
        Pset_Hotspot_Count = CInt(Data_Array(5))
        Pset_Properties = Data_Array(6)
        Pset_Screen_Background_Image = Data_Array(7)
        Pset_Screen_Background_Width = CInt(Data_Array(8))
        Pset_Screen_Background_Height = CInt(Data_Array(9))
        Pset_Help_Document = Data_Array(10)
        Pset_Help_Video = Data_Array(11)
        Pset_Display_Message = Data_Array(12)

        ' Process Multi Tool Mode
        Multi_Device_Flag = Data_Array(13) = "-1" Or Data_Array(13) = "0"
        ' Only "-1" and "0" are kept. Any other value, such as "1" or "", becomes "-1", which is
        ' later used as the multi-tool combo index.
        If Multi_Device_Flag Then
            Pset_Multi_Device = Data_Array(13)
        Else
            Pset_Multi_Device = "-1"
        End If

        ' Process PSet Details
        Pset_Type01_Name_TextEdit.Text = Pset_Name

        ' Load Comma Separated Device Names
        Pset_Device_Name_Array = Pset_Device_Name.Split(","c) ' Data Array Contains Device Names
        ' Splitting an empty string yields one empty element, so index 0 always exists. An empty
        ' first name shows "XXXX".
        ASD_Device_Flag = Pset_Device_Name_Array(0) <> ""

        ' Process Device Name
        If ASD_Device_Flag = True Then
            Pset_Type01_Device_Type_DropDownButton.Text = Pset_Device_Name_Array(0)
            Pset_Type01_Device_Type_DropDownButton.ToolTip = Pset_Type01_Device_Type_DropDownButton.Text
        Else
            Pset_Type01_Device_Type_DropDownButton.Text = "XXXX"
            Pset_Type01_Device_Type_DropDownButton.ToolTip = Pset_Type01_Device_Type_DropDownButton.Text
        End If

        ' Process Hotspot Count
        Pset_Type01_Hotspot_Count_SpinEdit.Value = Pset_Hotspot_Count

        ' Process Pset Properties
        Pset_Properties_Data_Array = Pset_Properties.Split(","c)

        ' The properties field may hold 3 to 9 comma-separated values, and older shorter forms are
        ' padded to seven slots. For example, "5,1,Prog" has length 3, giving 5, 1, Prog, -1,
        ' XXXX, -1, -1. Any other length leaves Pset_Properties_Array with its previous values.
        Select Case Pset_Properties_Data_Array.Length
            Case 3
                For n As Integer = 0 To Pset_Properties_Data_Array.Length - 1
                    Pset_Properties_Array(n) = Pset_Properties_Data_Array(n)
                Next
                Pset_Properties_Array(3) = "-1"
                Pset_Properties_Array(4) = "XXXX"
                Pset_Properties_Array(5) = "-1"
                Pset_Properties_Array(6) = "-1"
            Case 4
                For n As Integer = 0 To Pset_Properties_Data_Array.Length - 1
                    Pset_Properties_Array(n) = Pset_Properties_Data_Array(n)
                Next
                Pset_Properties_Array(4) = "XXXX"
                Pset_Properties_Array(5) = "-1"
                Pset_Properties_Array(6) = "-1"
            Case 5, 6
                For n As Integer = 0 To Pset_Properties_Data_Array.Length - 1
                    Pset_Properties_Array(n) = Pset_Properties_Data_Array(n)
                Next
                If Pset_Properties_Data_Array.Length = 5 Then Pset_Properties_Array(5) = "-1"
                Pset_Properties_Array(6) = "-1"
            Case 7
                For n As Integer = 0 To Pset_Properties_Data_Array.Length - 1
                    Pset_Properties_Array(n) = Pset_Properties_Data_Array(n)
                Next
            Case 8
                ' With eight or nine values, only the first seven are copied and the rest are
                ' ignored.
                For n As Integer = 0 To 6
                    Pset_Properties_Array(n) = Pset_Properties_Data_Array(n)
                Next
            Case 9
                For n As Integer = 0 To 6
                    Pset_Properties_Array(n) = Pset_Properties_Data_Array(n)
                Next
        End Select

        ' Process Bolt Counter
        Pset_Type01_Bolt_Count_SpinEdit.Value = CInt(Pset_Properties_Array(0))

        ' Process NG Action
        Pset_Type01_NG_Action_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(1))

        Pset_Type01_Tool_Program_TextEdit.Text = Pset_Properties_Array(2)

        ' Process Bolt Operation Mode
        Pset_Type01_Bolt_Operation_Mode_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(3))

        ' Process Help Files
        Pset_Type01_Help_Document_TextEdit.Text = Pset_Help_Document
        Pset_Type01_Help_Video_TextEdit.Text = Pset_Help_Video

        ' Process Display Message
        Pset_Type01_IO_Display_Message_MemoEdit.Text = Pset_Display_Message

        ' Process Multi Tool Mode
        Pset_Type01_Multi_Tool_Mode_ComboBoxEdit.SelectedIndex = CInt(Pset_Multi_Device)

        ' Process ASD Calibration Name
        Pset_Type01_ASD_Selection_DropDownButton.Text = Pset_Properties_Array(4)
        Pset_Type01_ASD_Selection_DropDownButton.ToolTip = Pset_Type01_ASD_Selection_DropDownButton.Text
        Pset_Type01_ASD_Calibration_TextEdit.Text = Pset_Properties_Array(4)

        ' Process Calibration Trigger Device
        Pset_Type01_Trigger_Selection_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(5))

        ' Process ASD Calibration Channel/Antenna
        ASD_Channel_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(6))

        ' Create Pset Node
        Create_Pset_Node(Main_Pset_Settings_TreeList, Pset_ID, Pset_Name)

        ' Create Hotspot Nodes in Overview TreeList
        Hotspot_DataTable_Length = Read_Hotspot_Data_Length(Hotspot_DataTable, Pset_ID)
        Hotspot_Flag = Hotspot_DataTable_Length > 0
        If Hotspot_Flag Then
            For n As Integer = 0 To Hotspot_DataTable_Length - 1
                Create_Hotspot_Node(Pset_Type01_Overview_TreeList, Pset_ID, n + 1)
            Next
        End If

        Pset_Type01_Overview_TreeList.SetFocusedNode(Main_Pset_Settings_TreeList.Nodes(0))

' Both the no-data path and the full load arrive here.
Finish_Load:

        ' Enable the Change Index Event Handler
        Display_Delay_Timer.Enabled = True

    End Sub

    Private Sub Display_Delay_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Display_Delay_Timer.Elapsed

        ' Turning the timer off first keeps this handler from running again while the display is
        ' rebuilt.
        Enable_Timer(Display_Delay_Timer, False)

        Pset_Displayed = True

        ' Display HMI Data and Autoload PSet
        Display_Pset_Settings(1, 1, 0)

        ' The main tree is re-enabled only after the first display has been requested.
        Main_Pset_Settings_TreeList.Enabled = True

        Exit Sub
    End Sub

    Private Sub Pset_Node_Change_Delay_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Pset_Node_Change_Delay_Timer.Elapsed

        Dim PSet_TreeList As TreeList
        Dim Focussed_Node As TreeListNode
        Dim Focussed_Node_Flag As Boolean
        Dim Selected_Pset_ID As Integer
        Dim NodeID As String
        Dim Hotspot_ID As Integer

        ' The timer is turned off first so the focused node is decoded once per start.
        Enable_Timer(Pset_Node_Change_Delay_Timer, False)

        ' Objects for Node Selection
        PSet_TreeList = Main_Pset_Settings_TreeList
        Focussed_Node = PSet_TreeList.FocusedNode

        ' With no focused node, nothing is displayed, but the flags below are still set.
        Focussed_Node_Flag = Not (Focussed_Node Is Nothing)

        If Focussed_Node_Flag Then
            ' The first character of the tag selects the view: "P" shows set values and "H" shows
            ' hotspot values.
            NodeID = Mid(CStr(Focussed_Node.Tag), 1, 1)

            If NodeID = "P" Then ' Pset Values
                ' A set tag has the form "Pset_ID_007". Substring(8) gives "007", and CInt turns
                ' it into 7.
                Selected_Pset_ID = CInt(Focussed_Node.Tag.ToString().Substring(8))

                Display_Pset_Settings(1, Selected_Pset_ID, 0)
            ElseIf NodeID = "H" Then ' Hotspot i Values
                ' A hotspot tag has the form "Hotspot_ID_002007". Substring(14) gives "007", which
                ' is set 7.
                Selected_Pset_ID = CInt(Focussed_Node.Tag.ToString().Substring(14))

                ' Characters 12 to 14 of the tag hold the hotspot number.
                Hotspot_ID = CInt(Focussed_Node.Tag.ToString().Substring(11, 3))

                ' Mode 2 selects hotspot display for the given set and hotspot numbers.
                Display_Pset_Settings(2, Selected_Pset_ID, Hotspot_ID)
            End If
        End If

        ' This handler sets the flag and re-enables the overview tree whether or not a node
        ' matched.
        Pset_Displayed = True

        Pset_Type01_Overview_TreeList.Enabled = True

        Exit Sub

    End Sub

    Private Sub Create_Pset_Node(ByVal tl As TreeList, ByVal Pset_ID As Integer, ByVal Pset_Name As String)

        Dim Node As TreeListNode
        Dim new_node As TreeListNode

        ' BeginUnboundLoad and EndUnboundLoad bracket the change so the tree updates once after
        ' the node is added.
        tl.BeginUnboundLoad()

        ' Create New Pset Node and Set Node ID
        Node = Nothing
        ' A Nothing parent makes the new node a root, and the name is its only column value.
        new_node = tl.AppendNode(New Object() {Pset_Name}, Node)
        ' The three-digit padding gives the fixed layout that the node-change handler's
        ' Substring(8) reads back.
        new_node.Tag = "Pset_ID_" & Pset_ID.ToString("000")

        tl.EndUnboundLoad()

        Exit Sub
    End Sub

    Private Sub Create_Hotspot_Node(ByVal tl As TreeList, ByVal Pset_ID As Integer, ByVal Hotspot_ID As Integer)

        Dim Node As TreeListNode
        Dim Parent_Node As TreeListNode
        Dim Data_Array As String()

        tl.BeginUnboundLoad()

        ' Find Parent Node
        Parent_Node = tl.Nodes(0)

        ' Read Hotspot Data
        Data_Array = Read_Hotspot_Data(Hotspot_DataTable, Pset_ID, Hotspot_ID)

        ' Create New Hotspot Node
        Node = tl.AppendNode(New Object() {Data_Array(1)}, Parent_Node)
        ' The tag is "Hotspot_ID_" followed by the three-digit hotspot number and the three-digit
        ' set number, matching the offsets 11 and 14 used when decoding.
        Node.Tag = ("Hotspot_ID_" & Hotspot_ID.ToString("000") & Pset_ID.ToString("000"))

        tl.EndUnboundLoad()

        Exit Sub

    End Sub

    Private Sub Delete_Hotspot_Node(ByVal tl As TreeList, ByVal Node As TreeListNode)

        tl.BeginUnboundLoad()
        ' The delete runs inside an unbound load, like the node creation above.
        tl.DeleteNode(Node)
        tl.EndUnboundLoad()

        Exit Sub

    End Sub


End Class
