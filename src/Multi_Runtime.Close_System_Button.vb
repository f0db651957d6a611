' Shuts down the runtime when the close-system button is clicked. After hiding the settings popup
' and getting a Yes/No confirmation, it stops the tower light, barcode scanner, position modules
' and audio devices, drives the IO box and tool cycle outputs low, clears Store_Sqlite_Signal and
' enables Exit_Timer. Role "User" runs this sequence straight away. Any other role reads element 8
' of User_Module_Enable_Array: 0 requires a successful Task_Login first, and 1 runs the sequence
' with no login. Every device call has its own Try, so one failing device never stops the rest,
' and Exit_Timer is enabled on both the success and the failure path.
Imports TELVIRIX.CommonModule
Imports TELVIRIX.Digital_Input
Imports System.Data.SQLite

Imports TELVIRIX.Log_Management_System
Imports System.Timers
Imports System.Data
Imports Sygole.HFReader
Imports System.Windows.Forms
Imports System.Net.Sockets
Imports System.Text
Imports TELVIRIX.Data_Recipe_Share_Class
Imports EngineDefType


Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Answering No leaves everything running and only the popup closed. Answering Yes leads to one
    ''' of three copies of the same shutdown sequence, chosen by role and module state.
    ''' </summary>
    Private Sub Close_System_SimpleButton_Click(sender As Object, e As EventArgs) Handles Close_System_SimpleButton.Click

        ' Runs before the confirmation, so the settings popup is already closed when the box
        ' appears, whatever the user answers.
        System_Settings_PopupControlContainer.HidePopup()

        ' The text and caption are looked up by key through rm, so the wording shown depends on
        ' the loaded resources.
        If MessageBox.Show(rm.GetString("Exit Multi-Runtime ?"), rm.GetString("Attention"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then

            ' Only the literal "User" takes the branch with no login check. Every other value,
            ' including an empty role, goes to Case Else.
            Select Case User_Role
                Case "User"

                    ' The Current_User_* fields are copied before any device is touched, so they
                    ' are set even if the shutdown steps below throw.
                    Current_User_Name = User_Name
                    Current_User_Role = User_Role
                    Current_User_Level = User_Level

                    ' The outer Try is a backstop: any exception that escapes the inner handlers
                    ' lands in the Catch that still enables Exit_Timer.
                    Try

                        ' Nothing is tower lights; errors from Stop_Work are swallowed so the
                        ' remaining devices are still stopped.
                        If Me.Tower_Light IsNot Nothing Then
                            Try
                                Me.Tower_Light.Stop_Work()
                            Catch ex As Exception
                            End Try
                        End If

                        If Me.Barcode_Scanner IsNot Nothing Then
                            Try
                                ' Only device type 2 gets Stop_Work. Type 1 is an empty case, and
                                ' any other value matches nothing, so with
                                ' Barcode_Scanner_Device_Type = 1 the scanner is left untouched.
                                Select Case Barcode_Scanner_Device_Type
                                    Case 1
                                    Case 2
                                        Me.Barcode_Scanner.Stop_Work()
                                End Select
                            Catch ex As Exception
                            End Try
                        End If

                        If Me.Position_Module IsNot Nothing Then
                            Try
                                ' Each slot is stopped in its own Try and Nothing slots are
                                ' skipped. For an array of length 3 with slot 1 empty, Stop_Work
                                ' runs on slots 0 and 2, and a throw from slot 0 does not keep
                                ' slot 2 from being stopped.
                                For i As Integer = 0 To Me.Position_Module.Length - 1
                                    If Me.Position_Module(i) IsNot Nothing Then
                                        Try
                                            Me.Position_Module(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If

                        ' The shared flag is cleared before each box output is set low, so it
                        ' already reads False while the outputs change.
                        IO_Box_Cycle_Output_Signal = False

                        If Me.IO_Box IsNot Nothing Then
                            Try
                                ' Same per-slot pattern as the position modules: skip Nothing
                                ' entries and isolate each box's failure.
                                For i As Integer = 0 To Me.IO_Box.Length - 1
                                    If Me.IO_Box(i) IsNot Nothing Then
                                        Try
                                            Me.IO_Box(i).IO_Box_Cycle_Output_Set_Low()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If

                        ' Tool_Object is reached without Me but follows the same null and per-slot
                        ' handling. Its entries are driven through the same
                        ' IO_Box_Cycle_Output_Set_Low call as the IO boxes.
                        If Tool_Object IsNot Nothing Then
                            Try
                                For i As Integer = 0 To Tool_Object.Length - 1
                                    If Tool_Object(i) IsNot Nothing Then
                                        Try
                                            Tool_Object(i).IO_Box_Cycle_Output_Set_Low()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If

                        ' Audio devices are the last hardware handled before the flag and the
                        ' timer.
                        If Me.Audio IsNot Nothing Then
                            Try
                                For i As Integer = 0 To Me.Audio.Length - 1
                                    If Me.Audio(i) IsNot Nothing Then
                                        Try
                                            Me.Audio(i).Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If

                        ' Cleared only after every device step has been attempted, whether or not
                        ' those steps succeeded.
                        Store_Sqlite_Signal = False

                        ' Enabling the timer is the final step of the normal path; the method
                        ' returns right after it.
                        Exit_Timer.Enabled = True

                    Catch ex As Exception

                        ' Enables the timer even when the outer block fails, so a device exception
                        ' never blocks the exit.
                        Exit_Timer.Enabled = True

                    End Try

                Case Else

                    ' Defaults to 0 so that a failed read still requires a login. If the array is
                    ' Nothing, has fewer than 9 elements, or element 8 cannot convert to Integer,
                    ' the exception is swallowed and Module_State stays 0.
                    Dim Module_State As Integer = 0

                    Try
                        ' Element 8 is the same number passed to Task_Login below.
                        Module_State = CInt(User_Module_Enable_Array(8))
                    Catch ex As Exception
                    End Try

                    ' Only 0 and 1 are handled. Any other value, for example 2, matches no case,
                    ' so the method ends without stopping devices or enabling Exit_Timer.
                    Select Case Module_State
                        Case 0

                            ' The dialog receives the form icon as a bitmap, the user table, the
                            ' login device, the card reader table, the value 8 and Nothing.
                            Dim Login_Form As Task_Login = New Task_Login(Me.Icon.ToBitmap(), User_DataTable, Station_Login_Device, Card_Reader_DataTable, 8, Nothing)

                            ' ShowDialog is modal, so the code below runs only after the login
                            ' form closes.
                            Login_Form.ShowDialog()

                            ' If the login fails or is cancelled, Login_Signal is not True and
                            ' nothing is shut down. The dialog is just disposed, and the runtime
                            ' keeps running.
                            If Login_Form.Login_Signal = True Then

                                ' User_Name, User_Role and User_Level are read after the dialog
                                ' has returned.
                                Current_User_Name = User_Name
                                Current_User_Role = User_Role
                                Current_User_Level = User_Level

                                ' Same shutdown sequence as the "User" branch, reached only after
                                ' a successful login.
                                Try

                                    If Me.Tower_Light IsNot Nothing Then
                                        Try
                                            Me.Tower_Light.Stop_Work()
                                        Catch ex As Exception
                                        End Try
                                    End If

                                    If Me.Barcode_Scanner IsNot Nothing Then
                                        Try
                                            ' Again, only scanner type 2 is stopped.
                                            Select Case Barcode_Scanner_Device_Type
                                                Case 1
                                                Case 2
                                                    Me.Barcode_Scanner.Stop_Work()
                                            End Select
                                        Catch ex As Exception
                                        End Try
                                    End If

                                    If Me.Position_Module IsNot Nothing Then
                                        Try
                                            ' Per-slot stop with Nothing entries skipped, as in
                                            ' the first branch.
                                            For i As Integer = 0 To Me.Position_Module.Length - 1
                                                If Me.Position_Module(i) IsNot Nothing Then
                                                    Try
                                                        Me.Position_Module(i).Stop_Work()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If

                                    ' Cleared before the outputs are driven low, in the same order
                                    ' as the first branch.
                                    IO_Box_Cycle_Output_Signal = False

                                    If Me.IO_Box IsNot Nothing Then
                                        Try
                                            For i As Integer = 0 To Me.IO_Box.Length - 1
                                                If Me.IO_Box(i) IsNot Nothing Then
                                                    Try
                                                        Me.IO_Box(i).IO_Box_Cycle_Output_Set_Low()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If

                                    If Tool_Object IsNot Nothing Then
                                        Try
                                            ' Tool outputs are driven low after the IO boxes, as
                                            ' in the first branch.
                                            For i As Integer = 0 To Tool_Object.Length - 1
                                                If Tool_Object(i) IsNot Nothing Then
                                                    Try
                                                        Tool_Object(i).IO_Box_Cycle_Output_Set_Low()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If

                                    If Me.Audio IsNot Nothing Then
                                        Try
                                            For i As Integer = 0 To Me.Audio.Length - 1
                                                If Me.Audio(i) IsNot Nothing Then
                                                    Try
                                                        Me.Audio(i).Stop_Work()
                                                    Catch ex As Exception
                                                    End Try
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If

                                    ' Cleared after all device steps, matching the other branches.
                                    Store_Sqlite_Signal = False

                                    ' Hands off to Exit_Timer only on the successful-login path.
                                    Exit_Timer.Enabled = True

                                Catch ex As Exception

                                    ' Failure in the post-login shutdown still enables the timer.
                                    Exit_Timer.Enabled = True

                                End Try

                            End If

                            ' Runs whether or not the login succeeded, because it sits outside the
                            ' If. A form shown with ShowDialog is not disposed when it closes, so
                            ' it must be disposed here.
                            Login_Form.Dispose()

                        ' With module state 1, the login is skipped and the sequence runs as it
                        ' does for the "User" role.
                        Case 1

                            ' The identity is copied from the existing User_* values, since no
                            ' login dialog runs on this path.
                            Current_User_Name = User_Name
                            Current_User_Role = User_Role
                            Current_User_Level = User_Level

                            ' The outer Try again guarantees that Exit_Timer is enabled even if a
                            ' step escapes its own handler.
                            Try

                                If Me.Tower_Light IsNot Nothing Then
                                    Try
                                        Me.Tower_Light.Stop_Work()
                                    Catch ex As Exception
                                    End Try
                                End If

                                If Me.Barcode_Scanner IsNot Nothing Then
                                    Try
                                        ' Only scanner type 2 is stopped here as well.
                                        Select Case Barcode_Scanner_Device_Type
                                            Case 1
                                            Case 2
                                                Me.Barcode_Scanner.Stop_Work()
                                        End Select
                                    Catch ex As Exception
                                    End Try
                                End If

                                If Me.Position_Module IsNot Nothing Then
                                    Try
                                        ' Each position module is stopped independently; Nothing
                                        ' slots are skipped.
                                        For i As Integer = 0 To Me.Position_Module.Length - 1
                                            If Me.Position_Module(i) IsNot Nothing Then
                                                Try
                                                    Me.Position_Module(i).Stop_Work()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If

                                ' Cleared before the IO box outputs are set low.
                                IO_Box_Cycle_Output_Signal = False

                                If Me.IO_Box IsNot Nothing Then
                                    Try
                                        For i As Integer = 0 To Me.IO_Box.Length - 1
                                            If Me.IO_Box(i) IsNot Nothing Then
                                                Try
                                                    Me.IO_Box(i).IO_Box_Cycle_Output_Set_Low()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If

                                If Tool_Object IsNot Nothing Then
                                    Try
                                        ' Tool cycle outputs are driven low per slot, with each
                                        ' failure isolated.
                                        For i As Integer = 0 To Tool_Object.Length - 1
                                            If Tool_Object(i) IsNot Nothing Then
                                                Try
                                                    Tool_Object(i).IO_Box_Cycle_Output_Set_Low()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If

                                ' Audio is stopped last, as in the other two branches.
                                If Me.Audio IsNot Nothing Then
                                    Try
                                        For i As Integer = 0 To Me.Audio.Length - 1
                                            If Me.Audio(i) IsNot Nothing Then
                                                Try
                                                    Me.Audio(i).Stop_Work()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If

                                ' The store flag is cleared only after all device steps.
                                Store_Sqlite_Signal = False

                                ' Enabling the timer ends this branch.
                                Exit_Timer.Enabled = True

                            Catch ex As Exception

                                ' Fallback enable, so the exit proceeds even after an unexpected
                                ' exception.
                                Exit_Timer.Enabled = True

                            End Try

                    End Select

            End Select

        End If

    End Sub

End Class
