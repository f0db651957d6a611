' Handles the events of tool slot 5 on the runtime form, and each handler reads its payload from
' sender as an Object array whose element 0 is a tool index. A disable event clears that tool's
' enable status and, for remote database type 0, reports a device status derived from the tool's
' position among the hot-spot tool names. A data event is forwarded only when
' Current_Pset_Type01_Status is set, and a close event is always considered. Both check the
' payload's tool ID against Tool_ID, then marshal onto the form's thread and route to the per-tool
' display chosen by index. Exceptions from that marshalling are swallowed.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    'Remote Data

    'Pset Type

    'Multi Device

    'Pset Position Control

#Region "Tool_5"

#Region "Tool Event"

#Region "Disable"


    Private Sub Tool_5_Disable_Display(ByVal sender As Object, ByVal e As System.EventArgs)


        ' A sender that is not an Object array throws here, outside any Try, so the event source
        ' must always pass the array form.
        Dim Event_Data() As Object = CType(sender, Object())

        Dim iToolIndex As Integer = CType(Event_Data(0), Integer)

        Dim Current_Tool_ID_Same_As_Hot_Spot As Boolean
        Dim Tool_No As Integer
        Dim Device_Status_ID As Integer
        Dim Hot_Spot_Array_Length As Integer
        Dim j As Integer
        Dim Tightening_Guide_In_Process As Boolean

        Tool_No = -1

        'Get current disabled tool name
        'Check if hot spot has shared tool name
        'Let Tool_No be position index of the current disabled tool name in Current_Hotspot_Tool_Name_Array
        Try
            ' The loop does not stop at the first match, so if a name appears more than once, the
            ' last position wins. If there is no match, or the array or name lookup throws,
            ' Tool_No stays -1 and no device status is changed.
            Hot_Spot_Array_Length = Current_Hotspot_Tool_Name_Array.Length - 1

            For j = 0 To Hot_Spot_Array_Length

                Current_Tool_ID_Same_As_Hot_Spot = (Current_Hotspot_Tool_Name_Array(j) = Tool_Name(iToolIndex))

                If Current_Tool_ID_Same_As_Hot_Spot Then
                    Tool_No = j
                End If
            Next
        Catch ex As Exception
        End Try

        Tightening_Guide_In_Process = Tool_Tightening_Guide_In_Use(iToolIndex)

        If Tightening_Guide_In_Process = True Then

            Select Case Current_Pset_Position_Control

                Case Is = 0
                    'Current pset not in sync mode

                Case Is = 1
                    'Current pset is in sync mode

            End Select

        End If

        ' Set before the status report so the value sent to Change_Device_Status is always 0.
        Tool_Enable_Status(iToolIndex) = 0

        ' Each hot-spot position maps to an odd device ID: position 0 gives 1 and position 2 gives
        ' 5. With Tool_No still -1 this yields -1, but the guard below then skips the call.
        Device_Status_ID = (Tool_No * 2) + 1

        ' Only database type 0 reports the change; any other type leaves just the local enable
        ' status updated.
        Select Case Remote_DatabaseType

            Case Is = 0

                If Tool_No >= 0 Then Change_Device_Status(Device_Status_ID, Tool_Enable_Status(iToolIndex))

        End Select

    End Sub


#End Region

#Region "Data"

    ''' <summary>
    ''' Payload element 0 is the tool index and element 1 the tool ID that raised the data. Invoke
    ''' runs the chosen display on the form's thread and waits, while BeginInvoke queues it and
    ''' returns at once.
    ''' </summary>
    Private Sub Tool_5_Data_Event(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim Event_Data() As Object
        Dim Tool_Model_ID As Integer
        Dim Selected_Tool_Model_ID As Integer

        Dim Multi_Device_Status As Boolean

        ' When this flag is False every data event is dropped before the payload is even cast.
        Multi_Device_Status = Current_Pset_Type01_Status

        If Multi_Device_Status = False Then

            Exit Sub

        End If

        Event_Data = CType(sender, Object())
        Tool_Model_ID = CType(Event_Data(0), Integer)
        Selected_Tool_Model_ID = CType(Event_Data(1), Integer)

        ' A result from a tool that no longer matches the ID registered at that index is ignored.
        ' An index outside 0 to 7 matches no Case, so nothing is shown.
        If Selected_Tool_Model_ID = Tool_ID(Tool_Model_ID) Then

            Select Case Tool_Model_ID

                Case Is = 0

                    Try
                        ' The whole payload array is passed on, so the display method receives it
                        ' as its sender.
                        Invoke(New System.EventHandler(AddressOf Tool_1_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case Is = 1

                    Try
                        Invoke(New System.EventHandler(AddressOf Tool_2_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case Is = 2

                    Try
                        Invoke(New System.EventHandler(AddressOf Tool_3_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case Is = 3

                    Try
                        ' With BeginInvoke, an exception thrown later inside the display is not
                        ' caught by this Try.
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_4_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case Is = 4

                    Try
                        Invoke(New System.EventHandler(AddressOf Tool_5_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case Is = 5

                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_6_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case Is = 6

                    Try
                        Invoke(New System.EventHandler(AddressOf Tool_7_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case Is = 7

                    Try
                        Invoke(New System.EventHandler(AddressOf Tool_8_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Element 2 of the payload is forwarded unexamined to the layout-specific display.
    ''' </summary>
    Private Sub Tool_5_Data_Display(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Event_Data() As Object
        Dim Tool_Index As Integer
        Dim Multi_Device_Type As String

        Event_Data = CType(sender, Object())
        Tool_Index = CType(Event_Data(0), Integer)
        Multi_Device_Type = Current_Pset_Multi_Device

        ' The layout is chosen by exact string match on the current pset's multi-device setting.
        ' Any other value, including different case or spacing, falls through and displays
        ' nothing.
        If Multi_Device_Type = "MultiDevice Type_01 - One Screen, Many Tools" Then

            Tool_5_Multi_Device_Type1_Data_Display(Tool_Index, Event_Data(2))

            Exit Sub

        End If

        If Multi_Device_Type = "MultiDevice Type_02 - Multiple Screen, One Custom" Then

            Tool_5_Multi_Device_Type2_Data_Display(Tool_Index, Event_Data(2))

            Exit Sub

        End If


    End Sub

#End Region

#Region "Close"

    ''' <summary>
    ''' Uses the same payload layout and routing as the data event but without the multi-device
    ''' gate.
    ''' </summary>
    Private Sub Tool_5_Closed_Event(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Event_Data() As Object
        Dim iToolIndex As Integer
        Dim Data_Tool_ID As Integer

        Event_Data = CType(sender, Object())
        iToolIndex = CType(Event_Data(0), Integer)
        Data_Tool_ID = CType(Event_Data(1), Integer)

        ' A close from a tool whose ID differs from the one registered at this index jumps past
        ' all routing, so no closed display is shown.
        If Data_Tool_ID <> Tool_ID(iToolIndex) Then

            GoTo VIEW

        End If

        Select Case iToolIndex

            Case Is = 0

                Try
                    Invoke(New System.EventHandler(AddressOf Tool_1_Closed_Display), New Object() {sender})
                Catch ex As Exception
                End Try

            Case Is = 1

                Try
                    ' Indexes 1 and 2 are queued with BeginInvoke, so this handler returns before
                    ' their closed display runs.
                    Me.BeginInvoke(New System.EventHandler(AddressOf Tool_2_Closed_Display), New Object() {sender})
                Catch ex As Exception
                End Try

            Case Is = 2

                Try
                    Me.BeginInvoke(New System.EventHandler(AddressOf Tool_3_Closed_Display), New Object() {sender})
                Catch ex As Exception
                End Try

            Case Is = 3

                Try
                    Invoke(New System.EventHandler(AddressOf Tool_4_Closed_Display), New Object() {sender})
                Catch ex As Exception
                End Try

            Case Is = 4

                Try
                    Invoke(New System.EventHandler(AddressOf Tool_5_Closed_Display), New Object() {sender})
                Catch ex As Exception
                End Try

            Case Is = 5

                Try
                    Invoke(New System.EventHandler(AddressOf Tool_6_Closed_Display), New Object() {sender})
                Catch ex As Exception
                End Try

            Case Is = 6

                Try
                    Invoke(New System.EventHandler(AddressOf Tool_7_Closed_Display), New Object() {sender})
                Catch ex As Exception
                End Try

            Case Is = 7

                Try
                    Invoke(New System.EventHandler(AddressOf Tool_8_Closed_Display), New Object() {sender})
                Catch ex As Exception
                End Try

        End Select

' The jump target sits at the end of the method, so reaching it only ends the handler.
VIEW:

    End Sub
#End Region

#End Region

#End Region

End Class
