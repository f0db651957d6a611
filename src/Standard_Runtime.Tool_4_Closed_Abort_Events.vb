' Marks tool slots as disconnected when a tool closes, and routes job-aborted notifications to
' per-tool display routines. Both handlers take an Object array as sender, with the zero-based
' tool index in element 0 and, for aborts, an ID in element 1. Matching aborts are queued onto the
' form's UI thread through BeginInvoke, which receives the same sender array.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Tool_Closed display"
    Private Sub Tool_4_Closed_Display(sender As Object, e As EventArgs)
        Dim Tool_No As Integer
        Dim Tool_Type_Name As String
        ' sender must be an Object array, or CType throws InvalidCastException.
        Dim args() As Object = CType(sender, Object())
        Tool_No = CInt(args(0))
        Tool_Connect_Status(Tool_No) = 0
        Tool_Type_Name = Tool_Type(Tool_No)
        ' An empty type name widens the reset to every slot with an empty type. The loop bound
        ' comes from Tool_Name, so Tool_Type and Tool_Connect_Status must be at least that long.
        If Tool_Type_Name = "" Then
            For i As Integer = 0 To Tool_Name.Length - 1
                If Tool_Type(i) = "" Then
                    Tool_Connect_Status(i) = 0
                End If
            Next
        End If
    End Sub
#End Region
#Region "Tool_Job_Aborted_Event"
    Private Sub Tool_4_Job_Aborted_Event(sender As Object, e As EventArgs)
        Dim Tool_No As Integer
        Dim Tool_ID As Integer
        Dim args() As Object = CType(sender, Object())
        Tool_No = CInt(args(0))
        Tool_ID = CInt(args(1))
        ' Stale aborts are dropped: args {2, 15} with Tool_ID(2) = 14 does nothing.
        If Tool_ID = Me.Tool_ID(Tool_No) Then
            ' Index 0 maps to Tool_1 through index 7 to Tool_8; other indexes fall through
            ' unhandled.
            Select Case Tool_No
                Case 0
                    Try
                        ' Any exception while queuing is discarded, so that display is skipped.
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
#End Region

End Class
