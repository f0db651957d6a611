' Handles close and job-abort notifications for tools, where the sender is an object array whose
' first element is mapped by Tool_5_Index to a slot in the per-tool arrays. A close resets
' connection status, and an abort whose job ID matches that slot is sent to the matching per-tool
' display handler on the form's thread.
Imports System.Data.SQLite
Imports Windows.Win32.System

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_5_Closed_Display(sender As Object, e As EventArgs)
        Dim args() As Object = sender
        Dim Index As Integer = Tool_5_Index(args(0))
        ' Marks the closed tool's slot as disconnected before checking its type.
        Tool_Connect_Status(Index) = 0
        Dim Tool_Type_Text = Tool_Type(Index)
        ' Only the Shearing type fans out: every slot whose type equals the Shearing resource is
        ' also set to 0, so closing one of two shearing tools resets both, while other types reset
        ' just their own slot.
        Select Case Tool_Type_Text
            Case My.Resources.Shearing
                For i = 0 To Tool_Name.Length - 1
                    Dim Is_Shearing = Tool_Type(i) = My.Resources.Shearing
                    If Is_Shearing Then
                        Tool_Connect_Status(i) = 0
                    End If
                Next
        End Select
    End Sub
    Private Sub Tool_5_Job_Aborted_Event(sender As Object, e As EventArgs)
        Dim args() As Object = sender
        Dim Index As Integer = Tool_5_Index(args(0))
        ' The second array element carries the job ID; aborts whose ID differs from Tool_ID for
        ' that slot are ignored.
        Dim Job_ID As Integer = args(1)
        Dim Is_Tool_5 As Boolean = Job_ID = Tool_ID(Index)
        If Is_Tool_5 Then
            ' Indexes 0 to 7 each have their own handler and any other index does nothing; slots
            ' 3, 5 and 7 use BeginInvoke, which queues and returns at once, while the rest use
            ' Invoke and wait for the handler, and any exception from either call is dropped.
            Select Case (Index)
                Case 0
                    Try
                        Invoke(New System.EventHandler(AddressOf Tool_1_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Invoke(New System.EventHandler(AddressOf Tool_2_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Invoke(New System.EventHandler(AddressOf Tool_3_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_4_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Invoke(New System.EventHandler(AddressOf Tool_5_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_6_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Invoke(New System.EventHandler(AddressOf Tool_7_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_8_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
End Class
