' Handles the side buttons of the manual-start spin editor: one button sends the editor's value to
' a connected ASD device channel, and another resets that device's count. Each action first asks
' the user to confirm, then checks a per-module enable flag in User_Module_Enable_Array to decide
' whether a Permission login dialog must succeed first. The target device is found by matching
' Current_Pset_ASD_Device_Name against ASD_Name, and its slot in ASD_Connected_Status must be True
' before the command goes to the matching ASD object.
Imports System.Data.SQLite
Imports System.Globalization
Imports System.Windows
Imports System.Math
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraNavBar
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports Vision_Inspection.Script_Module
Imports EPPlus.Core.Extensions
Imports System.Net.Sockets
Imports System.Text
Imports Vision_Inspection.ModbusServer5
Imports DevExpress.XtraCharts
Imports Newtonsoft.Json.Linq
Imports System.Data.Common
Imports DevExpress.Charts.Model
Imports System.Management
Imports DevExpress.CodeParser
Imports System.Security.Cryptography

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The button is chosen by its Tag rather than its index. Tag 1 has an empty branch, so that
    ''' button does nothing here.
    ''' </summary>
    Private Sub ASD_Manual_Start_SpinEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ASD_Manual_Start_SpinEdit.ButtonClick

        ' Tag is an Object, so the comparisons below with 1, 2 and 3 are late-bound numeric
        ' comparisons.
        Dim Button_Tag As Object = e.Button.Tag

        If Button_Tag = 1 Then
        ElseIf Button_Tag = 2 Then
            ' The send action runs only while Current_Job_Status is True. The reset action under
            ' Tag 3 has no such check.
            If Current_Job_Status Then
                Dim msg_args As New DevExpress.XtraEditors.XtraMessageBoxArgs()
                msg_args.Caption = rm.GetString("", CultureInfo)
                msg_args.Text = rm.GetString("", CultureInfo)
                msg_args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                msg_args.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Question.Handle)
                ' Any answer other than Yes, including closing the box, ends the handler without
                ' changing anything.
                If DevExpress.XtraEditors.XtraMessageBox.Show(msg_args) = DialogResult.Yes Then
                    Dim Module_Enable As Integer = 0
                    Try
                        ' Slot 13 controls the send action and slot 14 controls the reset action.
                        ' If the read throws, the flag stays 0, so a login is required. Values
                        ' other than 0 or 1 fall through both branches and nothing happens.
                        Module_Enable = CInt(User_Module_Enable_Array(13))
                    Catch ex As Exception
                    End Try
                    If Module_Enable = 0 Then
                        ' The module number passed to the Permission dialog matches the array slot
                        ' read above (13 here, 14 for reset).
                        Dim login_form As New Permission(Station_Login_Device, 13, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                        login_form.ShowDialog()
                        ' If the login fails or is cancelled, the current-user values and the
                        ' device stay unchanged, and the form is still disposed below.
                        If login_form.Login_Signal Then
                            ' The current-user fields are copied from User_Name, User_Role and
                            ' User_Level before the device command is sent.
                            Current_User_Name = User_Name
                            Current_User_Role = User_Role
                            Current_User_Level = User_Level
                            ' The sender is the spin editor itself, so its Value is the number
                            ' that gets sent.
                            Dim spin_edit As DevExpress.XtraEditors.SpinEdit = sender
                            ' When the selected device name equals this literal, no device lookup
                            ' or command takes place.
                            If Current_Pset_ASD_Device_Name <> "Job， 狀態" Then
                                Dim Initial_Pset_ASD_Index As Integer = -1
                                ' This is a linear search for the first ASD slot whose name
                                ' matches. Any exception while reading a name skips that slot
                                ' instead of aborting the search.
                                For i As Integer = 0 To Me.ASD.Length - 1
                                    Try
                                        If ASD_Name(i) = Current_Pset_ASD_Device_Name Then
                                            Initial_Pset_ASD_Index = i
                                            Exit For
                                        End If
                                    Catch ex As Exception
                                    End Try
                                Next
                                ' An index of -1 means no name matched, so nothing is sent.
                                If Initial_Pset_ASD_Index > -1 Then
                                    Try
                                        If (ASD_Connected_Status(Initial_Pset_ASD_Index) = True) Then
                                            ' CInt on the Decimal Value rounds half to even: 2.5
                                            ' becomes 2 and 3.5 becomes 4. Send failures are
                                            ' swallowed, and the user gets no feedback.
                                            Me.ASD(Initial_Pset_ASD_Index).Send_To_ASD(Current_Pset_ASD_Channel, CInt(spin_edit.Value), 1)
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        End If
                        ' The dialog is disposed only on the login path, after any send has
                        ' finished.
                        login_form.Dispose()
                    ElseIf Module_Enable = 1 Then
                        ' With the module enabled, no login is needed. The current-user fields
                        ' take whatever User_Name, User_Role and User_Level hold at that moment.
                        Current_User_Name = User_Name
                        Current_User_Role = User_Role
                        Current_User_Level = User_Level
                        Dim spin_edit As DevExpress.XtraEditors.SpinEdit = sender
                        ' This repeats the same lookup and send sequence as the login path, so
                        ' both copies must be kept in step when either is changed.
                        If Current_Pset_ASD_Device_Name <> "Job， 狀態" Then
                            Dim Initial_Pset_ASD_Index As Integer = -1
                            For i As Integer = 0 To Me.ASD.Length - 1
                                Try
                                    If ASD_Name(i) = Current_Pset_ASD_Device_Name Then
                                        Initial_Pset_ASD_Index = i
                                        Exit For
                                    End If
                                Catch ex As Exception
                                End Try
                            Next
                            If Initial_Pset_ASD_Index > -1 Then
                                Try
                                    If (ASD_Connected_Status(Initial_Pset_ASD_Index) = True) Then
                                        Me.ASD(Initial_Pset_ASD_Index).Send_To_ASD(Current_Pset_ASD_Channel, CInt(spin_edit.Value), 1)
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    End If
                End If
            End If
        ElseIf Button_Tag = 3 Then
            ' Unlike the send action, the reset confirmation appears regardless of
            ' Current_Job_Status.
            Dim msg_args As New DevExpress.XtraEditors.XtraMessageBoxArgs()
            msg_args.Caption = rm.GetString("", CultureInfo)
            msg_args.Text = rm.GetString("", CultureInfo)
            msg_args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
            msg_args.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Question.Handle)
            If DevExpress.XtraEditors.XtraMessageBox.Show(msg_args) = DialogResult.Yes Then
                Dim Module_Enable As Integer = 0
                Try
                    Module_Enable = CInt(User_Module_Enable_Array(14))
                Catch ex As Exception
                End Try
                ' These are the same flag rules as the send action: 0 requires a login, 1 proceeds
                ' directly, and any other value does nothing.
                If Module_Enable = 0 Then
                    Dim login_form As New Permission(Station_Login_Device, 14, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                    login_form.ShowDialog()
                    If login_form.Login_Signal Then
                        Current_User_Name = User_Name
                        Current_User_Role = User_Role
                        Current_User_Level = User_Level
                        Dim spin_edit As DevExpress.XtraEditors.SpinEdit = sender
                        If Current_Pset_ASD_Device_Name <> "Job， 狀態" Then
                            Dim Reset_Count_ASD_Index As Integer = -1
                            For i As Integer = 0 To Me.ASD.Length - 1
                                Try
                                    If ASD_Name(i) = Current_Pset_ASD_Device_Name Then
                                        Reset_Count_ASD_Index = i
                                        Exit For
                                    End If
                                Catch ex As Exception
                                End Try
                            Next
                            If Reset_Count_ASD_Index > -1 Then
                                Try
                                    If (ASD_Connected_Status(Reset_Count_ASD_Index) = True) Then
                                        ' The reset is issued only to a device whose connection
                                        ' flag is True. Exceptions from Reset_Count are swallowed.
                                        Me.ASD(Reset_Count_ASD_Index).Reset_Count()
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    End If
                    login_form.Dispose()
                ElseIf Module_Enable = 1 Then
                    ' The current-user fields are overwritten here even when no device is found or
                    ' the reset is skipped.
                    Current_User_Name = User_Name
                    Current_User_Role = User_Role
                    Current_User_Level = User_Level
                    Dim spin_edit As DevExpress.XtraEditors.SpinEdit = sender
                    If Current_Pset_ASD_Device_Name <> "Job， 狀態" Then
                        Dim Reset_Count_ASD_Index As Integer = -1
                        For i As Integer = 0 To Me.ASD.Length - 1
                            Try
                                If ASD_Name(i) = Current_Pset_ASD_Device_Name Then
                                    Reset_Count_ASD_Index = i
                                    Exit For
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                        If Reset_Count_ASD_Index > -1 Then
                            Try
                                If (ASD_Connected_Status(Reset_Count_ASD_Index) = True) Then
                                    ' This reset is reached without a login because slot 14 is
                                    ' enabled.
                                    Me.ASD(Reset_Count_ASD_Index).Reset_Count()
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class
