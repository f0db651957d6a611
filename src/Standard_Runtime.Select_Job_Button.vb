' Handles two tile clicks on the runtime form: one begins a job and the other steps back. Both
' read User_Role at click time. An "Operator" goes straight through, while any other role is gated
' by a per-button flag in User_Module_Enable_Array, where 0 demands a sign-in through a Permission
' dialog and 1 skips it. Once past the gate, the Current_User fields are copied from User_Name,
' User_Role and User_Level. The job button then prompts for a barcode or starts Cycle_Start_Timer,
' depending on Station_Start_Select_Mode, and the step button calls Last_Step.
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The same mode dispatch appears three times: for operators, after a successful sign-in, and
    ''' when the flag at index 0 lets other roles skip sign-in. A change to one copy must be
    ''' repeated in the other two.
    ''' </summary>
    Private Sub Select_Job_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs) Handles Select_Job_Button_TileItem.ItemClick
        Dim Parent_User_Role As String
        Parent_User_Role = User_Role
        Select Case Parent_User_Role
            Case "Operator"
                ' The current user is recorded before any dialog opens, so it stays set even if
                ' the barcode prompt is cancelled.
                Current_User_Name = User_Name
                Current_User_Role = User_Role
                Current_User_Level = User_Level

                ' Mode 1 prompts for a part barcode and may search it, mode 4 prompts without
                ' searching, and any other value skips the prompt. For example, mode 2 goes
                ' straight to Cycle_Start_Timer.
                Select Case Station_Start_Select_Mode
                    Case 1
                        'Part Barcode mode
                        Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                        ' The previous status is saved just above and put back after the dialog
                        ' closes, whether or not a barcode was entered. It holds 101 only while
                        ' the modal prompt is open.
                        Barcode_Receive_Status = 101
                        ' A new Manual_Barcode is built for each click and disposed once its
                        ' result has been read. ShowDialog blocks until the user closes it.
                        Manual_Barcode = New Manual_Barcode("", 0)
                        Manual_Barcode.ShowDialog()
                        ' When Finish_Signal is False, Current_Barcode, the label and the search
                        ' are all left untouched.
                        If Manual_Barcode.Finish_Signal = True Then
                            Current_Barcode = Manual_Barcode.New_Barcode
                            Job_Status_LabelControl.Text = Current_Barcode
                            ' The search worker starts only when Remote_DatabaseType is 0.
                            ' RunWorkerAsync throws if the worker is still busy, and that
                            ' exception is swallowed here, so a repeat click during a search
                            ' starts nothing new.
                            If Remote_DatabaseType = 0 Then
                                Try
                                    Search_Barcode_BackgroundWorker.RunWorkerAsync()
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                        Barcode_Receive_Status = Last_Barcode_Receive_Status
                        Manual_Barcode.Dispose()
                    ' Route mode stores and shows the barcode the same way as mode 1 but never
                    ' starts the search worker.
                    Case 4
                        'Route mode
                        Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                        Barcode_Receive_Status = 101
                        Manual_Barcode = New Manual_Barcode("", 0)
                        Manual_Barcode.ShowDialog()
                        If Manual_Barcode.Finish_Signal = True Then
                            Current_Barcode = Manual_Barcode.New_Barcode
                            Job_Status_LabelControl.Text = Current_Barcode
                        End If
                        Barcode_Receive_Status = Last_Barcode_Receive_Status
                        Manual_Barcode.Dispose()
                    Case Else
                        ' For all other modes, no barcode is asked for and the timer is started
                        ' directly.
                        Cycle_Start_Timer.Start()
                End Select

            Case Else
                ' Module_Enable starts at 0, so a missing or non-numeric entry at index 0 leaves
                ' it at 0. For example, with an empty array the CInt call fails and the user must
                ' sign in.
                Dim Module_Enable As Integer = 0
                Try
                    Module_Enable = CInt(User_Module_Enable_Array(0))
                Catch ex As Exception
                End Try

                ' A flag other than 0 or 1 matches no case, so the click does nothing for
                ' non-operator roles.
                Select Case Module_Enable
                    Case 0
                        ' The second argument is 0 here and 1 in the step handler, matching the
                        ' array index each handler reads.
                        Dim User_Permission As New Permission(Station_Login_Device, 0, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                        User_Permission.ShowDialog()
                        ' If sign-in fails, the handler skips everything below and only disposes
                        ' the dialog.
                        If User_Permission.Login_Signal = True Then
                            Current_User_Name = User_Name
                            Current_User_Role = User_Role
                            Current_User_Level = User_Level

                            Select Case Station_Start_Select_Mode
                                Case 1
                                    'Part Barcode mode
                                    Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                                    Barcode_Receive_Status = 101
                                    Manual_Barcode = New Manual_Barcode("", 0)
                                    Manual_Barcode.ShowDialog()
                                    If Manual_Barcode.Finish_Signal = True Then
                                        Current_Barcode = Manual_Barcode.New_Barcode
                                        Job_Status_LabelControl.Text = Current_Barcode
                                        If Remote_DatabaseType = 0 Then
                                            Try
                                                Search_Barcode_BackgroundWorker.RunWorkerAsync()
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    End If
                                    Barcode_Receive_Status = Last_Barcode_Receive_Status
                                    Manual_Barcode.Dispose()
                                Case 4
                                    'Route mode
                                    Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                                    Barcode_Receive_Status = 101
                                    Manual_Barcode = New Manual_Barcode("", 0)
                                    Manual_Barcode.ShowDialog()
                                    If Manual_Barcode.Finish_Signal = True Then
                                        Current_Barcode = Manual_Barcode.New_Barcode
                                        Job_Status_LabelControl.Text = Current_Barcode
                                    End If
                                    Barcode_Receive_Status = Last_Barcode_Receive_Status
                                    Manual_Barcode.Dispose()
                                Case Else
                                    Cycle_Start_Timer.Start()
                            End Select
                        End If
                        ' The Permission dialog is disposed whether or not sign-in succeeded.
                        User_Permission.Dispose()

                    ' Flag 1 lets this role run the job start without signing in again.
                    Case 1
                        Current_User_Name = User_Name
                        Current_User_Role = User_Role
                        Current_User_Level = User_Level

                        Select Case Station_Start_Select_Mode
                            Case 1
                                'Part Barcode mode
                                Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                                Barcode_Receive_Status = 101
                                Manual_Barcode = New Manual_Barcode("", 0)
                                Manual_Barcode.ShowDialog()
                                If Manual_Barcode.Finish_Signal = True Then
                                    Current_Barcode = Manual_Barcode.New_Barcode
                                    Job_Status_LabelControl.Text = Current_Barcode
                                    If Remote_DatabaseType = 0 Then
                                        Try
                                            Search_Barcode_BackgroundWorker.RunWorkerAsync()
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                                Barcode_Receive_Status = Last_Barcode_Receive_Status
                                Manual_Barcode.Dispose()
                            Case 4
                                'Route mode
                                Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                                Barcode_Receive_Status = 101
                                Manual_Barcode = New Manual_Barcode("", 0)
                                Manual_Barcode.ShowDialog()
                                If Manual_Barcode.Finish_Signal = True Then
                                    Current_Barcode = Manual_Barcode.New_Barcode
                                    Job_Status_LabelControl.Text = Current_Barcode
                                End If
                                Barcode_Receive_Status = Last_Barcode_Receive_Status
                                Manual_Barcode.Dispose()
                            Case Else
                                Cycle_Start_Timer.Start()
                        End Select
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors the job handler's role and flag gate, but reads index 1 of the flag array and calls
    ''' Last_Step instead of the mode dispatch.
    ''' </summary>
    Private Sub Last_Step_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs) Handles Last_Step_Button_TileItem.ItemClick
        Dim Parent_User_Role As String
        Parent_User_Role = User_Role
        Select Case Parent_User_Role
            Case "Operator"
                Current_User_Name = User_Name
                Current_User_Role = User_Role
                Current_User_Level = User_Level
                Last_Step()

            Case Else
                Dim Module_Enable As Integer = 0
                Try
                    ' As in the job handler, a missing or unconvertible entry leaves Module_Enable
                    ' at 0, which forces sign-in.
                    Module_Enable = CInt(User_Module_Enable_Array(1))
                Catch ex As Exception
                End Try

                Select Case Module_Enable
                    Case 0
                        Dim User_Permission As New Permission(Station_Login_Device, 1, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                        User_Permission.ShowDialog()
                        ' Last_Step runs only after a successful sign-in. A cancelled or failed
                        ' sign-in leaves the Current_User fields unchanged.
                        If User_Permission.Login_Signal = True Then
                            Current_User_Name = User_Name
                            Current_User_Role = User_Role
                            Current_User_Level = User_Level
                            Last_Step()
                        End If
                        User_Permission.Dispose()
                    ' Flag 1 calls Last_Step with no prompt, and any value other than 0 or 1
                    ' ignores the click.
                    Case 1
                        Current_User_Name = User_Name
                        Current_User_Role = User_Role
                        Current_User_Level = User_Level
                        Last_Step()
                End Select
        End Select
    End Sub
End Class
