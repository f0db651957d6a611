' Handles two kinds of tool notifications, where the sender is an Object array and not the source
' object. On a close, it resets the tool's connection status. If the tool is a mixing tool, it
' resets the status of every mixing tool. On a job abort whose ID matches the slot's current
' Tool_ID, it queues that slot's abort display on the form's UI thread.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_7_Closed_Display(sender As Object, e As EventArgs)
        Dim ARR As Object() = sender
        Dim index As Integer = ARR(0)

        ' Zero marks the tool as not connected.
        Tool_Connect_Status(index) = 0
        Dim toolType = Tool_Type(index)
        ' If slots 1 and 4 are both mixing tools and slot 1 closes, both statuses become 0.
        If toolType = CN_Tool_Type_Mixing Then
            ' Tool_Name's length bounds the scan, so Tool_Type and Tool_Connect_Status need at
            ' least that many entries.
            Dim LastIndex = Tool_Name.Length - 1
            For index2 = 0 To LastIndex
                If Tool_Type(index2) = CN_Tool_Type_Mixing Then
                    Tool_Connect_Status(index2) = 0
                End If
            Next
        End If
    End Sub

    Private Sub Tool_7_Job_Aborted_Event(sender As Object, e As EventArgs)
        Dim arr As Object() = DirectCast(sender, Object())
        Dim index As Integer = CInt(arr(0))
        Dim indexId As Integer = CInt(arr(1))
        ' An abort carrying an ID that differs from the slot's current Tool_ID is ignored.
        If indexId = Tool_ID(index) Then
            Select Case index
                Case 0
                    Try
                        ' The same array is passed on. Indexes outside 0 to 7 show nothing, and
                        ' any exception from queuing is discarded.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub


End Class
