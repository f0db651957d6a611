' Handles the toolbar button that redoes the current step. It first decides whether the user may
' act: directly, through a login dialog, or not at all, based on the role and the fifth entry of
' the module-enable array. It then starts the step-change worker with argument 2, but only when no
' step read is in progress, a step is selected, and the step is either pset-marked or has a
' positive stored status. The job-result button's handler is empty.
Imports DevExpress.XtraEditors
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub Redo_Step_BarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Redo_Step_BarButtonItem.ItemClick
        ' An empty role skips every permission check.
        If User_Role = "" Then
            If Not Step_Read_Signal Then
                If Current_Step_ID > 0 Then
                    ' When the pset flag is set, the stored status is not read.
                    If Current_Pset_Status Then
                        Try
                            ' Buttons are hidden before starting the worker. RunWorkerAsync throws
                            ' if the worker is already busy, and the empty Catch swallows that.
                            Button_Display(False)
                            Step_Change_BackgroundWorker.RunWorkerAsync(2)
                        Catch ex As Exception
                        End Try
                    Else
                        ' Only a stored status above zero permits a redo.
                        If Read_Step_Status(Current_Job_ID, Current_Step_ID) > 0 Then
                            Try
                                Button_Display(False)
                                Step_Change_BackgroundWorker.RunWorkerAsync(2)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            End If
        Else
            Dim Module_Enable As Integer = 0
            Try
                ' Index 4 holds the permission for this action. A missing entry or a non-numeric
                ' value leaves 0, which forces a login.
                Module_Enable = CInt(User_Module_Enable_Array(4))
            Catch ex As Exception
            End Try
            If Module_Enable = 0 Then
                ' Shown modally, so Login_Signal is read only after the dialog closes.
                Dim Login_Form As New Task_Login(Logo, User_DataTable, Station_Login_Device, Card_Reader_DataTable, 4, Nothing)
                Login_Form.ShowDialog()
                If Login_Form.Login_Signal Then
                    If Not Step_Read_Signal Then
                        If Current_Step_ID > 0 Then
                            If Current_Pset_Status Then
                                Try
                                    Button_Display(False)
                                    Step_Change_BackgroundWorker.RunWorkerAsync(2)
                                Catch ex As Exception
                                End Try
                            Else
                                If Read_Step_Status(Current_Job_ID, Current_Step_ID) > 0 Then
                                    Try
                                        Button_Display(False)
                                        Step_Change_BackgroundWorker.RunWorkerAsync(2)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        End If
                    End If
                End If
                ' Runs whether or not the login succeeded.
                Login_Form.Dispose()
            ElseIf Module_Enable = 1 Then
                If Not Step_Read_Signal Then
                    If Current_Step_ID > 0 Then
                        If Current_Pset_Status Then
                            Try
                                Button_Display(False)
                                Step_Change_BackgroundWorker.RunWorkerAsync(2)
                            Catch ex As Exception
                            End Try
                        Else
                            If Read_Step_Status(Current_Job_ID, Current_Step_ID) > 0 Then
                                Try
                                    Button_Display(False)
                                    Step_Change_BackgroundWorker.RunWorkerAsync(2)
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the job-result button runs no code.
    ''' </summary>
    Private Sub Job_Result_BarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Show_Job_Result_BarButtonItem.ItemClick
    End Sub

End Class
