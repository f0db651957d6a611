' Event handlers for the tools, each receiving an Object array as sender whose element 0 is the
' tool slot index and element 1 the reporting tool ID. The Event handlers act only when that ID
' matches Tool_ID for the slot. They then either update the shared per-slot arrays such as
' Tool_Connect_Status, or pass the sender to a Display method through Me.Invoke so the alert
' flyout is shown on the form's thread. Display handlers skip the ID check. Connection changes on
' a tool typed "总装测试机PLC" apply to every slot of that type.
Imports System.IO.Ports
Imports System.Runtime.Remoting.Messaging
Imports System.Text
Imports System.Threading
Imports System.Timers
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Alerter
Imports Sygole.HFReader

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "        ** ALL TOOL STATUS EVENT TAB **        "

#Region "        ** TOOL_4 EVENT **        "

    ''' <summary>
    ''' Element 4 of the sender array supplies the alert text. Besides showing the fatal-error
    ''' flyout, it clears the Pset selection flag and the slot's parameter-transfer and offline
    ''' flags before submitting custom error results; any exception from that submit is ignored.
    ''' </summary>
    Private Sub Tool_4_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim values() As Object = sender
        Dim index As Integer = values(0)
        Dim text As String = values(4).ToString
        staticConditionInfoX(fatal_error_info_alert, text)
        Label_Change_Status_set(fatal_error_info_alert.Appearance, flyoutAlert_color)
        FlyoutAlertShow_LCB(fatal_error_flyout)
        Current_Pset_Select_Status = False
        Tool_Parameter_Transfer_Signal(index) = False
        Tool_Offline_Signal(index) = False
        Try
            Tool_Object(index).SubmitCustomErrorResults(Tool_ID(index), index)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Tool_4_Supplier_Code_Error_Event(sender As Object, e As EventArgs)
        Dim values() As Object = sender
        Dim index As Integer = values(0)
        Dim toolID As Integer = values(1)
        ' Events from a tool ID other than the one configured for this slot are dropped.
        Dim condition As Boolean = toolID = Tool_ID(index)
        If condition Then
            Try
                ' Slot index N maps to the Tool_(N+1) display method, e.g. index 3 calls
                ' Tool_4_Supplier_Code_Error_Display; an index outside 0 to 7 matches no case and
                ' nothing is shown. Exceptions raised through Invoke are swallowed.
                Select Case index
                    Case 5
                        Me.Invoke(New EventHandler(AddressOf Tool_6_Supplier_Code_Error_Display), New Object() {sender})
                    Case 6
                        Me.Invoke(New EventHandler(AddressOf Tool_7_Supplier_Code_Error_Display), New Object() {sender})
                    Case 2
                        Me.Invoke(New EventHandler(AddressOf Tool_3_Supplier_Code_Error_Display), New Object() {sender})
                    Case 3
                        Me.Invoke(New EventHandler(AddressOf Tool_4_Supplier_Code_Error_Display), New Object() {sender})
                    Case 1
                        Me.Invoke(New EventHandler(AddressOf Tool_2_Supplier_Code_Error_Display), New Object() {sender})
                    Case 4
                        Me.Invoke(New EventHandler(AddressOf Tool_5_Supplier_Code_Error_Display), New Object() {sender})
                    Case 0
                        Me.Invoke(New EventHandler(AddressOf Tool_1_Supplier_Code_Error_Display), New Object() {sender})
                    Case 7
                        Me.Invoke(New EventHandler(AddressOf Tool_8_Supplier_Code_Error_Display), New Object() {sender})
                End Select
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub Tool_4_Supplier_Code_Error_Display(sender As Object, e As EventArgs)
        Dim values() As Object = sender
        Dim index As Integer = values(0)
        ' The alert text is the slot's tool name followed by a message looked up in the resource
        ' manager for the current CultureInfo.
        staticConditionInfoX(fatal_error_info_alert, Tool_Name(index) & rm.GetString("丝印码错误", CultureInfo))
        Label_Change_Status_set(fatal_error_info_alert.Appearance, flyoutAlert_color)
        FlyoutAlertShow_LCB(fatal_error_flyout)
    End Sub

    Private Sub Tool_5_Connected_Event(sender As Object, e As EventArgs)
        Dim values() As Object = sender
        Dim index As Integer = values(0)
        Dim toolID As Integer = values(1)
        Dim condition As Boolean = toolID = Tool_ID(index)

        If condition Then
            Tool_Connect_Status(index) = 1
            Dim toolType As String = Tool_Type(index)
            ' Slots sharing this type are treated as one device: if slots 2 and 5 both have it, a
            ' connect event for slot 2 sets both statuses to 1.
            If toolType = "总装测试机PLC" Then
                For ii As Integer = 0 To Tool_Name.Length - 1
                    If Tool_Type(ii) = "总装测试机PLC" Then
                        Tool_Connect_Status(ii) = 1
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Event handler, this sets the status without checking the tool ID or propagating
    ''' to other slots of the same type.
    ''' </summary>
    Private Sub Tool_5_Connected_Display(sender As Object, e As EventArgs)
        Dim values() As Object = sender
        Dim index As Integer = values(0)
        Tool_Connect_Status(index) = 1
    End Sub

    Private Sub Tool_5_Disconnected_Event(sender As Object, e As EventArgs)
        Dim values() As Object = sender
        Dim index As Integer = values(0)
        Dim toolID As Integer = values(1)
        Dim condition As Boolean = toolID = Tool_ID(index)

        If condition Then
            ' A disconnect clears both connect and enable status and both final enable and disable
            ' flags for the slot.
            Tool_Connect_Status(index) = 0
            Tool_Enable_Status(index) = 0
            Tool_Final_Enable(index) = False
            Tool_Final_Disable(index) = False

            ' If the slot was forced, the cycle scanner for the same slot is re-enabled (index 0
            ' to scanner 1, up to index 7 to scanner 8). The force flag is then cleared, so a
            ' later disconnect does not re-enable it again unless the slot is forced anew.
            Dim status_force As Boolean = Force_Tool_Signal(index)
            If status_force Then
                Select Case index
                    Case 0
                        Pset_Type01_Cycle_Scanner_1.Enabled = True
                    Case 1
                        Pset_Type01_Cycle_Scanner_2.Enabled = True
                    Case 2
                        Pset_Type01_Cycle_Scanner_3.Enabled = True
                    Case 3
                        Pset_Type01_Cycle_Scanner_4.Enabled = True
                    Case 4
                        Pset_Type01_Cycle_Scanner_5.Enabled = True
                    Case 5
                        Pset_Type01_Cycle_Scanner_6.Enabled = True
                    Case 6
                        Pset_Type01_Cycle_Scanner_7.Enabled = True
                    Case 7
                        Pset_Type01_Cycle_Scanner_8.Enabled = True
                End Select

                Force_Tool_Signal(index) = False
            End If

            ' When a Pset is active at disconnect time, the slot is flagged offline; otherwise the
            ' offline flag keeps its previous value.
            Dim PSet_ON As Boolean = Current_Pset_Status

            If PSet_ON Then
                Tool_Offline_Signal(index) = True
            End If

            Dim ToolTypes As String = Tool_Type(index)
            ' Mirrors the connect handler: a disconnect on one slot of this type marks every slot
            ' of the type disconnected.
            If ToolTypes = "总装测试机PLC" Then
                For ii As Integer = 0 To Tool_Name.Length - 1
                    If Tool_Type(ii) = "总装测试机PLC" Then
                        Tool_Connect_Status(ii) = 0
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets only connect and enable status, without the ID check, force handling, offline flag or
    ''' type propagation of the Event handler.
    ''' </summary>
    Private Sub Tool_5_Disconnected_Display(sender As Object, e As EventArgs)
        Dim values() As Object = sender
        Dim index As Integer = values(0)
        Tool_Connect_Status(index) = 0
        Tool_Enable_Status(index) = 0
    End Sub

#End Region

#End Region

End Class
