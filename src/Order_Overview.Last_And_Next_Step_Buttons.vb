' Two toolbar click handlers move the order view one step back or forward by starting
' Step_Change_BackgroundWorker with 0 for back or 1 for forward. Administrators skip any login.
' Other users first consult a per-module enable flag, which decides whether they must log in
' through a Task_Login dialog. Both handlers do nothing while Step_Read_Signal is set, or when the
' current step is already at the boundary. The buttons are hidden through Button_Display(False)
' just before the worker starts.
Imports System.Drawing.Printing
Imports System.Resources
Imports TELVIRIX.My.Resources
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors


Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Steps back only when Current_Step_ID is above 1, so with the ID at 1 a click has no effect.
    ''' </summary>
    Private Sub Last_Step_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Last_Step_BarButtonItem.ItemClick
        Dim User_Module_Enable As Integer
        Dim Role As String
        Dim Task_Login_Thd As Task_Login
        Dim Read_Login_Signal As Boolean

        Dim Step_Read_State As Boolean
        Dim Step_Read_Check As Boolean

        Dim First_Step As Boolean
        Dim Last_Step As Boolean

        Role = User_Role

        ' The administrator path needs no login and no module flag.
        If Role = Administrator_String Then
            ' While Step_Read_Signal is True the click is ignored on every path, so a new step
            ' change is not started during a step read.
            If Step_Read_Signal = True Then
                Exit Sub
            End If
            If Current_Step_ID > 1 Then
                Try
                    ' The buttons are hidden before the worker is launched, so the step cannot be
                    ' changed again from them while the change runs.
                    Button_Display(False)
                    Step_Change_BackgroundWorker.RunWorkerAsync(0)
                Catch ex As Exception
                End Try
            End If
        Else
            ' If the array lookup throws, the flag stays 0, so a failed lookup falls back to
            ' requiring a login.
            User_Module_Enable = 0
            Try
                User_Module_Enable = User_Module_Enable_Array(1)
            Catch ex As Exception
            End Try
            ' A flag of 0 requires a login, 1 allows the change directly, and any other value
            ' makes the click do nothing.
            Select Case User_Module_Enable
                Case 0
                    ' The fifth argument is 1 here and 2 in the forward handler, matching the
                    ' array index of each handler's module flag.
                    Task_Login_Thd = New Task_Login(Logo, User_DataTable, Station_Login_Device, Card_Reader_DataTable, 1, Nothing)
                    Task_Login_Thd.ShowDialog()
                    Read_Login_Signal = Task_Login_Thd.Login_Signal
                    If Read_Login_Signal = True Then
                        Step_Read_State = Step_Read_Signal
                        Step_Read_Check = Step_Read_State
                        If Step_Read_Check = False Then
                            First_Step = Current_Step_ID > 1
                            If First_Step = True Then
                                Try
                                    Button_Display(False)
                                    Step_Change_BackgroundWorker.RunWorkerAsync(0)
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    End If
                    ' The dialog is released whether or not the login succeeded.
                    Dispose_Task_Login(Task_Login_Thd)
                Case 1
                    Step_Read_State = Step_Read_Signal
                    If Step_Read_State = False Then
                        Last_Step = Current_Step_ID > 1
                        If Last_Step = True Then
                            Try
                                Button_Display(False)
                                Step_Change_BackgroundWorker.RunWorkerAsync(0)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the back handler. It steps forward only while Current_Step_ID is below
    ''' Current_Job_Step_Count, so with 5 steps the ID must be 4 or less.
    ''' </summary>
    Private Sub Next_Step_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Next_Step_BarButtonItem.ItemClick
        Dim User_Module_Enable As Integer
        Dim Role As String

        Dim Task_Login_Thd As Task_Login
        Dim Read_Login_Signal As Boolean

        Dim Step_Read_State As Boolean
        Dim Step_Read_Check As Boolean

        Dim First_Step As Boolean
        Dim Last_Step As Boolean

        Role = User_Role
        If Role = Administrator_String Then
            If Step_Read_Signal = True Then
                Exit Sub
            End If
            If Current_Step_ID < Current_Job_Step_Count Then
                Try
                    Button_Display(False)
                    ' Argument 1 tells the worker to move forward, where the back handler passes
                    ' 0.
                    Step_Change_BackgroundWorker.RunWorkerAsync(1)
                Catch ex As Exception
                End Try
            End If
        Else
            User_Module_Enable = 0
            Try
                ' Index 2 holds this button's enable flag. If the lookup fails, the flag stays 0
                ' and a login is required.
                User_Module_Enable = User_Module_Enable_Array(2)
            Catch ex As Exception
            End Try
            Select Case User_Module_Enable
                Case 0
                    Task_Login_Thd = New Task_Login(Logo, User_DataTable, Station_Login_Device, Card_Reader_DataTable, 2, Nothing)
                    Task_Login_Thd.ShowDialog()
                    Read_Login_Signal = Task_Login_Thd.Login_Signal
                    If Read_Login_Signal = True Then
                        Step_Read_State = Step_Read_Signal
                        Step_Read_Check = Step_Read_State
                        If Step_Read_Check = False Then
                            ' Despite its name, First_Step holds whether a next step exists.
                            First_Step = Current_Step_ID < Current_Job_Step_Count
                            If First_Step = True Then
                                Try
                                    Button_Display(False)
                                    Step_Change_BackgroundWorker.RunWorkerAsync(1)
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    End If
                    Dispose_Task_Login(Task_Login_Thd)
                Case 1
                    Step_Read_State = Step_Read_Signal
                    If Step_Read_State = False Then
                        ' Despite its name, Last_Step holds the same forward bound check as above.
                        Last_Step = Current_Step_ID < Current_Job_Step_Count
                        If Last_Step = True Then
                            Try
                                Button_Display(False)
                                Step_Change_BackgroundWorker.RunWorkerAsync(1)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
            End Select
        End If
    End Sub

End Class
