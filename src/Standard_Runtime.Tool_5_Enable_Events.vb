' Moves tool enable and disable notifications onto the form's UI thread and, for an enable,
' updates the matching hotspot and device status. Each event handler receives an Object array as
' sender, with a tool index first and a tool ID second. It acts only when that ID equals Tool_ID
' at the index, then uses BeginInvoke to queue the display method for that tool, passing the same
' array along. Tool_5_Enable_Display reads the index back from the array, finds the hotspot whose
' tool name matches, marks the tool enabled and may recolour the hotspot and report device status.
' An index outside 0 to 7 matches no Case, so nothing is queued.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_5_Enable_Event(sender As Object, e As EventArgs)
        ' sender carries the payload rather than the event source, and e is unused. A sender that
        ' is not an Object array with at least two elements throws here, outside any Try.
        Dim Data() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Data(0))
        Dim Received_Tool_ID As Integer = CInt(Data(1))
        ' An ID that differs from the one stored for this slot means the notification belongs to
        ' another tool, so it is ignored.
        If Received_Tool_ID = Tool_ID(Tool_Index) Then
            Select Case Tool_Index
                Case 0
                    Try
                        ' BeginInvoke queues the call for the UI thread and returns without
                        ' waiting. sender is wrapped so the display method receives the original
                        ' array as its own sender. Any exception while queuing is swallowed, so
                        ' that update is silently lost.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Enable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Enable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Enable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Enable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        ' Tool_Index is zero-based while the display method names are one-based,
                        ' so index 4 queues Tool_5_Enable_Display below.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Enable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Enable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Enable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Enable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

    Private Sub Tool_5_Enable_Display(sender As Object, e As EventArgs)
        Dim Data() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Data(0))
        ' -1 stands for "no hotspot found" and guards both later uses.
        Dim Hotspot_Index As Integer = -1
        Try
            ' The last hotspot matching the tool name wins. With no match, or a failure inside
            ' this block, no hotspot or status is updated.
            For i As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Tool_Index) Then
                    Hotspot_Index = i
                End If
            Next
        Catch ex As Exception
        End Try
        ' The hotspot turns yellow only when the current pset has no multi-device value, the
        ' tightening guide is in use for this tool, and position control is 1.
        If Current_Pset_Multi_Device = "" Then
            If Tool_Tightening_Guide_In_Use(Tool_Index) Then
                Select Case Current_Pset_Position_Control
                    Case 1
                        If Hotspot_Index >= 0 Then Change_Hotspot_Oval_Color_Yellow_5(Current_Hotspot_ID(Hotspot_Index))
                End Select
            End If
        End If
        ' The enabled status is set even when no hotspot matched.
        Tool_Enable_Status(Tool_Index) = 1
        ' Each hotspot maps to an odd device index: hotspot 0 gives 1 and hotspot 2 gives 5. With
        ' no match this is -1, but the guard below keeps it from being used.
        Dim Device_Index As Integer = Hotspot_Index * 2 + 1
        If Remote_DatabaseType = 0 AndAlso Hotspot_Index >= 0 Then
            Change_Device_Status(Device_Index, Tool_Enable_Status(Tool_Index))
        End If
    End Sub

    ''' <summary>
    ''' Uses the same ID check and index-to-method mapping as Tool_5_Enable_Event, but queues the
    ''' Disable display methods.
    ''' </summary>
    Private Sub Tool_5_Disable_Event(sender As Object, e As EventArgs)
        Dim Data() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Data(0))
        Dim Received_Tool_ID As Integer = CInt(Data(1))
        If Received_Tool_ID = Tool_ID(Tool_Index) Then
            Select Case Tool_Index
                Case 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Disable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Disable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Disable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Disable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        ' As in the enable handler, index 4 queues the method named for tool 5.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Disable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Disable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Disable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Disable_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
End Class
