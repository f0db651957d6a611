' Routes starting-condition "finished" and "unfinished" reports to per-tool display routines on
' the form's UI thread, and keeps retrying the drawing of a hotspot oval for tool slot 7 on a
' timer. Both event handlers unpack an Object array sender and check the reported result ID
' against the Tool_ID stored for that slot. When they match, the handler posts the display routine
' for that slot with BeginInvoke and passes the original array along. The timer handler turns
' itself off, finds the hotspot entry whose tool name equals Tool_Name(7), and turns itself back
' on only while Display_Hotspot_Oval_8 reports failure.
Imports System.IO.Ports
Imports System.Threading
Imports Vision_Inspection
Imports System.Timers
Imports TELVIRIX_Logger
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Starting Conditions Events"

    Private Sub Tool_8_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        ' The sender is an Object array with the tool slot in Event_Data(0) and the result ID in
        ' Event_Data(1). The whole array is passed on to the display handler unchanged.
        Dim Event_Data As Object() = CType(sender, Object())
        ' CInt runs outside any Try, so an Event_Data element that cannot be converted to Integer
        ' throws out of this handler.
        Dim Tool_Name_ID As Integer = CInt(Event_Data(0))
        Dim Result_Name_ID As Integer = CInt(Event_Data(1))

        ' Only a report whose result ID matches this slot's Tool_ID is acted on, and any other
        ' report is dropped. This lookup comes before the Select and outside any Try, so
        ' Event_Data(0) must be a valid index into Tool_ID.
        Dim Tool_ID_Matches As Boolean = (Result_Name_ID = Tool_ID(Tool_Name_ID))

        If Tool_ID_Matches Then
            ' Slots 0 to 7 map in order to the Tool_1 to Tool_8 display routines. A slot that is a
            ' valid Tool_ID index but above 7 falls into the empty Case Else, and nothing is shown
            ' for it.
            Select Case Tool_Name_ID

                Case 0 '1st tool
                    Try
                        ' BeginInvoke queues the routine on the UI thread and returns at once.
                        ' Because the delegate is an EventHandler and the argument array has one
                        ' element, WinForms calls the routine with that element as sender and
                        ' EventArgs.Empty as e. If BeginInvoke throws, for example because the
                        ' form has no window handle, the exception is swallowed and the report is
                        ' lost.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 1 '2nd tool
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 2 '3rd tool
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 3 '4th tool 
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 4 '5th tool 
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 5 '6th tool 
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 6 '7th tool 
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 7 '8th tool 
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case Else

            End Select

        End If

    End Sub

    Private Sub Tool_8_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim Event_Data As Object() = CType(sender, Object())
        Dim Tool_Name_ID As Integer = CInt(Event_Data(0))
        Dim Result_Name_ID As Integer = CInt(Event_Data(1))

        ' As in the finished handler, a report whose result ID differs from the slot's Tool_ID is
        ' ignored. Event_Data(0) must index Tool_ID, or this line throws.
        Dim Tool_ID_Matches As Boolean = (Result_Name_ID = Tool_ID(Tool_Name_ID))

        If Tool_ID_Matches Then
            ' Each slot from 0 to 7 posts its own Unfinished display routine with the same
            ' one-element argument array, so that routine receives the original Event_Data array
            ' as its sender.
            Select Case Tool_Name_ID

                Case 0 '1st tool
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 1 '2nd tool
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 2 '3rd tool
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 3 '4th tool 
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 4 '5th tool 
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 5 '6th tool 
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 6 '7th tool 
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 7 '8th tool 
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case Else

            End Select

        End If

    End Sub

#End Region

    Private Sub Redisplay_Oval_Timer_8_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Redisplay_Oval_Timer_8.Elapsed

        ' Disabling the timer first stops further Elapsed events during this attempt. The timer is
        ' re-enabled further down only when the draw fails.
        Redisplay_Oval_Timer_8.Enabled = False
        logger.Info("Redisplay oval timer 8 elapsed")

        Dim Redisplay_Oval As Boolean
        ' Index 7 is the eighth tool slot, the one this timer and Display_Hotspot_Oval_8 serve.
        Dim Tool_Index As Integer = 7
        Dim Hotspot_Index As Integer = 0

        Try
            ' The loop keeps the last match, so the highest index wins when several entries share
            ' a name. For example, with names {"A","B","B"} and Tool_Name(7) = "B", Hotspot_Index
            ' ends at 2. If nothing matches, or the array is Nothing and the exception is caught,
            ' Hotspot_Index stays 0.
            For y As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                If (Current_Hotspot_Tool_Name_Array(y) = Tool_Name(Tool_Index)) Then
                    'Multiple entries can reference same hotspot
                    Hotspot_Index = y
                End If
            Next
        Catch ex As Exception
        End Try

        ' Display_Hotspot_Oval_8 returns True when it draws the oval, so Redisplay_Oval is True
        ' only after a failed draw. This lookup runs outside the Try, so an empty
        ' Current_Hotspot_ID throws here.
        Redisplay_Oval = Not Display_Hotspot_Oval_8(Current_Hotspot_ID(Hotspot_Index))

        If Redisplay_Oval Then
            ' Re-enabling the timer schedules another attempt after its interval, and this repeats
            ' until a draw succeeds.
            Redisplay_Oval_Timer_8.Enabled = True
        End If

    End Sub

End Class
