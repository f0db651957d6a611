' Routes tool starting-condition notifications to per-tool display methods on the form's UI
' thread, and keeps retrying the hotspot oval for the tool at index 3 until it draws. The finished
' and unfinished handlers unpack an object array passed as sender, made of a tool index and a tool
' ID. They drop notifications whose ID no longer matches Tool_ID at that index, then BeginInvoke
' the display method for that tool with the same array. The timer handler stops itself, finds the
' hotspot slot for the tool, and restarts only if Display_Hotspot_Oval_4 returns False.
Imports TELVIRIX_Logger

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_4_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        ' The sender carries the payload, not the raising object. Element 0 is a zero-based tool
        ' index (0 maps to Tool_1, 7 to Tool_8), and element 1 is the tool ID it was raised for.
        Dim args() As Object = sender
        Dim tool_idx As Integer = args(0)
        Dim Current_Tool_ID As Integer = args(1)

        ' Notifications for a tool whose ID has since changed are dropped. For example, args {3,
        ' 42} reaches the Tool_4 display only while Tool_ID(3) is 42. An index outside 0 to 7
        ' matches no Case and does nothing.
        If Current_Tool_ID = Tool_ID(tool_idx) Then
            Select Case tool_idx
                Case 3
                    Try
                        ' BeginInvoke queues the display on the UI thread without waiting. Because
                        ' the delegate is an EventHandler and one argument is passed, the display
                        ' method receives the original array as its sender and EventArgs.Empty as
                        ' e. If BeginInvoke throws, the exception is ignored and the notification
                        ' is lost.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Handles the tool at index 3, which is tool 4.
    ''' </summary>
    Private Sub Redisplay_Oval_Timer_4_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Redisplay_Oval_Timer_4.Elapsed
        ' The timer is disabled before any work, so another Elapsed event does not start while
        ' this attempt is still drawing.
        Redisplay_Oval_Timer_4.Enabled = False
        logger.Log_Message("timed")

        Dim tool_idx As Integer = 3
        ' If no name matches, slot 0 is used. The loop does not stop at the first hit, so when
        ' several slots match, the last one wins.
        Dim Hotspot_Idx As Integer = 0

        ' Any exception during the search, such as a Nothing array, is ignored, and Hotspot_Idx
        ' keeps whatever value it had reached.
        Try
            For i As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(tool_idx) Then
                    Hotspot_Idx = i
                End If
            Next
        Catch ex As Exception
        End Try

        ' The timer is re-armed only when drawing fails, so attempts repeat at the timer's
        ' interval until one succeeds.
        If Display_Hotspot_Oval_4(Current_Hotspot_ID(Hotspot_Idx)) = False Then
            Redisplay_Oval_Timer_4.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the finished handler, with the same payload, ID check and UI-thread dispatch, but
    ''' targets the unfinished display methods.
    ''' </summary>
    Private Sub Tool_4_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim args() As Object = sender
        Dim tool_idx As Integer = args(0)
        Dim Current_Tool_ID As Integer = args(1)

        ' The stale-ID rule is the same as in the finished handler: with args {0, 7}, Tool_1's
        ' unfinished display runs only if Tool_ID(0) is 7.
        If Current_Tool_ID = Tool_ID(tool_idx) Then
            Select Case tool_idx
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Select
            End Select
        End If

    End Sub

End Class
