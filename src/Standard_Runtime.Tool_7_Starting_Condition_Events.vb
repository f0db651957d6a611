' Routes starting-condition notifications raised by the tool runtimes to the matching per-tool
' display routines on the form's thread, and retries drawing the barcode tool's hotspot oval until
' it succeeds. Both routing handlers expect the sender to be an object array holding the tool's
' DLL_Number and the ID of the tool that raised the notification. They act only when that ID
' equals the current Tool_ID for that number. The finished and unfinished handlers have the same
' shape and differ only in which family of display methods they post to. The timer handler looks
' up the barcode tool's slot in the current hotspot arrays and re-arms itself while the draw keeps
' failing.
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors
Imports HslCommunication
Imports HslCommunication.Profinet.Omron
Imports Newtonsoft.Json
Imports System.Timers

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Handles a finished notification; sender must be an Object array of at least two elements,
    ''' element 0 castable to DLL_Number and element 1 to Integer, or the casts throw before any
    ''' dispatch.
    ''' </summary>
    Private Sub Tool_7_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim objSender As Object() = CType(sender, Object())
        Dim DLL_Number As DLL_Number = CType(objSender(0), DLL_Number)
        Dim source_DLL_ID As Integer = CType(objSender(1), Integer)
        ' Notifications whose ID differs from the registered Tool_ID for that tool number are
        ' ignored, so an event from another tool instance changes nothing on screen; a DLL_Number
        ' outside the listed cases is also ignored.
        If source_DLL_ID = Tool_ID(DLL_Number) Then
            Select Case DLL_Number
                Case DLL_Number.Muster_Detection_Runtime
                    ' Each case builds an EventHandler for its tool's display method and passes
                    ' the whole sender array as the single argument, so the display method
                    ' receives it as its sender and can read the same fields.
                    Dim dd As New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display)
                    Dim args() As Object = {sender}
                    Try
                        ' BeginInvoke posts the call to the form's thread and returns without
                        ' waiting; if posting throws, the exception is swallowed and this
                        ' notification is not shown.
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Conveyance_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Carton_Volume_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Article_Detection_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Barcode_Hotspot_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Overlap_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Barcode_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Hopper_Fill_Level_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Retry loop for drawing the barcode tool's hotspot oval, driven by this timer's interval.
    ''' </summary>
    Private Sub Redisplay_Oval_Timer_7_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Redisplay_Oval_Timer_7.Elapsed
        ' Disabled first so the timer does not fire again while this run is in progress; it is
        ' re-enabled only when the draw fails, so a successful draw ends the retries.
        Redisplay_Oval_Timer_7.Enabled = False
        logger.Write("Redisplay_Oval_Timer_7_Elapsed")
        Dim tool_Index As Integer = DLL_Number.Barcode_Runtime
        Dim hotspot_Index As Integer = 0
        Try
            ' Finds the position of the barcode tool's name in the current hotspot name array;
            ' that index then selects the matching entry of Current_Hotspot_ID.
            Dim secondary_tool_name_array_elements As Integer = Current_Hotspot_Tool_Name_Array.Length - 1
            For i = 0 To secondary_tool_name_array_elements
                Dim Tool_Identifier_Matches As Boolean = Current_Hotspot_Tool_Name_Array(i) = Tool_Name(tool_Index)
                If Tool_Identifier_Matches = True Then
                    ' There is no Exit For, so the last match wins: with names {A, B, B} and a
                    ' tool name of B the index ends at 2. With no match, or if the lookup throws,
                    ' it stays 0 and the first hotspot ID is used.
                    hotspot_Index = i
                End If
            Next
        Catch ex As Exception
        End Try
        ' A False result means the oval was not drawn, and the timer then runs again after its
        ' interval.
        Dim is_oval_good As Boolean = Display_Hotspot_Oval_7(Current_Hotspot_ID(hotspot_Index))
        If is_oval_good = False Then
            Redisplay_Oval_Timer_7.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same routing as the finished handler, with the same sender layout and ID check, but posting
    ''' to each tool's unfinished display method.
    ''' </summary>
    Private Sub Tool_7_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim objSender As Object() = CType(sender, Object())
        Dim DLL_Number As DLL_Number = CType(objSender(0), DLL_Number)

        Dim source_DLL_ID As Integer = CType(objSender(1), Integer)
        ' Mismatched IDs and unlisted tool numbers fall through with no display update.
        If source_DLL_ID = Tool_ID(DLL_Number) Then
            Select Case DLL_Number
                Case DLL_Number.Muster_Detection_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Conveyance_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Carton_Volume_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Article_Detection_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Barcode_Hotspot_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Overlap_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Barcode_Runtime
                    ' Barcode_Runtime maps to the tool 7 display, the same tool this file's oval
                    ' timer serves.
                    Dim dd As New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
                Case DLL_Number.Hopper_Fill_Level_Runtime
                    Dim dd As New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display)
                    Dim args() As Object = {sender}
                    Try
                        BeginInvoke(dd, args)
                    Catch ex As Exception
                    End Try
                    Exit Select
            End Select
        End If

    End Sub
End Class
