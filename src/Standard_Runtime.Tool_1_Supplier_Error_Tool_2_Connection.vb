' These handlers take tool events whose sender is an Object array holding the slot index at
' position 0 and the tool ID at position 1. The starting-conditions handler also reads a status
' message from position 4. The event handlers drop any event whose ID does not match Tool_ID for
' its slot. The supplier-error event hands its work to a per-slot display handler through
' BeginInvoke, while the connect and disconnect handlers write shared per-slot arrays such as
' Tool_Connect_Status. Error displays write red text to Job_Status_LabelControl and start
' Tool_Disconnect_Timer.
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors.Filtering.Templates
Imports Sygole.HFReader
Imports System.Globalization
Imports System.Resources


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Unlike the event handlers below, this does no tool ID check, so any array with a valid slot
    ''' at index 0 and a message at index 4 is shown.
    ''' </summary>
    Private Sub Tool_1_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim Tool As Object()
        Tool = sender

        Dim Tool_Slot As Integer
        Tool_Slot = Tool(0)

        Dim App_Status As String = Tool(4).ToString

        Job_Status_LabelControl.Text = App_Status
        Job_Status_LabelControl.Appearance.ForeColor = Color.Red
        Tool_Disconnect_Timer.Start()

        ' The Pset selection flag and this slot's parameter-transfer and offline signals are
        ' cleared before the tool object is notified, so that call sees them reset.
        Current_Pset_Select_Status = False
        Tool_Parameter_Transfer_Signal(Tool_Slot) = False
        Tool_Offline_Signal(Tool_Slot) = False

        Try
            ' Any exception from the tool object is swallowed, so a failing notification never
            ' leaves the display half updated.
            Tool_Object(Tool_Slot).Online_Status_Changed(Tool_ID(Tool_Slot), Tool_Slot)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Tool_1_Supplier_Code_Error_Event(sender As Object, e As EventArgs)
        Dim Tool As Object() = CType(sender, Object())
        Dim Tool_Slot As Integer = CType(Tool(0), Integer)
        Dim Event_Tool_ID As Integer = CType(Tool(1), Integer)
        ' If the ID differs, the event came from a tool that no longer owns this slot, and it is
        ' ignored.
        Dim Same_ID As Boolean = Event_Tool_ID = Tool_ID(Tool_Slot)
        If Same_ID = True Then
            ' Slots 0 to 7 each map to their own display handler, so Tool(0) = 2 goes to
            ' Tool_3_Supplier_Code_Error_Display; any other slot value does nothing.
            Select Case Tool_Slot
                Case 0
                    Try
                        ' BeginInvoke runs the display on the form's UI thread, and the
                        ' one-element argument array hands the original event array to the display
                        ' as its sender.
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

            End Select
        Else

        End If
    End Sub
    ''' <summary>
    ''' The message is Tool_Name for the slot followed by the localized "Supplier_Code_Error_Error"
    ''' text from rm in CultureInfo, so slot 0 shows Tool_Name(0) with that suffix appended.
    ''' </summary>
    Private Sub Tool_1_Supplier_Code_Error_Display(sender As Object, e As EventArgs)
        Dim Object_Array As Object() = sender
        Dim Tool_Index As Integer = Object_Array(0)
        Job_Status_LabelControl.Text = Tool_Name(Tool_Index) + rm.GetString("Supplier_Code_Error_Error", CultureInfo)
        Job_Status_LabelControl.Appearance.ForeColor = Color.Red
        Tool_Disconnect_Timer.Start()
    End Sub

    ''' <summary>
    ''' On a matching ID, the slot is marked connected (1). If the slot is an SQL_DB_Tool, every
    ''' slot of that type is marked connected together.
    ''' </summary>
    Private Sub Tool_2_Connected_Event(sender As Object, e As EventArgs)
        Dim Tool As Object() = CType(sender, Object())
        Dim Tool_Slot As Integer = CType(Tool(0), Integer)
        Dim Event_Tool_ID As Integer = CType(Tool(1), Integer)

        Dim Same_ID As Boolean = Event_Tool_ID = Tool_ID(Tool_Slot)
        Dim Array_Limit As Integer
        Dim Loop_index As Integer
        Dim Tool_Type_Match As Boolean
        Dim Current_Tool_Type As String

        If Same_ID = True Then
            Tool_Connect_Status(Tool_Slot) = 1

            Current_Tool_Type = Tool_Type(Tool_Slot)
            If Current_Tool_Type = "SQL_DB_Tool" Then
                ' The loop is bounded by Tool_Name, so Tool_Type must be at least as long. For
                ' Tool_Type {"SQL_DB_Tool", "X", "SQL_DB_Tool"}, an event on slot 0 sets slots 0
                ' and 2 to 1 and leaves slot 1 unchanged.
                Array_Limit = Tool_Name.Length - 1

                For Loop_index = 0 To Array_Limit
                    Tool_Type_Match = Tool_Type(Loop_index) = "SQL_DB_Tool"
                    If Tool_Type_Match = True Then
                        Tool_Connect_Status(Loop_index) = 1
                    Else

                    End If
                Next
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' This sets the connected flag directly, with no tool ID comparison.
    ''' </summary>
    Private Sub Tool_2_Connected_Display(sender As Object, e As EventArgs)
        Dim Tool As Object() = CType(sender, Object())
        Dim Tool_Slot As Integer = Tool(0)
        Tool_Connect_Status(Tool_Slot) = 1
    End Sub

    Private Sub Tool_2_Disconnected_Event(sender As Object, e As EventArgs)
        Dim Tool As Object() = CType(sender, Object())
        Dim Tool_Slot As Integer = CType(Tool(0), Integer)
        Dim Event_Tool_ID As Integer = CType(Tool(1), Integer)
        Dim Same_ID As Boolean = Event_Tool_ID = Tool_ID(Tool_Slot)
        Dim Last_Pset_Status As Boolean
        Dim Current_Tool_Type As String
        Dim Array_Limit As Integer
        Dim Loop_index As Integer
        Dim Tool_Type_Match As Boolean
        Dim Force_Offline_Tool As Boolean

        If Same_ID = True Then
            ' A matching disconnect clears the connect and enable status and both final
            ' enable/disable flags, so the slot starts from a neutral state when it reconnects.
            Tool_Connect_Status(Tool_Slot) = 0
            Tool_Enable_Status(Tool_Slot) = 0

            Tool_Final_Enable(Tool_Slot) = False
            Tool_Final_Disable(Tool_Slot) = False

            Force_Offline_Tool = Force_Tool_Signal(Tool_Slot)
            ' When the slot was forced offline, its cycle scanner is enabled again and the force
            ' flag is cleared, so this happens only once per forced disconnect.
            If Force_Offline_Tool = True Then
                Select Case Tool_Slot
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
                Force_Tool_Signal(Tool_Slot) = False
            Else

            End If

            Last_Pset_Status = Current_Pset_Status

            ' If a Pset was active when the tool dropped, the slot's offline signal records that
            ' for the code that reads it.
            If Last_Pset_Status = True Then
                Tool_Offline_Signal(Tool_Slot) = True
            Else

            End If

            Current_Tool_Type = Tool_Type(Tool_Slot)
            ' This mirrors the connected handler: disconnecting one SQL_DB_Tool slot sets every
            ' SQL_DB_Tool slot to 0.
            If Current_Tool_Type = "SQL_DB_Tool" Then
                Array_Limit = Tool_Name.Length - 1

                For Loop_index = 0 To Array_Limit
                    Tool_Type_Match = Tool_Type(Loop_index) = "SQL_DB_Tool"
                    If Tool_Type_Match = True Then
                        Tool_Connect_Status(Loop_index) = 0
                    Else

                    End If
                Next
            Else

            End If
        Else

        End If

    End Sub


End Class
