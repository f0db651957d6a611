' Ends a station session when the exit button is pressed: it records the outgoing user, stops
' every attached device group, halts local database uploading when it is in use, and then enables
' Exit_Timer. The caller's role decides the route. The literal role in the first Case skips all
' checks. For any other role, element 8 of User_Module_Enable_Array decides: 0 requires a
' successful Permission dialog, 1 shuts down directly, and any other value does nothing. The
' shutdown sequence is written out three times, once per route, and the copies are identical, so a
' change to the device order or the timer handling must be made in all three. The sequence reads
' and changes form-level state: the Current_User_* fields, the device arrays and the two timers.
Imports System.Net.NetworkInformation
Imports System.Xml.Serialization
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting
Imports FluentFTP
Imports HslCommunication
Imports Newtonsoft.Json
Imports Sygole.HFReader

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs on the UI thread for each click. Every device Stop_Work call is wrapped in its own
    ''' empty Try/Catch, so a device that throws or has already stopped cannot keep the devices
    ''' after it from being stopped, and cannot keep Exit_Timer from being enabled.
    ''' </summary>
    Private Sub Exit_System_SimpleButton_Click(sender As System.Object, e As System.EventArgs) Handles Exit_System_SimpleButton.Click
        ' Matching is an exact, case-sensitive string comparison on User_Role, so a role that
        ' differs only in case falls to Case Else and goes through the module-enable check.
        Select Case User_Role
            ' A role equal to this exact string logs out straight away, with no permission dialog.
            Case "User_Role_Value"
                ' The outgoing user's name, role and level are copied into the Current_User_*
                ' fields before any device is touched, so these fields are updated even if a later
                ' step throws.
                Current_User_Name = User_Name
                Current_User_Role = User_Role
                Current_User_Level = User_Level
                ' The logout line is written before shutdown starts, so it appears in the log even
                ' when a device hangs inside Stop_Work.
                logger.Info(User_Name & " LogOut")
                ' Each step below has its own Catch, so this outer Catch is reached only by an
                ' exception outside those inner blocks. Its handler repeats the timer steps, so
                ' Exit_Timer is still enabled.
                Try
                    ' The tower light is a single object, not an array, so it gets one guarded
                    ' call and no loop.
                    If Tower_Light IsNot Nothing Then
                        Try
                            Tower_Light.Stop_Work()
                        Catch ex As Exception
                        End Try
                    End If
                    ' Two levels of Try follow. The inner one isolates each element's Stop_Work.
                    ' The outer one covers the loop itself, so an exception outside the
                    ' per-element calls only ends this group.
                    If ASD IsNot Nothing Then
                        Try
                            ' The bounds run from 0 to Length - 1, so an empty array runs zero
                            ' times. Nothing slots are skipped by the check below rather than
                            ' raising a NullReferenceException.
                            For i = 0 To ASD.Length - 1
                                If ASD(i) IsNot Nothing Then
                                    Try
                                        ASD(i).Stop_Work()
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                    ' Socket trays are stopped in index order. The pattern is the same as for ASD:
                    ' a Nothing array, a Nothing slot or a throwing tray each skip only that part.
                    If Socket_Tray IsNot Nothing Then
                        Try
                            For i = 0 To Socket_Tray.Length - 1
                                If Socket_Tray(i) IsNot Nothing Then
                                    Try
                                        Socket_Tray(i).Stop_Work()
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                    ' The barcode scanner, like the tower light, is a single instance.
                    If Barcode_Scanner IsNot Nothing Then
                        Try
                            Barcode_Scanner.Stop_Work()
                        Catch ex As Exception
                        End Try
                    End If
                    ' Position modules are stopped after the scanner and before the IO boxes,
                    ' following the fixed order of this sequence.
                    If Position_Module IsNot Nothing Then
                        Try
                            For i = 0 To Position_Module.Length - 1
                                If Position_Module(i) IsNot Nothing Then
                                    Try
                                        Position_Module(i).Stop_Work()
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                    ' The cycle-output flag is cleared unconditionally, even when IO_Box is
                    ' Nothing, and before any IO box is stopped.
                    IO_Box_Cycle_Output_Signal = False
                    ' The IO boxes are stopped only after the flag above has been set to False.
                    If IO_Box IsNot Nothing Then
                        Try
                            For i = 0 To IO_Box.Length - 1
                                If IO_Box(i) IsNot Nothing Then
                                    Try
                                        IO_Box(i).Stop_Work()
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                    ' Tool objects are stopped after the IO boxes, with the same null checks and
                    ' per-element guards.
                    If Tool_Object IsNot Nothing Then
                        Try
                            For i = 0 To Tool_Object.Length - 1
                                If Tool_Object(i) IsNot Nothing Then
                                    Try
                                        Tool_Object(i).Stop_Work()
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                    ' Audio devices follow the same per-element pattern. One failing element does
                    ' not stop the rest from being stopped.
                    If Audio IsNot Nothing Then
                        Try
                            For i = 0 To Audio.Length - 1
                                If Audio(i) IsNot Nothing Then
                                    Try
                                        Audio(i).Stop_Work()
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                    ' Vision devices are the last group stopped before the timers are handled.
                    If Vision IsNot Nothing Then
                        Try
                            For i = 0 To Vision.Length - 1
                                If Vision(i) IsNot Nothing Then
                                    Try
                                        Vision(i).Stop_Work()
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                    ' When Local_DatabaseType is 0 the upload timer is left as it is. Any other
                    ' value, for example 1 or 2, disables and stops it.
                    Select Case Local_DatabaseType
                        Case 0
                        Case Else
                            Try
                                ' Enabled is set to False and Stop is called inside one empty Try,
                                ' so an exception from either is ignored and the sequence still
                                ' reaches Exit_Timer.
                                Me.Local_DataBase_Upload_Timer.Enabled = False
                                Me.Local_DataBase_Upload_Timer.Stop()
                            Catch
                            End Try
                    End Select
                    ' Exit_Timer is enabled only after every Stop_Work call has returned. This
                    ' method does not close the form itself.
                    Exit_Timer.Enabled = True
                Catch ex As Exception
                    ' This fallback repeats the upload-timer handling and Exit_Timer enabling from
                    ' the Try body, so an unexpected exception still leads to the same end state.
                    Select Case Local_DatabaseType
                        Case 0
                        Case Else
                            Try
                                Local_DataBase_Upload_Timer.Enabled = False
                                Local_DataBase_Upload_Timer.Stop()
                            Catch
                            End Try
                    End Select
                    ' Exit_Timer is enabled on both the normal and the fallback route.
                    Exit_Timer.Enabled = True
                End Try

            ' Every role other than the bypass role comes here. The route depends on the
            ' module-enable flag, not on the role text.
            Case Else
                ' The flag defaults to 0, so any failure while reading it leads to the
                ' permission-dialog route rather than a direct shutdown.
                Dim User_Module_Enable As Integer = 0
                Try
                    ' The flag is element 8 of User_Module_Enable_Array. If the array is Nothing,
                    ' too short, or holds text CInt cannot convert, the exception is swallowed and
                    ' the value stays 0. If element 8 is "1", the result is 1 and shutdown is
                    ' direct. If it is "abc", the result stays 0 and the dialog is shown. If it is
                    ' "2", neither branch below matches and the click does nothing.
                    User_Module_Enable = CInt(User_Module_Enable_Array(8))
                Catch ex As Exception

                End Try

                ' Only the values 0 and 1 are handled. There is no Else, so other integers leave
                ' devices and timers untouched.
                If User_Module_Enable = 0 Then
                    ' The Permission form is given Station_Login_Device, the same index 8 used to
                    ' read the flag, an empty string, Remote_DatabaseType, True and
                    ' Station_Language_Type. A new instance is created on every click.
                    Dim Station_Permission_Device As New Permission(Station_Login_Device, 8, "", Remote_DatabaseType, True, Station_Language_Type)

                    ' ShowDialog is modal: this handler waits until the dialog closes before
                    ' reading its result.
                    Station_Permission_Device.ShowDialog()
                    ' Shutdown runs only when the dialog reports success through Login_Signal. If
                    ' it is False, the only remaining action is disposing the dialog.
                    If Station_Permission_Device.Login_Signal Then
                        ' As in the bypass route, the Current_User_* fields are updated only after
                        ' permission is granted, so a cancelled dialog leaves them unchanged.
                        Current_User_Name = User_Name
                        Current_User_Role = User_Role
                        Current_User_Level = User_Level
                        logger.Info(User_Name & " LogOut")
                        ' This is the same shutdown sequence as the bypass route, line for line.
                        Try
                            If Tower_Light IsNot Nothing Then
                                Try
                                    Tower_Light.Stop_Work()
                                Catch ex As Exception
                                End Try
                            End If
                            If ASD IsNot Nothing Then
                                Try
                                    For i = 0 To ASD.Length - 1
                                        If ASD(i) IsNot Nothing Then
                                            Try
                                                ASD(i).Stop_Work()
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                            End If
                            If Socket_Tray IsNot Nothing Then
                                Try
                                    For i = 0 To Socket_Tray.Length - 1
                                        If Socket_Tray(i) IsNot Nothing Then
                                            Try
                                                Socket_Tray(i).Stop_Work()
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                            End If
                            If Barcode_Scanner IsNot Nothing Then
                                Try
                                    Barcode_Scanner.Stop_Work()
                                Catch ex As Exception
                                End Try
                            End If
                            If Position_Module IsNot Nothing Then
                                Try
                                    For i = 0 To Position_Module.Length - 1
                                        If Position_Module(i) IsNot Nothing Then
                                            Try
                                                Position_Module(i).Stop_Work()
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                            End If
                            ' The cycle-output flag is cleared before the IO boxes stop, matching
                            ' the other two copies.
                            IO_Box_Cycle_Output_Signal = False
                            If IO_Box IsNot Nothing Then
                                Try
                                    For i = 0 To IO_Box.Length - 1
                                        If IO_Box(i) IsNot Nothing Then
                                            Try
                                                IO_Box(i).Stop_Work()
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                            End If
                            If Tool_Object IsNot Nothing Then
                                Try
                                    For i = 0 To Tool_Object.Length - 1
                                        If Tool_Object(i) IsNot Nothing Then
                                            Try
                                                Tool_Object(i).Stop_Work()
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                            End If
                            If Audio IsNot Nothing Then
                                Try
                                    For i = 0 To Audio.Length - 1
                                        If Audio(i) IsNot Nothing Then
                                            Try
                                                Audio(i).Stop_Work()
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                            End If
                            If Vision IsNot Nothing Then
                                Try
                                    For i = 0 To Vision.Length - 1
                                        If Vision(i) IsNot Nothing Then
                                            Try
                                                Vision(i).Stop_Work()
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                            End If
                            Select Case Local_DatabaseType
                                Case 0
                                Case Else
                                    Try
                                        Me.Local_DataBase_Upload_Timer.Enabled = False
                                        Me.Local_DataBase_Upload_Timer.Stop()
                                    Catch
                                    End Try
                            End Select
                            ' Exit_Timer is enabled while the dialog object still exists. It is
                            ' disposed just below, after this whole Try has finished.
                            Exit_Timer.Enabled = True
                        Catch ex As Exception
                            ' This fallback mirrors the one in the bypass route, so failures on
                            ' the permission route also end with Exit_Timer enabled.
                            Select Case Local_DatabaseType
                                Case 0
                                Case Else
                                    Try
                                        Local_DataBase_Upload_Timer.Enabled = False
                                        Local_DataBase_Upload_Timer.Stop()
                                    Catch
                                    End Try
                            End Select
                            Exit_Timer.Enabled = True
                        End Try
                    End If

                    ' Dispose is reached whether or not permission was granted, because the
                    ' shutdown Try catches everything. It releases the dialog's window handle and
                    ' resources once per click.
                    Station_Permission_Device.Dispose()
                ElseIf User_Module_Enable = 1 Then
                    ' With the flag at 1, logout needs no dialog. The user fields are copied and
                    ' the sequence runs at once.
                    Current_User_Name = User_Name
                    Current_User_Role = User_Role
                    Current_User_Level = User_Level
                    ' The same logout log line is written as in the other two routes.
                    logger.Info(User_Name & " LogOut")
                    ' This is the third copy of the shutdown sequence, kept identical to the ones
                    ' above.
                    Try
                        If Tower_Light IsNot Nothing Then
                            Try
                                Tower_Light.Stop_Work()
                            Catch ex As Exception
                            End Try
                        End If
                        If ASD IsNot Nothing Then
                            Try
                                For i = 0 To ASD.Length - 1
                                    If ASD(i) IsNot Nothing Then
                                        Try
                                            ASD(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        If Socket_Tray IsNot Nothing Then
                            Try
                                For i = 0 To Socket_Tray.Length - 1
                                    If Socket_Tray(i) IsNot Nothing Then
                                        Try
                                            Socket_Tray(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        If Barcode_Scanner IsNot Nothing Then
                            Try
                                Barcode_Scanner.Stop_Work()
                            Catch ex As Exception
                            End Try
                        End If
                        If Position_Module IsNot Nothing Then
                            Try
                                For i = 0 To Position_Module.Length - 1
                                    If Position_Module(i) IsNot Nothing Then
                                        Try
                                            Position_Module(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        ' The flag is cleared before the IO boxes are stopped, in the same order
                        ' as the other copies.
                        IO_Box_Cycle_Output_Signal = False
                        If IO_Box IsNot Nothing Then
                            Try
                                For i = 0 To IO_Box.Length - 1
                                    If IO_Box(i) IsNot Nothing Then
                                        Try
                                            IO_Box(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        If Tool_Object IsNot Nothing Then
                            Try
                                For i = 0 To Tool_Object.Length - 1
                                    If Tool_Object(i) IsNot Nothing Then
                                        Try
                                            Tool_Object(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        If Audio IsNot Nothing Then
                            Try
                                For i = 0 To Audio.Length - 1
                                    If Audio(i) IsNot Nothing Then
                                        Try
                                            Audio(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        If Vision IsNot Nothing Then
                            Try
                                For i = 0 To Vision.Length - 1
                                    If Vision(i) IsNot Nothing Then
                                        Try
                                            Vision(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        ' As in the other routes, a Local_DatabaseType of 0 skips the upload-timer
                        ' handling.
                        Select Case Local_DatabaseType
                            Case 0
                            Case Else
                                Try
                                    Me.Local_DataBase_Upload_Timer.Enabled = False
                                    Me.Local_DataBase_Upload_Timer.Stop()
                                Catch
                                End Try
                        End Select
                        ' Exit_Timer is the final step of the direct route.
                        Exit_Timer.Enabled = True
                    Catch ex As Exception
                        ' This fallback repeats the timer handling so that exit is still enabled
                        ' after an unexpected exception.
                        Select Case Local_DatabaseType
                            Case 0
                            Case Else
                                Try
                                    Local_DataBase_Upload_Timer.Enabled = False
                                    Local_DataBase_Upload_Timer.Stop()
                                Catch
                                End Try
                        End Select
                        Exit_Timer.Enabled = True
                    End Try
                End If
        End Select

    End Sub


End Class
