' Handles connection, supplier-code and starting-condition events for tool slots, and keeps the
' form's per-slot status arrays up to date. Every handler receives its data as an Object array
' passed in sender: element 0 is the slot index used to address the shared arrays, element 1 is a
' pset number and element 4 is message text. The event handlers drop any event whose pset number
' differs from Tool_ID for that slot. The display handlers change form controls and status
' directly without that check. Tool_Connect_Status and Tool_Enable_Status hold 1 for connected or
' enabled and 0 otherwise.
Imports System.Data.SqlClient
Imports System.Threading
Imports Logger
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shows the text from element 4 as an error in the job status flyout, then clears the slot's
    ''' transfer and offline flags before disabling the tool.
    ''' </summary>
    Private Sub Tool_7_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim sender2() As Object = CType(sender, Object())
        Dim Event_ID As Integer = CInt(sender2(0))
        Dim Data_String As String = sender2(4).ToString

        Job_Status_LabelControl.Text = Data_String
        Utility.SetItemColor(Me.Job_Status_LabelControl.Appearance, Utility.ColorMode.ErrorMessage)
        Job_Status_FlyoutPanel.ShowPopup()

        Current_Pset_Select_Status = False
        Tool_Parameter_Transfer_Signal(Event_ID) = False
        Tool_Offline_Signal(Event_ID) = False
        ' Any exception from Tool_Disable is swallowed, so the message and flag changes above
        ' remain even if the disable call fails.
        Try
            Tool_Object(Event_ID).Tool_Disable(Tool_ID(Event_ID), Event_ID)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ignores events for other psets, then passes the same sender array on to the display handler
    ''' of the matching slot so the UI update runs on the form's thread.
    ''' </summary>
    Private Sub Tool_7_Supplier_Code_Error_Event(sender As Object, e As EventArgs)
        Dim sender2() As Object = CType(sender, Object())
        Dim Event_ID As Integer = CInt(sender2(0))
        Dim Pset_Number As Integer = CInt(sender2(1))
        Dim Pset_Select As Boolean = (Pset_Number = Tool_ID(Event_ID))
        If Pset_Select = False Then
            Exit Sub
        End If

        ' Slot indexes 0 to 7 map to handlers Tool_1 to Tool_8; for example, Event_ID 2 goes to
        ' Tool_3 through BeginInvoke, which does not wait for completion. Any other index does
        ' nothing.
        Select Case Event_ID
            Case 0
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_1_Supplier_Code_Error_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 1
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_2_Supplier_Code_Error_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 2
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Supplier_Code_Error_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 3
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_4_Supplier_Code_Error_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 4
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_5_Supplier_Code_Error_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 5
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Supplier_Code_Error_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 6
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_7_Supplier_Code_Error_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 7
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_8_Supplier_Code_Error_Display), New Object() {sender})
                Catch ex As Exception
                End Try
        End Select

    End Sub

    ''' <summary>
    ''' Builds the warning from the slot's tool name followed by a localized resource string, then
    ''' shows it in error colors.
    ''' </summary>
    Private Sub Tool_7_Supplier_Code_Error_Display(sender As Object, e As EventArgs)
        Dim sender2() As Object = CType(sender, Object())
        Dim Event_ID As Integer = CInt(sender2(0))
        Me.Job_Status_LabelControl.Text = Tool_Name(Event_ID) & rm.GetString("Supplier_Code_Error_Waring", CultureInfo)

        Utility.SetItemColor(Me.Job_Status_LabelControl.Appearance, Utility.ColorMode.ErrorMessage)
        Job_Status_FlyoutPanel.ShowPopup()
    End Sub


    ''' <summary>
    ''' Marks the slot as connected once the pset check passes.
    ''' </summary>
    Private Sub Tool_8_Connected_Event(sender As Object, e As EventArgs)
        Dim sender2() As Object = CType(sender, Object())
        Dim Event_ID As Integer = CInt(sender2(0))
        Dim Pset_Number As Integer = CInt(sender2(1))
        Dim Pset_Select As Boolean = (Pset_Number = Tool_ID(Event_ID))
        If Pset_Select = False Then
            Exit Sub
        End If
        Tool_Connect_Status(Event_ID) = 1
        Dim Tool_Type_Status As String = Tool_Type(Event_ID)
        ' Tools sharing this fixed type string are treated as one connection, so one connect event
        ' marks every slot of that type connected. For example, if slots 1 and 4 both have this
        ' type, an event for slot 1 sets both entries to 1.
        If Tool_Type_Status = "制造设备" Then
            For i = 0 To Tool_Name.Length - 1
                If Tool_Type(i) = "制造设备" Then
                    Tool_Connect_Status(i) = 1
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Sets the connected flag without checking the pset number.
    ''' </summary>
    Private Sub Tool_8_Connected_Display(sender As Object, e As EventArgs)
        Dim sender2() As Object = CType(sender, Object())
        Dim Event_ID As Integer = CInt(sender2(0))
        Tool_Connect_Status(Event_ID) = 1
    End Sub


    ''' <summary>
    ''' On disconnect, resets the slot's connect and enable status and clears both final enable and
    ''' disable flags.
    ''' </summary>
    Private Sub Tool_8_Disconnected_Event(sender As Object, e As EventArgs)
        Dim sender2() As Object = CType(sender, Object())
        Dim Event_ID As Integer = CInt(sender2(0))
        Dim Pset_Number As Integer = CInt(sender2(1))
        Dim Pset_Select As Boolean = (Pset_Number = Tool_ID(Event_ID))
        If Pset_Select = False Then
            Exit Sub
        End If

        Tool_Connect_Status(Event_ID) = 0
        Tool_Enable_Status(Event_ID) = 0
        Tool_Final_Enable(Event_ID) = False
        Tool_Final_Disable(Event_ID) = False

        ' If a forced-tool signal was pending, the slot's cycle scanner is re-enabled. The signal
        ' is then cleared so a later disconnect does not enable the scanner again.
        If Force_Tool_Signal(Event_ID) = True Then
            Select Case Event_ID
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
            Force_Tool_Signal(Event_ID) = False
        End If

        ' The slot is marked offline only while a pset is current.
        If Current_Pset_Status = True Then
            Tool_Offline_Signal(Event_ID) = True
        End If

        Dim Tool_Type_Status As String = Tool_Type(Event_ID)
        ' As with connecting, a disconnect of this tool type marks every slot of the same type
        ' disconnected.
        If Tool_Type_Status = "制造设备" Then
            For i = 0 To Tool_Name.Length - 1
                If Tool_Type(i) = "制造设备" Then
                    Tool_Connect_Status(i) = 0
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Clears connect and enable status without the pset check and leaves the final flags
    ''' untouched.
    ''' </summary>
    Private Sub Tool_8_Disconnected_Display(sender As Object, e As EventArgs)
        Dim sender2() As Object = CType(sender, Object())
        Dim Event_ID As Integer = CInt(sender2(0))

        Tool_Connect_Status(Event_ID) = 0
        Tool_Enable_Status(Event_ID) = 0
    End Sub


End Class
