' Passes starting-condition unfinished and finished notifications to per-tool display methods on
' the form's thread, and retries drawing a hotspot oval on a timer. Both event handlers take a
' two-element object array as sender, holding the form's tool slot and the sending tool's ID. Only
' when that ID equals Tool_ID at the slot is the matching display method queued with BeginInvoke.
' The timer handler turns itself off, finds the hotspot whose tool name equals Tool_Name(2), and
' turns itself back on only while Display_Hotspot_Oval_3 reports failure.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Timers
Imports TELVIRIX_Logger
Imports DevExpress.Utils.MVVM.Services
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Internal
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Imaging
Imports System.Xml.Serialization
Imports System.Collections.Concurrent

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    '*************************************************************************
    'NAME:         Tool Form-Specific Handle Starting Condition Unfinished Event 
    'DATE:         02/06/20
    '*************************************************************************
    Private Sub Tool_3_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim Info As Object()
        Dim Send_Tool_ID As Integer
        Dim Form_Tool_ID As Integer
        Dim Valid_Form As Boolean
        ' The sender must be an Object array with at least two elements. Element 0 is the form's
        ' tool slot and element 1 is the sending tool's ID.
        Info = sender
        Form_Tool_ID = Info(0)
        Send_Tool_ID = Info(1)
        ' The second = is a comparison, so Valid_Form is True only when the IDs match. For
        ' example, Info = {2, 17} with Tool_ID(2) = 17 passes and goes to case 2, while Tool_ID(2)
        ' = 5 drops the event.
        Valid_Form = Send_Tool_ID = Tool_ID(Form_Tool_ID)
        If Valid_Form Then
            ' Slots 0 to 7 map to the Tool_1 to Tool_8 display methods. Any other slot matches no
            ' case and does nothing.
            Select Case Form_Tool_ID
                Case 0
                    ' BeginInvoke queues the display method on the form's thread and returns
                    ' without waiting. Any exception it raises, such as when the form has no
                    ' window handle or has been disposed, is caught and dropped, so the caller
                    ' carries on.
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try

            End Select
        End If
    End Sub

    '*************************************************************************
    'NAME:         Tool Form-Specific Handle Starting Condition Finished Event 
    'DATE:         02/06/20
    '*************************************************************************
    Private Sub Tool_3_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim Info As Object()
        Dim Send_Tool_ID As Integer
        Dim Form_Tool_ID As Integer
        Dim Valid_Form As Boolean
        ' This handler checks and dispatches the same way as the unfinished handler above. The
        ' only difference is that it queues the Finished display methods.
        Info = sender
        Form_Tool_ID = Info(0)
        Send_Tool_ID = Info(1)
        Valid_Form = Send_Tool_ID = Tool_ID(Form_Tool_ID)
        If Valid_Form Then
            Select Case Form_Tool_ID
                Case 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception
                    End Try

            End Select
        End If
    End Sub

    Private Sub Redisplay_Oval_Timer_3_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Redisplay_Oval_Timer_3.Elapsed
        Dim Hotspot_Index As Integer
        Dim Retry As Boolean
        ' Disabling the timer first stops further Elapsed calls from running while this attempt is
        ' in progress.
        Redisplay_Oval_Timer_3.Enabled = False
        logger.Debug("TIMER ERROR")
        'Get Hotspot index
        Hotspot_Index = 0
        Try
            ' The loop scans every entry, so the last name that matches wins. If nothing matches,
            ' or the array access throws, Hotspot_Index stays 0 and the first hotspot ID is used.
            For i = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(2) Then
                    Hotspot_Index = i
                End If
            Next
        Catch ex As Exception
        End Try
        ' A True result from the display call ends the retries. A False result sets Retry.
        Retry = Not Display_Hotspot_Oval_3(Current_Hotspot_ID(Hotspot_Index))
        If Retry Then
            ' Re-enabling the timer restarts its interval, so the draw is tried again once per
            ' interval until it succeeds.
            Redisplay_Oval_Timer_3.Enabled = True
        End If
    End Sub


End Class
