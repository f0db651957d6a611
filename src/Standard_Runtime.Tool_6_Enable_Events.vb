' Receives tool enable and disable notifications whose sender is an object array holding a
' controller index and a tool ID, and routes each one to the matching per-controller display
' handler on the form's UI thread. The event handlers drop any notification whose tool ID differs
' from the one stored for that controller, then pass the same array on as the display handler's
' sender. The enable display handler finds the tool's hotspot by name, may recolour it, marks the
' controller's tool as enabled and refreshes the linked device status.
Imports TELVIRIX.HiDPI
Imports System.Drawing.Drawing2D
Imports HslCommunication
Imports HslCommunication.Profinet.Siemens
Imports HslCommunication.Profinet.AllenBradley
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraWizard
Imports DevExpress.Utils
Imports TELVIRIX_Logger
Imports DevExpress.Data.Helpers
Imports DevExpress.CodeParser
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json
Imports System.Timers

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Parameters(0) is the controller index and Parameters(1) the tool ID; an index outside 0 to
    ''' 7, or a tool ID not equal to Me.Tool_ID for that controller, leaves the call with no effect.
    ''' </summary>
    Private Sub Tool_6_Enable_Event(sender As Object, e As EventArgs)
        Dim Parameters() As Object = sender
        Dim Controller_Index As Integer = Parameters(0)
        Dim Tool_ID As Integer = Parameters(1)
        If Tool_ID = Me.Tool_ID(Controller_Index) Then
            Select Case Controller_Index
                Case 0
                    Try
                        ' Invoke blocks this thread until the display handler has run on the UI
                        ' thread, while the BeginInvoke branches (controllers 2, 6 and 7) queue it
                        ' and return at once; any exception raised while marshalling, or by the
                        ' handler under Invoke, is swallowed.
                        Invoke(New EventHandler(AddressOf Tool_1_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Invoke(New EventHandler(AddressOf Tool_2_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Invoke(New EventHandler(AddressOf Tool_4_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Invoke(New EventHandler(AddressOf Tool_5_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Invoke(New EventHandler(AddressOf Tool_6_Enable_Display), sender)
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
    ''' Runs on the UI thread and reads only the controller index from the array, because the caller
    ''' has already checked the tool ID.
    ''' </summary>
    Private Sub Tool_6_Enable_Display(sender As Object, e As EventArgs)
        Dim Parameters() As Object = sender
        Dim Controller_Index As Integer = Parameters(0)

        Dim Multi_Device_String As String
        Dim Current_Hotspot_Tool_Position As Integer
        Dim Current_Pset_Tool_Position_Control As Integer
        Dim Current_Device_Index As Integer
        Dim Database_Type As Integer

        ' Position -1 (no hotspot or status update) is kept when no hotspot name matches, or when
        ' the name array is Nothing and the loop throws.
        Current_Hotspot_Tool_Position = -1
        Try
            ' The loop does not stop at the first match, so if a tool name appears more than once
            ' the last matching position wins.
            For Current_Tool_Index As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Current_Tool_Index) = Tool_Name(Controller_Index) Then
                    Current_Hotspot_Tool_Position = Current_Tool_Index
                End If
            Next
        Catch ex As Exception
        End Try

        '-------------------0.Update Survay---------------------
        Multi_Device_String = Current_Pset_Multi_Device
        ' The hotspot is recoloured only in the first multi-device mode, only when the tightening
        ' guide is on for this controller, and only for position control 1; position-control
        ' values 0 and 2, and the second mode, change nothing here.
        Select Case Multi_Device_String
            Case "PLACEHOLDER_1"
                If Tool_Tightening_Guide_In_Use(Controller_Index) Then
                    Current_Pset_Tool_Position_Control = Current_Pset_Position_Control
                    Select Case Current_Pset_Tool_Position_Control
                        Case 0
                        Case 1
                            If Current_Hotspot_Tool_Position >= 0 Then Change_Hotspot_Oval_Color_Yellow_6(Current_Hotspot_ID(Current_Hotspot_Tool_Position))
                        Case 2
                    End Select
                End If
            Case "PLACEHOLDER_2"
        End Select

        ' The status is set to 1 even when no hotspot was found, so the enabled state is recorded
        ' whether or not the display update below happens.
        Tool_Enable_Status(Controller_Index) = 1
        ' Each hotspot maps to an odd device slot: position 0 gives 1 and position 2 gives 5.
        ' Position -1 would give -1, which is why the call below is guarded.
        Current_Device_Index = Current_Hotspot_Tool_Position * 2 + 1

        '-------------------3.Update Display---------------------
        Database_Type = Remote_DatabaseType
        ' Only database type 0 pushes the status to the device display; any other type leaves the
        ' display untouched.
        Select Case Database_Type
            Case 0
                If Current_Hotspot_Tool_Position >= 0 Then Change_Device_Status(Current_Device_Index, Tool_Enable_Status(Controller_Index))
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors the enable event for disable notifications, with the same array layout, the same
    ''' tool ID check and the same swallowing of exceptions.
    ''' </summary>
    Private Sub Tool_6_Disable_Event(sender As Object, e As EventArgs)
        Dim Parameters() As Object = sender
        Dim Controller_Index As Integer = Parameters(0)
        Dim Tool_ID As Integer = Parameters(1)
        If Tool_ID = Me.Tool_ID(Controller_Index) Then
            Select Case Controller_Index
                Case 0
                    Try
                        Invoke(New EventHandler(AddressOf Tool_1_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Invoke(New EventHandler(AddressOf Tool_2_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Invoke(New EventHandler(AddressOf Tool_3_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Invoke(New EventHandler(AddressOf Tool_4_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Invoke(New EventHandler(AddressOf Tool_5_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        ' Controller 5 is the only disable case queued with BeginInvoke; every
                        ' other disable case waits for its handler to finish.
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Invoke(New EventHandler(AddressOf Tool_7_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Invoke(New EventHandler(AddressOf Tool_8_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

End Class
