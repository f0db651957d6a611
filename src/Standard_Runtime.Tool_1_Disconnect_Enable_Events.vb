' Handles disconnect and enable notifications for tools kept in parallel per-slot arrays. Each
' event's sender is an Object array carrying the slot position first and the tool ID second. The
' handlers act only while that ID still matches Tool_ID for the slot. The enable event passes the
' same array to a per-slot display routine on the form's thread through BeginInvoke, and that
' routine marks the tool enabled, colors its hotspot and reports device status.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm



    Private Sub Tool_1_Disconnected_Event(ByVal sender As Object, ByVal e As EventArgs)
        Dim Tool_Event_Data() As Object = sender
        Dim Current_Tool_ID As Integer
        Dim Array_Position As Integer
        Dim Tool_Signal As Boolean
        Dim Tool_Type_Control As String

        Array_Position = Tool_Event_Data(0)
        Current_Tool_ID = Tool_Event_Data(1)

        ' The ID check drops events for a slot whose tool has since been reassigned, so a stale
        ' disconnect cannot clear the state of the tool now in that slot.
        If Current_Tool_ID = Tool_ID(Array_Position) Then
            Tool_Connect_Status(Array_Position) = 0
            Tool_Enable_Status(Array_Position) = 0

            Tool_Final_Enable(Array_Position) = False
            Tool_Final_Disable(Array_Position) = False
            ' Force_Tool_Signal works as a one-shot flag: when set, the slot's cycle scanner is
            ' re-enabled (slot 0 enables scanner 1, slot 7 enables scanner 8) and the flag is
            ' cleared so a later disconnect does not repeat it.
            Tool_Signal = Force_Tool_Signal(Array_Position)

            If Tool_Signal = True Then
                Select Case Array_Position
                    Case Is = 0
                        Pset_Type01_Cycle_Scanner_1.Enabled = True
                    Case Is = 1
                        Pset_Type01_Cycle_Scanner_2.Enabled = True
                    Case Is = 2
                        Pset_Type01_Cycle_Scanner_3.Enabled = True
                    Case Is = 3
                        Pset_Type01_Cycle_Scanner_4.Enabled = True
                    Case Is = 4
                        Pset_Type01_Cycle_Scanner_5.Enabled = True
                    Case Is = 5
                        Pset_Type01_Cycle_Scanner_6.Enabled = True
                    Case Is = 6
                        Pset_Type01_Cycle_Scanner_7.Enabled = True
                    Case Is = 7
                        Pset_Type01_Cycle_Scanner_8.Enabled = True
                End Select
                Force_Tool_Signal(Array_Position) = False
            End If

            ' The offline signal is raised only while a Pset is active; otherwise it is left
            ' unchanged.
            If Current_Pset_Status = True Then
                Tool_Offline_Signal(Array_Position) = True
            End If

            Tool_Type_Control = Tool_Type(Array_Position)
            ' Every slot of the shared type, this one included, is marked disconnected, but the
            ' other slots keep their enable status and final flags. The loop bound comes from
            ' Tool_Name while Tool_Type is indexed, so both arrays must be the same length.
            If Tool_Type_Control = "SHARED_TOOL_TYPE" Then
                For I = 0 To Tool_Name.Length - 1
                    If Tool_Type(I) = Tool_Type_Control Then
                        Tool_Connect_Status(I) = 0
                    End If
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Unlike the disconnect event, this resets the slot without checking the tool ID.
    ''' </summary>
    Private Sub Tool_1_Disconnected_Display(ByVal sender As Object, ByVal e As EventArgs)
        Dim Tool_Event_Data() As Object = sender
        Dim Array_Position As Integer

        Array_Position = Tool_Event_Data(0)
        Tool_Connect_Status(Array_Position) = 0
        Tool_Enable_Status(Array_Position) = 0

    End Sub


    Private Sub Tool_1_Enable_Event(ByVal sender As Object, ByVal e As EventArgs)
        Dim Tool_Event_Data() As Object
        Dim Array_Position As Integer
        Dim Current_Tool_ID As Integer

        Tool_Event_Data = sender
        Array_Position = Tool_Event_Data(0)
        Current_Tool_ID = Tool_Event_Data(1)

        ' Each slot from 0 to 7 has its own display routine, and slots outside that range are
        ' ignored. Exceptions from BeginInvoke are swallowed, so the display update is then
        ' skipped.
        If Current_Tool_ID = Tool_ID(Array_Position) Then
            Select Case Array_Position
                Case Is = 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case Is = 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case Is = 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case Is = 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case Is = 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case Is = 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case Is = 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case Is = 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Reached through BeginInvoke from the enable event; it does not recheck the tool ID.
    ''' </summary>
    Private Sub Tool_1_Enable_Display(ByVal sender As Object, ByVal e As EventArgs)
        Dim Tool_Event_Data() As Object
        Dim Array_Position As Integer
        Dim Current_Device As Integer
        Dim Device_Address As Integer

        Tool_Event_Data = sender
        Array_Position = Tool_Event_Data(0)
        Current_Device = -1

        Try
            ' If several hotspots match, the last one wins. If none match or the array is Nothing,
            ' Current_Device stays -1, and no hotspot or address is updated.
            For I = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(I) = Tool_Name(Array_Position) Then
                    Current_Device = I
                End If
            Next
        Catch ex As Exception
        End Try

        Select Case Current_Pset_Multi_Device

            ' With the tightening guide in use, only position control 1 turns the hotspot yellow;
            ' controls 0 and 2 change nothing.
            Case Is = "Connect" 'TabLock Tool
                If Tool_Tightening_Guide_In_Use(Array_Position) = True Then
                    Select Case Current_Pset_Position_Control
                        Case Is = 0
                        Case Is = 1
                            If Current_Device >= 0 Then Change_Hotspot_Oval_Color_Yellow_1(Current_Hotspot_ID(Current_Device))
                        Case Is = 2
                    End Select
                End If

            Case Is = "ON_OFF_Control" 'Bit Change Tool

        End Select

        ' The enable status is set whether or not a hotspot was found.
        Tool_Enable_Status(Array_Position) = 1
        ' Devices use odd addresses: device 0 maps to 1 and device 3 to 7. With no matching
        ' hotspot this gives -1, which the guard below keeps from being sent.
        Device_Address = (Current_Device * 2) + 1

        ' Device status is written only for Remote_DatabaseType 0.
        Select Case Remote_DatabaseType
            Case Is = 0
                If Current_Device >= 0 Then Change_Device_Status(Device_Address, Tool_Enable_Status(Array_Position))
        End Select

    End Sub

End Class
