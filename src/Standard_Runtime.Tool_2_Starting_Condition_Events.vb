' Routes per-slot "starting conditions finished" and "unfinished" events to display handlers on
' the form's thread, and runs a self-stopping timer that retries showing a hotspot oval. Each
' event carries an Object array whose element 0 is a tool slot and element 1 a tool ID. The event
' is dropped unless that ID still equals Tool_ID for the slot. Otherwise BeginInvoke queues the
' numbered display handler for that slot, passing the same array as sender. The timer turns itself
' off on each tick and turns back on only while the oval display call keeps returning False.
Imports System.IO.Ports
Imports TELVIRIXDatabase
Imports DevExpress.Data.Macros
Imports DevExpress.Utils
Imports System.Data.SQLite
Imports System.Timers
Imports TELVIRIX_Logger
Imports Newtonsoft.Json

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_2_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim Tool_Slot As Integer
        Dim Tool_ID_Function_Return_Value As Integer
        Dim Sender_Value_0_Integer As Integer

        ' The sender must be an Object array with at least two elements that convert to Integer,
        ' and element 0 is also used as an index into Tool_ID.
        Sender_Value_0_Integer = CInt(CType(sender, Object())(0))
        Tool_Slot = Sender_Value_0_Integer

        Tool_ID_Function_Return_Value = CInt(CType(sender, Object())(1))
        ' Drops stale events: if slot 1 now holds tool ID 42 but the event carries 41, nothing is
        ' displayed.
        If Tool_ID_Function_Return_Value = Tool_ID(Tool_Slot) Then
            ' Handler numbers are the slot plus one, so slot 0 goes to the Tool_1 handler, and any
            ' slot outside 0 to 7 is ignored.
            Select Case Tool_Slot
                Case 0
                    Try
                        ' BeginInvoke only queues the handler on the form's thread and returns at
                        ' once. Anything it throws while queuing is swallowed, so that display
                        ' update is silently skipped.
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If

        Exit Sub

    End Sub

    Private Sub Redisplay_Oval_Timer_2_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Redisplay_Oval_Timer_2.Elapsed
        Dim Tool_Index As Integer
        Dim i As Integer
        Dim Hotspot_Index As Integer
        Dim Redisplay_Ovals_Value_Boolean As Boolean

        ' Disabling the timer first stops further ticks while this one runs, and it stays off
        ' unless the display below fails.
        Redisplay_Oval_Timer_2.Enabled = False

        logger.Info(String_Table_Function(893888))
        ' The index is fixed at 1, so the search always matches against Tool_Name(1).
        Tool_Index = 1
        Hotspot_Index = 0

        Try
            ' The last matching name wins. With no match, or if the loop throws, Hotspot_Index keeps its
            ' value, and with no match that is 0.
            For i = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Tool_Index) Then
                    Hotspot_Index = i
                End If
            Next
        Catch ex As Exception
        End Try

        ' The timer is re-enabled only when the display call returns False. For example, a False
        ' on this tick leads to another attempt on the next elapse, and a True ends the retries.
        Redisplay_Ovals_Value_Boolean = Not Display_Hotspot_Oval_2(Current_Hotspot_ID(Hotspot_Index))

        If Redisplay_Ovals_Value_Boolean = True Then
            Redisplay_Oval_Timer_2.Enabled = True
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Works the same way as the finished event but queues the per-slot "unfinished" display
    ''' handlers, with the same sender layout and tool ID check.
    ''' </summary>
    Private Sub Tool_2_Starting_Conditions_Unfinished_Event(ByVal sender As Object, ByVal e As EventArgs)
        Dim Tool_Slot As Integer
        Dim j As Integer
        Dim Tool_ID_Function_Return_Value As Integer
        Dim Sender_Value_0_Integer As Integer

        Sender_Value_0_Integer = CInt(CType(sender, Object())(0))
        Tool_Slot = Sender_Value_0_Integer

        Tool_ID_Function_Return_Value = CInt(CType(sender, Object())(1))

        ' An event whose tool ID no longer matches the slot's current Tool_ID is ignored, so a
        ' tool swapped out after raising it shows nothing.
        If Tool_ID_Function_Return_Value = Tool_ID(Tool_Slot) Then
            Select Case Tool_Slot
                Case 0
                    Try
                        ' The same sender array reaches the display handler, which receives the
                        ' slot and tool ID unchanged.
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If

        Exit Sub

    End Sub

End Class
