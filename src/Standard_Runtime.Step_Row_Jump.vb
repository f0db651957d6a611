' Lets the user jump the running job to a different step by double-clicking its row in the job
' display grid. The focused row handle plus one gives the target step, which is compared with
' Current_Step_ID; only a different step shows a localized Yes/No warning, and only Yes leads to
' Jump_Step. Before that, the shared Current_User_Name, Current_User_Role and Current_User_Level
' fields are copied from User_Name, User_Role and User_Level. A user whose role is "Machine" goes
' straight to the prompt. Any other user reaches it only when element 5 of
' User_Module_Enable_Array is 1 or after a successful login in the Permission dialog.
Imports System.Globalization
Imports System.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Standard_Runtime
    Inherits XtraForm


    Private Sub Job_Display_GridView_DoubleClick(sender As Object, e As EventArgs) Handles Job_Display_GridView.DoubleClick

        ' The handler does anything only when Current_Job_Type is 1, Current_Job_Step_Start_Type
        ' is 0 and a job is selected; otherwise the double-click is ignored.
        If Me.Current_Job_Type = 1 And Me.Current_Job_Step_Start_Type = 0 Then
            If Current_Job_Selected = True Then
                Dim Selected_Step_ID As String
                ' Selected_Step_ID receives the role string, not a step number, so the test below
                ' branches on whether the current role is "Machine".
                Selected_Step_ID = User_Role
                If Selected_Step_ID = "Machine" Then
                    Current_User_Name = User_Name
                    Current_User_Role = User_Role
                    Current_User_Level = User_Level

                    ' The grid's focused row handle is offset by one to get the step number; for
                    ' example, focusing row handle 2 gives Jump_To_Step 3.
                    Dim Jump_To_Step As Integer = CType(sender, GridView).FocusedRowHandle + 1

                    ' Double-clicking the row of the step already running shows no prompt and
                    ' changes nothing.
                    If Jump_To_Step <> Current_Step_ID Then
                        Dim MyMessageBoxArgs As XtraMessageBoxArgs = New XtraMessageBoxArgs

                        MyMessageBoxArgs.Caption = rm.GetString("23108", CultureInfo)
                        MyMessageBoxArgs.Text = rm.GetString("23034", CultureInfo)
                        MyMessageBoxArgs.Buttons = {DialogResult.Yes, DialogResult.No}
                        MyMessageBoxArgs.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

                        ' Display_Message is True only for a Yes answer; No or closing the box
                        ' leaves the job on its current step.
                        Dim Display_Message As Boolean = XtraMessageBox.Show(MyMessageBoxArgs) = DialogResult.Yes

                        If Display_Message = True Then
                            ' Only the roles "Machine", "Role_2" and "Role_3" reach Jump_Step,
                            ' each after refreshing the Current_User fields; a confirmed prompt
                            ' under any other role performs no jump.
                            Select Case User_Role
                                Case "Machine"
                                    Current_User_Name = User_Name
                                    Current_User_Role = User_Role
                                    Current_User_Level = User_Level
                                    Jump_Step(Jump_To_Step)
                                Case "Role_2"
                                    Current_User_Name = User_Name
                                    Current_User_Role = User_Role
                                    Current_User_Level = User_Level
                                    Jump_Step(Jump_To_Step)
                                Case "Role_3"
                                    Current_User_Name = User_Name
                                    Current_User_Role = User_Role
                                    Current_User_Level = User_Level
                                    Jump_Step(Jump_To_Step)
                            End Select
                        End If

                    End If

                Else
                    ' Starting at 0 means that when element 5 cannot be read or converted, the
                    ' empty Catch leaves the value at 0 and the user is sent to the login dialog.
                    Dim Module_Enable As Integer = 0

                    Try
                        Module_Enable = CInt(User_Module_Enable_Array(5))
                    Catch ex As Exception
                    End Try

                    If Module_Enable = 0 Then
                        ' The dialog is created with module number 5, the same index read from
                        ' User_Module_Enable_Array above; ShowDialog blocks until the user closes
                        ' it.
                        Dim Permission As New Permission(Station_Login_Device, 5, "", Remote_DatabaseType, True, Station_Language_Type)

                        Permission.ShowDialog()

                        ' Login_Signal is read after the dialog closes, and only True lets the
                        ' jump continue; the User_* values copied next are the ones present at
                        ' that point.
                        Dim Permission_Login_Signal As Boolean = Permission.Login_Signal

                        If Permission_Login_Signal = True Then
                            Current_User_Name = User_Name
                            Current_User_Role = User_Role
                            Current_User_Level = User_Level

                            ' The target step is computed the same way as in the "Machine" branch:
                            ' focused row handle plus one.
                            Dim Jump_To_Step As Integer = CType(sender, GridView).FocusedRowHandle + 1

                            If Jump_To_Step <> Current_Step_ID Then
                                Dim MyMessageBoxArgs As XtraMessageBoxArgs = New XtraMessageBoxArgs

                                MyMessageBoxArgs.Caption = rm.GetString("23108", CultureInfo)
                                MyMessageBoxArgs.Text = rm.GetString("23034", CultureInfo)
                                MyMessageBoxArgs.Buttons = {DialogResult.Yes, DialogResult.No}
                                MyMessageBoxArgs.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

                                Dim Display_Message As Boolean = XtraMessageBox.Show(MyMessageBoxArgs) = DialogResult.Yes

                                If Display_Message = True Then
                                    Select Case User_Role
                                        Case "Machine"
                                            Current_User_Name = User_Name
                                            Current_User_Role = User_Role
                                            Current_User_Level = User_Level
                                            Jump_Step(Jump_To_Step)
                                        Case "Role_2"
                                            Current_User_Name = User_Name
                                            Current_User_Role = User_Role
                                            Current_User_Level = User_Level
                                            Jump_Step(Jump_To_Step)
                                        Case "Role_3"
                                            Current_User_Name = User_Name
                                            Current_User_Role = User_Role
                                            Current_User_Level = User_Level
                                            Jump_Step(Jump_To_Step)
                                    End Select
                                End If

                            End If

                        End If

                        ' The dialog is disposed on this path whether or not the login succeeded.
                        Permission.Dispose()

                    ElseIf Module_Enable = 1 Then
                        ' A module flag of 1 skips the login dialog; any value other than 0 or 1
                        ' ends the handler without a prompt or jump.
                        Current_User_Name = User_Name
                        Current_User_Role = User_Role
                        Current_User_Level = User_Level

                        Dim Jump_To_Step As Integer = CType(sender, GridView).FocusedRowHandle + 1

                        If Jump_To_Step <> Current_Step_ID Then
                            Dim MyMessageBoxArgs As XtraMessageBoxArgs = New XtraMessageBoxArgs

                            MyMessageBoxArgs.Caption = rm.GetString("23108", CultureInfo)
                            MyMessageBoxArgs.Text = rm.GetString("23034", CultureInfo)
                            MyMessageBoxArgs.Buttons = {DialogResult.Yes, DialogResult.No}
                            MyMessageBoxArgs.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

                            Dim Display_Message As Boolean = XtraMessageBox.Show(MyMessageBoxArgs) = DialogResult.Yes

                            If Display_Message = True Then
                                Select Case User_Role
                                    Case "Machine"
                                        Current_User_Name = User_Name
                                        Current_User_Role = User_Role
                                        Current_User_Level = User_Level
                                        Jump_Step(Jump_To_Step)
                                    Case "Role_2"
                                        Current_User_Name = User_Name
                                        Current_User_Role = User_Role
                                        Current_User_Level = User_Level
                                        Jump_Step(Jump_To_Step)
                                    Case "Role_3"
                                        Current_User_Name = User_Name
                                        Current_User_Role = User_Role
                                        Current_User_Level = User_Level
                                        Jump_Step(Jump_To_Step)
                                End Select
                            End If

                        End If

                    End If

                End If

            End If
        End If

    End Sub

End Class
