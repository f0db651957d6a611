' Handles connection and status events for the form's tool slots. Each handler unpacks an Object
' array passed as sender: element 0 selects the slot (0 to 7). In the event handlers, element 1
' carries a tool ID that must equal Tool_ID for that slot before any state changes. The
' supplier-code error event uses BeginInvoke to queue work onto the form's UI thread, routing it
' to one of eight per-tool display methods. Connect and disconnect handlers update the shared
' per-slot arrays, and when the slot's type is "Final" they apply the same connect state to every
' "Final" slot.
Imports System.Globalization
Imports System.Resources
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    '===========================================================================================================================================
    '===========================================================================================================================================
    '===========================================================================================================================================
    '===========================================================================================================================================
    '===========================================================================================================================================
    '===========================================================================================================================================
    '===========================================================================================================================================
    Private Sub Tool_5_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        ' The sender array holds the slot index in element 0 and the message text in element 4;
        ' other elements are not read here.
        Dim Value() As Object = CType(sender, Object())
        Dim Sending_Data_Value As String
        Dim Sending_Data_ID As Integer
        '===========================================================================================================================================
        Sending_Data_ID = CInt(Value(0))
        Sending_Data_Value = Value(4).ToString
        Job_Status_LabelControl.Text = Sending_Data_Value
        Job_Status_LabelControl.Appearance.ForeColor = Color.Red
        Job_Status_FlyoutPanel.ShowPopup()
        ' Clears the pset-selection flag and this slot's parameter-transfer and offline flags
        ' before the connection is disabled, so no pending transfer or offline state remains for
        ' the slot.
        Current_Pset_Select_Status = False
        Tool_Parameter_Transfer_Signal(Sending_Data_ID) = False
        Tool_Offline_Signal(Sending_Data_ID) = False
        ' Any exception from disabling the connection is swallowed, so the red status message
        ' above stays on screen even if the call fails.
        Try
            Tool_Object(Sending_Data_ID).Tool_DisableConnectTag(Tool_ID(Sending_Data_ID), Sending_Data_ID)
        Catch ex As Exception
        End Try
    End Sub
    '===========================================================================================================================================
    Private Sub Tool_5_Supplier_Code_Error_Event(sender As Object, e As EventArgs)
        Dim Value() As Object = CType(sender, Object())
        Dim Sending_Data_Select As Integer
        '===========================================================================================================================================
        Sending_Data_Select = CInt(Value(0))
        ' Events whose ID in element 1 doesn't match the ID registered for the slot are dropped
        ' without any message.
        If CInt(Value(1)) = Tool_ID(Sending_Data_Select) Then
            ' Slots 0 to 7 map to the Tool_1 to Tool_8 display methods, so slot 4 goes to
            ' Tool_5_Supplier_Code_Error_Display below; any other slot value does nothing.
            Select Case Sending_Data_Select
                Case 0
                    Try
                        ' BeginInvoke queues the display call on the UI thread and passes the
                        ' original array on as sender, so the display method can read the slot
                        ' again; exceptions, such as the one raised when the form has no window
                        ' handle yet, are swallowed.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
    Private Sub Tool_5_Supplier_Code_Error_Display(sender As Object, e As EventArgs)
        Dim Value() As Object = CType(sender, Object())
        Dim Sending_Data_Select As Integer
        '===========================================================================================================================================
        Sending_Data_Select = CInt(Value(0))
        ' The message is the slot's tool name followed by the localized "_Supplier_Code_Error"
        ' text from the resource manager, using the form's culture setting.
        Job_Status_LabelControl.Text = Tool_Name(Sending_Data_Select) & rm.GetString("_Supplier_Code_Error", CultureInfo)
        Job_Status_LabelControl.Appearance.ForeColor = Color.Red
        Job_Status_FlyoutPanel.ShowPopup()
    End Sub
    '===========================================================================================================================================
    'Tool Connected
    Private Sub Tool_6_Connected_Event(sender As System.Object, e As System.EventArgs)
        Dim Value() As Object = CType(sender, Object())
        Dim Sending_Data_Select As Integer
        Dim Sending_Data_ID As Integer
        Dim Connected_Status As Boolean
        '===========================================================================================================================================
        Sending_Data_Select = CInt(Value(0))
        Sending_Data_ID = CInt(Value(1))
        '===========================================================================================================================================
        If Sending_Data_ID = Tool_ID(Sending_Data_Select) Then
            ' The value 1 marks the slot as connected; the disconnect handler below sets it back
            ' to 0.
            Tool_Connect_Status(Sending_Data_Select) = 1
            ' A "Final" tool connecting marks every "Final" slot connected. For example, if slots
            ' 1 and 3 are both "Final" and slot 1 connects, both get 1. The loop bound comes from
            ' Tool_Name, so Tool_Type must be at least as long.
            If Tool_Type(Sending_Data_Select) = "Final" Then
                For a As Integer = 0 To Tool_Name.Length - 1
                    Connected_Status = Tool_Type(a) = "Final"
                    If Connected_Status Then
                        Tool_Connect_Status(a) = 1
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub Tool_6_Connected_Display(sender As Object, e As EventArgs)
        Dim Value() As Object = CType(sender, Object())
        Dim Sending_Data_Select As Integer
        '===========================================================================================================================================
        Sending_Data_Select = CInt(Value(0))
        ' Unlike the event handler, this sets the status without checking the tool ID and without
        ' spreading it to other "Final" slots.
        Tool_Connect_Status(Sending_Data_Select) = 1
    End Sub
    '===========================================================================================================================================
    'Tool Disconnected
    Private Sub Tool_6_Disconnected_Event(sender As Object, e As EventArgs)
        Dim Value() As Object = CType(sender, Object())
        Dim Sending_Data_Select As Integer
        Dim Sending_Data_ID As Integer
        Dim Start_Stop_Status As String
        Dim Cycle_Start_Status As Boolean
        Dim Connection_Status As Boolean
        '===================================================================================================================================
        Sending_Data_Select = CInt(Value(0))
        Sending_Data_ID = CInt(Value(1))
        '====================================================================================================================================
        If Sending_Data_ID = Tool_ID(Sending_Data_Select) Then
            ' Disconnecting clears the connect and enable status and both final enable/disable
            ' flags for the slot.
            Tool_Connect_Status(Sending_Data_Select) = 0
            Tool_Enable_Status(Sending_Data_Select) = 0
            Tool_Final_Enable(Sending_Data_Select) = False
            Tool_Final_Disable(Sending_Data_Select) = False
            ' If a forced tool signal is pending for this slot, the matching cycle scanner is
            ' enabled and the flag is then cleared. Clearing it means a later disconnect enables
            ' the scanner again only if the flag has been set anew.
            Cycle_Start_Status = Force_Tool_Signal(Sending_Data_Select)
            If Cycle_Start_Status Then
                Select Case Sending_Data_Select
                    Case 0 : Pset_Type01_Cycle_Scanner_1.Enabled = True
                    Case 1 : Pset_Type01_Cycle_Scanner_2.Enabled = True
                    Case 2 : Pset_Type01_Cycle_Scanner_3.Enabled = True
                    Case 3 : Pset_Type01_Cycle_Scanner_4.Enabled = True
                    Case 4 : Pset_Type01_Cycle_Scanner_5.Enabled = True
                    Case 5 : Pset_Type01_Cycle_Scanner_6.Enabled = True
                    Case 6 : Pset_Type01_Cycle_Scanner_7.Enabled = True
                    Case 7 : Pset_Type01_Cycle_Scanner_8.Enabled = True
                End Select
                Force_Tool_Signal(Sending_Data_Select) = False
            End If
            ' The offline flag is raised only while a pset is current; otherwise it keeps whatever
            ' value it had.
            If Current_Pset_Status Then
                Tool_Offline_Signal(Sending_Data_Select) = True
            End If
            Start_Stop_Status = Tool_Type(Sending_Data_Select)
            ' This mirrors the connect handler: a "Final" tool dropping marks every "Final" slot
            ' disconnected, using the same Tool_Name-length bound.
            If Start_Stop_Status = "Final" Then
                For b As Integer = 0 To Tool_Name.Length - 1
                    Connection_Status = Tool_Type(b) = "Final"
                    If Connection_Status Then
                        Tool_Connect_Status(b) = 0
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub Tool_6_Disconnected_Display(sender As Object, e As EventArgs)
        Dim Value() As Object = CType(sender, Object())
        Dim Sending_Data_Select As Integer
        '===================================================================================================================================
        Sending_Data_Select = CInt(Value(0))
        ' Skips the ID check and leaves the final flags and scanners untouched, resetting only the
        ' connect and enable status for the slot.
        Tool_Connect_Status(Sending_Data_Select) = 0
        Tool_Enable_Status(Sending_Data_Select) = 0
    End Sub
    '===========================================================================================================================================
End Class
'===========================================================================================================================================
