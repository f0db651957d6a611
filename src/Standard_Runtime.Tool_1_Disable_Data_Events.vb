' Handles tool disable and tool data events for the tool slots 0 to 7 on the runtime form. Each
' event arrives with an Object array as sender: index 0 is the tool location, index 1 the tool ID,
' and data events also carry a payload at index 2. A handler moves the event to the UI thread and
' calls the display routine for that location, but only when the ID matches the one stored in
' Tool_ID for that slot. Data events are also dropped unless the type-01 pset status flag is set.
Imports System.Net.Sockets
Imports HslCommunication
Imports SuperTcpClientDemo
Imports System.IO.Ports
Imports System.Timers
Imports DevExpress.XtraCharts
Imports HslCommunication.Profinet.Siemens
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Management
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.Data.WcfLinq.Helpers
Imports System.Data.SQLite
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Cryptography

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Filters and dispatches a disable event: the same array is passed on as sender, so the
    ''' display routine can read the location from it again.
    ''' </summary>
    Private Sub Tool_1_Disable_Event(sender As Object, e As EventArgs)

        Dim data() As Object = sender
        Dim Tool_Location As Integer = data(0)
        Dim Tool_ID_1 As Integer = data(1)
        ' A stale or mismatched ID gives False and the event is ignored. For example, data = {2,
        ' 7} dispatches only if Tool_ID(2) is 7.
        Dim Enable_Display_Status As Boolean = Tool_ID_1 = Tool_ID(Tool_Location)
        'Below is to check for switch ID and swap display
        If Enable_Display_Status = True Then
            ' Locations outside 0 to 7 match no case and do nothing. Invoke blocks the calling
            ' thread until the UI handler finishes, while BeginInvoke only queues it; either call
            ' can throw, for example once the form's handle is gone, and that exception is
            ' swallowed.
            Select Case Tool_Location
                Case 0
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_1_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_3_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_7_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_8_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. It clears the tool's enable flag and refreshes the matching hotspot
    ''' indicator.
    ''' </summary>
    Private Sub Tool_1_Disable_Display(sender As Object, e As EventArgs)

        Dim data() As Object = sender
        Dim Tool_Location As Integer = data(0)

        ' If the tool name is not found, or the hotspot array is Nothing, location stays -1 and no
        ' indicator is updated. If the name appears more than once, the last match is used.
        Dim location As Integer = -1
        Try
            ' The lookup compares against Tool_Name for this location, so the tool name must
            ' already be loaded. A Nothing array throws here, is caught, and location stays -1.
            For i As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Tool_Location) Then
                    location = i
                End If
            Next
        Catch ex As Exception
        End Try

        Dim Temp_Indicator As Boolean = Tool_Tightening_Guide_In_Use(Tool_Location)

        ' The flag is set to zero even when no hotspot matches, so the stored status changes even
        ' if nothing on screen is updated.
        Tool_Enable_Status(Tool_Location) = 0

        Dim Display_ID As Integer
        ' For example, hotspot slot 2 gives Display_ID = 5, the second indicator of that slot's pair.
        Display_ID = location * 2 + 1 '2 indicator different display one for category one is red waitinig icon, the other is the live data icon

        Dim DT_Type As Integer
        DT_Type = Remote_DatabaseType
        ' The indicator is only redrawn when the remote database type is 0 and a slot was found.
        ' This also keeps the value -1 from a failed lookup, which reaches Display_ID, away from
        ' Change_Device_Status.
        If DT_Type = 0 AndAlso location >= 0 Then
            Change_Device_Status(Display_ID, Tool_Enable_Status(Tool_Location))
        End If
    End Sub
    ''' <summary>
    ''' Same ID filter and per-location dispatch as the disable handler. The difference is that the
    ''' whole event is dropped while Current_Pset_Type01_Status is False.
    ''' </summary>
    Private Sub Tool_1_Data_Event(sender As Object, e As EventArgs)
        Dim type01_flag As Boolean = Current_Pset_Type01_Status

        If type01_flag = True Then
            Dim data() As Object = sender
            Dim Tool_Location As Integer = data(0)
            Dim Tool_ID_1 As Integer = data(1)
            Dim Enable_Display_Status As Boolean = Tool_ID_1 = Tool_ID(Tool_Location)
            'Below is to check for switch ID and swap display
            If Enable_Display_Status = True Then
                ' As with disable events, each location picks either a blocking Invoke or a queued
                ' BeginInvoke. Failures are silently ignored, and locations outside 0 to 7 are
                ' ignored.
                Select Case Tool_Location
                    Case 0
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_1_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 1
                        Try
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 2
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_3_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 3
                        Try
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 4
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_5_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 5
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_6_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 6
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_7_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 7
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_8_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                End Select
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Chooses how to show the payload at index 2 from the current pset's multi-device mode string.
    ''' The location at index 0 is passed on as DT.
    ''' </summary>
    Private Sub Tool_1_Data_Display(sender As Object, e As EventArgs)

        Dim data() As Object = sender
        Dim DT As Integer = data(0)
        Dim Multi_Device As String = Current_Pset_Multi_Device
        ' Only the exact strings "Bolt-up" and "Prevailing Torque Removal" are handled. Any other
        ' mode, including Nothing, shows no data.
        Select Case Multi_Device
            Case "Bolt-up"
                Tool_1_Multi_Device_Type1_Data_Display(DT, data(2))
            Case "Prevailing Torque Removal"
                Tool_1_Multi_Device_Type2_Data_Display(DT, data(2))
        End Select
    End Sub

End Class
