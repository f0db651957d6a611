' Handles tool-closed and job-aborted notifications for the runtime form, each of which passes an
' object array as its sender. Closing a tool clears its connection status, and closing a
' vision-type tool clears the status of every vision-type tool. An abort is acted on only when its
' second element matches the ID stored for the tool index in its first element. It is then posted
' to the matching per-tool display handler on the form's thread.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Per-tool connection flag, where 0 marks a tool as disconnected; indexed by the same tool
    ''' position as Tool_ID and Tool_Type.
    ''' </summary>
    Private Tool_Connect_Status() As Integer
    Private Tool_ID() As Integer
    Private Tool_Type() As String
    ''' <summary>
    ''' Element 0 of the sender array is the tool index. For example, closing tool 2 when tools 2
    ''' and 5 are both vision types sets the status of tools 2 and 5 to 0.
    ''' </summary>
    Private Sub Tool_6_Closed_Display(ByVal sender As Object, ByVal e As EventArgs)
        Dim Data() As Object
        Dim ID As Integer
        Dim DeviceType As String

        Data = sender
        ID = Data(0)
        Tool_Connect_Status(ID) = 0

        DeviceType = Tool_Type(ID)
        ' A non-vision tool clears only its own status.
        If DeviceType <> Vision_Tool_Type Then Exit Sub

        ' The loop is bounded by Tool_Name's length, so Tool_Type must have at least that many
        ' entries.
        For n = 0 To Tool_Name.Length - 1
            If Tool_Type(n) = Vision_Tool_Type Then
                Tool_Connect_Status(n) = 0
            End If
        Next
    End Sub
    Private Sub Tool_6_Job_Aborted_Event(ByVal sender As Object, ByVal e As EventArgs)
        Dim Data() As Object
        Dim Vision_ID As Integer
        Dim CE10_ID As Integer
        Dim match_result As Boolean

        Data = sender

        Vision_ID = Data(0)
        CE10_ID = Data(1)

        ' Events whose ID differs from the stored Tool_ID for that index are dropped.
        match_result = CE10_ID = Tool_ID(Vision_ID)
        If match_result = False Then Exit Sub

        ' BeginInvoke queues the display call on the form's thread without waiting, and any
        ' exception from posting it is swallowed.
        Select Case Vision_ID
            Case 0
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
                Exit Sub

            Case 1
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
                Exit Sub

            Case 2
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
                Exit Sub

            Case 3
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
                Exit Sub

            Case 4
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
                Exit Sub

            Case 5
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
                Exit Sub

            Case 6
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
                Exit Sub

            Case 7
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
                Exit Sub

            ' Indices outside 0 to 7 have no display handler and are ignored.
            Case Else
                Exit Sub
        End Select
    End Sub
End Class
