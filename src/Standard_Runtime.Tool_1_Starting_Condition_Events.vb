' Routes tool starting-condition events to per-tool display routines on the form's thread, and
' retries showing a hotspot oval from a timer. Each event's sender is an object array holding a
' tool index (0 to 7) and a tool ID. The event is acted on only when that ID matches the one
' stored in Tool_ID for that index. It is then queued with BeginInvoke to the finished or
' unfinished display routine for that tool. The oval timer switches itself off while it works and
' is switched back on only when the display fails, so it repeats until one attempt succeeds.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Handles all eight tool indexes, not only the first; an index outside 0 to 7 matches no Case
    ''' and nothing is shown.
    ''' </summary>
    Private Sub Tool_1_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim Tool_Array As Object() = DirectCast(sender, Object())

        Dim Tool As Integer = CType(Tool_Array(0), Integer)
        Dim Received_Tool_ID As Integer = CType(Tool_Array(1), Integer)
        Dim Starting_Conditions_Met As Boolean = False

        ' An ID that differs from the stored one for this tool drops the event, so a mismatched
        ' event never reaches the display.
        If Received_Tool_ID = Tool_ID(Tool) Then
            Starting_Conditions_Met = True
        End If

        If Starting_Conditions_Met Then
            Select Case Tool
                Case 0
                    Try
                        ' The display routine gets the original tool array as its sender, so it
                        ' can read the same index and ID. Any exception raised while queuing is
                        ' discarded and that display is skipped.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

    Private Sub Redisplay_Oval_Timer_1_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Redisplay_Oval_Timer_1.Elapsed
        Dim Tool As Integer
        Dim Hotspot_Index As Integer
        Dim Hotspot_Index_Of_Interest As Integer
        Dim Match_Found As Boolean

        ' Disabled first so the timer does not raise Elapsed again while this attempt is running.
        Redisplay_Oval_Timer_1.Enabled = False

        logger.Info("Redisplay oval timer elapsed")
        Tool = 0
        Hotspot_Index_Of_Interest = 0

        Try
            ' Tool is fixed at 0, so this looks for hotspots named after the first tool. The last
            ' match wins: with names {"A","B","A"} and Tool_Name(0) = "A", the index is 2. With no
            ' match the index stays 0. An exception part way through keeps whatever match was
            ' found before it.
            For Hotspot_Index = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                Match_Found = (Current_Hotspot_Tool_Name_Array(Hotspot_Index) = Tool_Name(Tool))

                If Match_Found Then
                    Hotspot_Index_Of_Interest = Hotspot_Index
                End If
            Next
        Catch ex As Exception
        End Try

        Dim Display_Result As Boolean = Display_Hotspot_Oval_1(Current_Hotspot_ID(Hotspot_Index_Of_Interest))
        ' A failed display re-enables the timer, so the attempt repeats after the next interval. A
        ' successful one leaves the timer off.
        If Display_Result = False Then
            Redisplay_Oval_Timer_1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the finished handler's index and ID check, but queues the unfinished display routine
    ''' for the matching tool.
    ''' </summary>
    Private Sub Tool_1_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim Tool_Array As Object() = DirectCast(sender, Object())

        Dim Tool As Integer = CType(Tool_Array(0), Integer)
        Dim Received_Tool_ID As Integer = CType(Tool_Array(1), Integer)
        Dim Starting_Conditions_Met As Boolean = False

        If Received_Tool_ID = Tool_ID(Tool) Then
            Starting_Conditions_Met = True
        End If

        If Starting_Conditions_Met Then
            Select Case Tool
                Case 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

End Class
