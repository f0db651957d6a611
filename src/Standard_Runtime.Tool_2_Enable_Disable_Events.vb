' Handles enable, disable and disconnect notifications for numbered tool controllers on the
' runtime form. Each notification passes an Object array as sender, with the controller number at
' index 0 and, for enable and disable, a tool ID at index 1. The event handlers compare that ID
' with Tool_ID for the controller. On a match, they queue that controller's display routine on the
' form's thread with BeginInvoke, passing the same array along. The display routines update the
' shared status arrays, which are indexed by controller number, and the matching hotspot.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Zeroes both status entries, so a disconnected controller also reads as not enabled.
    ''' </summary>
    Private Sub Tool_2_Disconnected_Display(sender As Object, e As System.EventArgs)
        Dim Tool_Disconnected As Object() = CType(sender, Object())
        Dim Driver_Controller_No As Integer = CInt((Tool_Disconnected(0)))
        Tool_Connect_Status(Driver_Controller_No) = 0
        Tool_Enable_Status(Driver_Controller_No) = 0
    End Sub

    Private Sub Tool_2_Enable_Event(sender As Object, e As EventArgs)
        Dim Tool_Disable As Object() = CType(sender, Object())
        Dim Driver_Controller_No As Integer = CInt((Tool_Disable(0)))
        Dim Device_No As Integer = CInt((Tool_Disable(1)))
        Dim Multi_Device_Status As Boolean = False ' Default value

        ' Notifications whose device number is not the ID currently assigned to this controller
        ' are dropped, so they never touch the display.
        If Device_No = Tool_ID(Driver_Controller_No) Then
            Multi_Device_Status = True
        End If

        If Multi_Device_Status = True Then
            ' Controller numbers 0 to 7 each map to their own Tool_N_Enable_Display, and any other
            ' number is ignored.
            Select Case Driver_Controller_No
                Case 0
                    Try
                        ' BeginInvoke queues the call on the form's thread and returns at once.
                        ' Any exception it raises, such as when the form's handle does not exist
                        ' yet, is swallowed and the update is lost.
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
    ''' Runs on the form's thread for controller 1. It locates the hotspot for this controller's
    ''' tool name, recolors it when guidance applies, records the enabled state and reports it to
    ''' the parent form.
    ''' </summary>
    Private Sub Tool_2_Enable_Display(sender As Object, e As EventArgs)
        Dim Tool_Enable As Object() = CType(sender, Object())
        Dim Driver_Controller_No As Integer = CInt((Tool_Enable(0)))
        Dim Device_No As Integer = -1
        Dim Parent_Form_Device_No As Integer
        Dim Tool_ID_Index As Integer

        Try
            ' The last hotspot whose tool name matches wins. With no match, Device_No stays -1, so
            ' no hotspot is recolored and no status is reported.
            For Tool_ID_Index = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Tool_ID_Index) = Tool_Name(Driver_Controller_No) Then
                    Device_No = Tool_ID_Index
                End If
            Next
        Catch ex As Exception

        End Try

        Select Case Current_Pset_Multi_Device
            Case ""
                ' The hotspot is recolored only when no multi-device pset is active, the
                ' controller uses the tightening guide and position control is 1. Modes 0 and 2
                ' leave the hotspot unchanged.
                Dim Tool_Tightening_Guide_In_Use_Status As Boolean = Tool_Tightening_Guide_In_Use(Driver_Controller_No)
                If Tool_Tightening_Guide_In_Use_Status = True Then
                    Select Case Current_Pset_Position_Control
                        Case 0

                        Case 1
                            If Device_No >= 0 Then Change_Hotspot_Oval_Color_Yellow_2(Current_Hotspot_ID(Device_No))
                        Case 2

                    End Select
                End If
            Case ""

        End Select

        ' Set even when no hotspot matched, so the enabled state does not depend on the display.
        Tool_Enable_Status(Driver_Controller_No) = 1

        ' Maps hotspot indices to odd parent device numbers: index 0 gives 1, and index 3 gives 7.
        ' With no match, -1 gives -1, and the guard below stops that value from being reported.
        Parent_Form_Device_No = (Device_No * 2) + 1

        ' Device status is reported only for database type 0.
        Select Case Remote_DatabaseType
            Case 0
                If Device_No >= 0 Then Change_Device_Status(Parent_Form_Device_No, Tool_Enable_Status(Driver_Controller_No))
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the enable handler for disable notifications. The tool ID must equal Tool_ID for the
    ''' controller, controllers 0 to 7 go to their Tool_N_Disable_Display with the same sender
    ''' array, and failures from BeginInvoke are swallowed.
    ''' </summary>
    Private Sub Tool_2_Disable_Event(sender As Object, e As EventArgs)
        Dim Tool_Disable As Object() = CType(sender, Object())
        Dim Driver_Controller_No As Integer = CInt((Tool_Disable(0)))
        Dim Current_Connected_Tool_ID As Integer = CInt((Tool_Disable(1)))
        Dim Multi_Device_Status As Boolean = False ' Default value

        If Current_Connected_Tool_ID = Tool_ID(Driver_Controller_No) Then
            Multi_Device_Status = True
        End If

        If Multi_Device_Status = True Then
            Select Case Driver_Controller_No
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
End Class
