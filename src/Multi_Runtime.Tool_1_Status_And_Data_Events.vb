' Handles status, data and job-abort events raised for the form's tool slots. Every handler gets
' an Object array as sender, with the slot index first and the tool ID second. It acts only while
' that ID still equals Tool_ID for the slot, so events from a tool no longer held by that slot are
' ignored. Status events write the shared Tool_Connect_Status and Tool_Enable_Status arrays
' directly. Data and abort events for slots 0 to 7 are queued onto the UI thread with BeginInvoke
' and routed to per-slot display handlers.
Imports System.Net.Sockets
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Filtering.Templates

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub Tool_1_Disconnected_Event(sender As Object, e As EventArgs)

        ' The sender layout, index then tool ID, is shared by every handler here. A sender of any
        ' other type throws InvalidCastException, and nothing here catches it.
        Dim obj() As Object = CType(sender, Object())
        Dim ToolIndex As Integer = obj(0)
        Dim tool As Integer = obj(1)

        ' An index outside Tool_ID's bounds throws before any status is touched.
        If tool = Tool_ID(ToolIndex) Then

            Tool_Connect_Status(ToolIndex) = Connect_Status.Disconnected
            Tool_Enable_Status(ToolIndex) = Enable_Status.Disable

            ' Losing one "MO" tool marks every "MO" slot disconnected. For example, with Tool_Type
            ' {"MO","XX","MO"} and slot 0 dropping, slots 0 and 2 become Disconnected. Only slot 0
            ' is also disabled.
            Select Case Tool_Type(ToolIndex)
                Case "MO"
                    ' The loop is bounded by Tool_Name's length but reads Tool_Type, so both
                    ' arrays must hold the same number of slots.
                    For i = 0 To Tool_Name.Length - 1
                        If Tool_Type(i) = "MO" Then
                            Tool_Connect_Status(i) = Connect_Status.Disconnected
                        End If
                    Next
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Only the slot's enable flag changes; its connect status is left as it was.
    ''' </summary>
    Private Sub Tool_1_Enable_Event(sender As Object, e As EventArgs)

        Dim obj() As Object = CType(sender, Object())
        Dim ToolIndex As Integer = obj(0)
        Dim tool As Integer = obj(1)

        If tool = Tool_ID(ToolIndex) Then

            Tool_Enable_Status(ToolIndex) = Enable_Status.Enable

        End If

    End Sub

    Private Sub Tool_1_Disable_Event(sender As Object, e As EventArgs)

        Dim obj() As Object = CType(sender, Object())
        Dim ToolIndex As Integer = obj(0)
        Dim tool As Integer = obj(1)

        If tool = Tool_ID(ToolIndex) Then

            Tool_Enable_Status(ToolIndex) = Enable_Status.Disable

        End If

    End Sub

    Private Sub Tool_1_Data_Event(sender As Object, e As EventArgs)

        Dim obj() As Object = CType(sender, Object())
        Dim ToolIndex As Integer = obj(0)
        Dim tool As Integer = obj(1)

        If tool = Tool_ID(ToolIndex) Then

            ' Each slot has its own display handler, queued on the UI thread so the raising thread
            ' never touches controls. An index above 7 matches no Case, and its data is not shown.
            Select Case ToolIndex
                Case 0
                    ' Any exception from BeginInvoke is caught and dropped, so the event source
                    ' never sees it.
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Data_Display), sender)
                    Catch ex As Exception

                    End Try

                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Data_Display), sender)
                    Catch ex As Exception

                    End Try

                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Data_Display), sender)
                    Catch ex As Exception

                    End Try

                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Data_Display), sender)
                    Catch ex As Exception

                    End Try

                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Data_Display), sender)
                    Catch ex As Exception

                    End Try

                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Data_Display), sender)
                    Catch ex As Exception

                    End Try

                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Data_Display), sender)
                    Catch ex As Exception

                    End Try

                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Data_Display), sender)
                    Catch ex As Exception

                    End Try

            End Select

        End If

    End Sub

    Private Sub Tool_1_Data_Display(sender As Object, e As EventArgs)

        Dim obj() As Object = CType(sender, Object())
        Dim index As Integer = obj(0)
        ' The third sender item must be a two-dimensional Object array; row 0 carries this tool's
        ' values.
        Dim data(,) As Object = CType(obj(2), Object(,))

        ' Holds indices 0 to 33, which is 34 values.
        Dim receive_array(33) As Object

        Try
            ' If data has no row or fewer than 34 columns, the copy throws. The Catch below logs
            ' it and nothing is displayed.
            For j As Integer = 0 To 33
                receive_array(j) = data(0, j)
            Next

            ' This handler serves slot 0, so it reads Tool_In_Used(0). A value above 0 names the
            ' widget document assigned to the slot; 0 or less means nothing is shown.
            Dim toolNo As Integer = 0

            If Tool_In_Used(toolNo) > 0 Then

                If WidgetView.Documents.Count > 0 Then

                    For i As Integer = 0 To WidgetView.Documents.Count - 1

                        Dim document As DevExpress.XtraBars.Docking2010.Views.BaseDocument = WidgetView.Documents(i)

                        ' Tags are compared as integers. For example, with Tool_In_Used(0) = 3 and
                        ' document Tags "1" and "3", the second document receives the data. A
                        ' Nothing or non-numeric Tag throws, which ends the search.
                        If Tool_In_Used(toolNo) = CInt(document.Tag.ToString) Then
                            Dim tool As Order_Overview = CType(document.Control, Order_Overview)

                            tool.Tool_Display(receive_array)

                            ' Only the first matching document is updated.
                            Exit For
                        End If

                    Next

                End If

            End If

        Catch ex As Exception
            ' Every failure in the copy, the Tag parsing or the cast to Order_Overview ends up
            ' logged here.
            log.add_log(ex)
            receive_array = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Sets the same two flags as a disconnect, but a closed "MO" tool does not change the other
    ''' "MO" slots.
    ''' </summary>
    Private Sub Tool_1_Closed_Event(sender As Object, e As EventArgs)

        Dim obj() As Object = CType(sender, Object())
        Dim ToolIndex As Integer = obj(0)
        Dim tool As Integer = obj(1)

        If tool = Tool_ID(ToolIndex) Then

            Tool_Connect_Status(ToolIndex) = Connect_Status.Disconnected
            Tool_Enable_Status(ToolIndex) = Enable_Status.Disable

        End If

    End Sub

    Private Sub Tool_1_Job_Aborted_Event(sender As Object, e As EventArgs)

        Dim obj() As Object = CType(sender, Object())
        ' Unlike the other handlers, the index is converted explicitly with CInt.
        Dim ToolIndex As Integer = CInt(obj(0))
        Dim tool As Integer = obj(1)

        If tool = Tool_ID(ToolIndex) Then

            ' Each slot 0 to 7 goes to its tool's abort display, as the data events do.
            If ToolIndex = 0 Then

                Try
                    ' Wrapping sender in a one-element array makes it the only invoke argument.
                    ' The display handler therefore gets the whole sender array as its sender.
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            ElseIf ToolIndex = 1 Then

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            ElseIf ToolIndex = 2 Then

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            ElseIf ToolIndex = 3 Then

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            ElseIf ToolIndex = 4 Then

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            ElseIf ToolIndex = 5 Then

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            ElseIf ToolIndex = 6 Then

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            ElseIf ToolIndex = 7 Then

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread for slot 0 and receives the array that Tool_1_Job_Aborted_Event
    ''' wrapped.
    ''' </summary>
    Private Sub Tool_1_Job_Aborted_Display(sender As Object, e As EventArgs)

        Dim obj() As Object = CType(sender, Object())

    End Sub
End Class
