' Handles torque tool enable and disable notifications for this form. Each event handler receives
' an Object array in place of a sender, holding the tool index at element 0 and a Pset torque ID
' at element 1. It acts only when that ID equals Tool_ID for the tool, and then posts the same
' array to the form's UI thread. The routine it posts is one of eight per-tool display routines,
' chosen by an index from 0 to 7, so any other index is ignored. The enable display routine finds
' the tool's hotspot by name, may color its oval yellow, marks the tool as enabled and may report
' device status.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Variables"

    '------------------------------------------
    '--------------------------

#End Region
#Region "Change Torque Tool Enable Status Event"

    ''' <summary>
    ''' The real payload is the sender argument, and e is never read. For example, data {2, 15} with
    ''' Tool_ID(2) = 15 posts Tool_3_Enable_Display, but with Tool_ID(2) = 14 nothing happens.
    ''' </summary>
    Private Sub Tool_7_Enable_Event(sender As Object, e As EventArgs)
        Dim data() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CType(data(0), Integer)
        Dim Pset_Trq_ID As Integer = CInt(data(1))
        Dim Tool_Guide_In_Use As Boolean = (Pset_Trq_ID = Tool_ID(Tool_Index))
        If Tool_Guide_In_Use Then
            Select Case Tool_Index
                Case 0
                    Try
                        ' BeginInvoke queues the display routine on the UI thread and returns
                        ' without waiting. It passes the original array as sender, so the routine
                        ' reads the tool index again from element 0. Any exception raised while
                        ' posting is discarded, which drops the notification silently.
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Reached through BeginInvoke from the Case 6 branch of the enable dispatcher, so it runs on
    ''' the form's UI thread. It reads the tool index from message(0) rather than assuming index 6.
    ''' </summary>
    Private Sub Tool_7_Enable_Display(sender As Object, e As EventArgs)
        Dim message() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CType(message(0), Integer)
        Dim device As String
        Dim Hotspot_Index As Integer
        Dim found As Boolean
        Hotspot_Index = -1
        Try
            ' If several names match, the last match wins. With no match, or if the lookup throws,
            ' Hotspot_Index stays -1 and no hotspot is used.
            For i As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                ' Current_Hotspot_Tool_Name_Array is searched by the tool's name, and the matching
                ' position is then used to index Current_Hotspot_ID.
                found = Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Tool_Index)
                If found Then
                    Hotspot_Index = i
                End If
            Next
        Catch ex As Exception
        End Try
        device = Current_Pset_Multi_Device
        ' The yellow oval is drawn only when no multi-device is set for the current Pset, the
        ' tightening guide is in use for this tool, position control is 1 and a hotspot matched.
        ' Position control values 0 and 2 change nothing here.
        If device = "" Then
            If Tool_Tightening_Guide_In_Use(Tool_Index) Then
                Select Case Current_Pset_Position_Control
                    Case 0
                    Case 1
                        If Hotspot_Index >= 0 Then
                            Change_Hotspot_Oval_Color_Yellow_7(Current_Hotspot_ID(Hotspot_Index))
                        End If
                    Case 2
                End Select
            End If
        ElseIf device = "" Then
        End If
        ' The tool is marked enabled whether or not a hotspot matched and whatever the device or
        ' position mode.
        Tool_Enable_Status(Tool_Index) = 1
        ' Hotspot position maps to odd device indices, for example Hotspot_Index 2 gives 5.
        Dim Device_Index As Integer = (Hotspot_Index * 2) + 1
        ' Device status is sent only when Remote_DatabaseType is 0 and a hotspot matched.
        If Remote_DatabaseType = 0 AndAlso Hotspot_Index >= 0 Then
            ' The status sent is the value just stored, which is always 1 on this path.
            Change_Device_Status(Device_Index, Tool_Enable_Status(Tool_Index))
        End If
    End Sub
#End Region
#Region "Set Tool Enable Inactive"
    ''' <summary>
    ''' Mirrors the enable dispatcher with the same payload layout and the same Tool_ID check. It
    ''' posts one of the eight disable display routines by tool index and discards any error raised
    ''' while posting.
    ''' </summary>
    Private Sub Tool_7_Disable_Event(sender As Object, e As EventArgs)
        Dim data() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CType(data(0), Integer)
        Dim Pset_Trq_ID As Integer = CInt(data(1))
        Dim Tool_Guide_In_Use As Boolean = (Pset_Trq_ID = Tool_ID(Tool_Index))
        If Tool_Guide_In_Use Then
            Select Case Tool_Index
                Case 0
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
#End Region

End Class
