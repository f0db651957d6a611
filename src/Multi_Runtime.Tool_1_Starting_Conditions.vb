' Forwards starting-condition "finished" and "unfinished" notifications for workstations 0 to 7
' onto the form's UI thread, each to its own display routine. Both handlers expect sender to be an
' Object array holding the workstation number at position 0 and a tool index at position 1. A
' notification is acted on only when that index equals the Tool_ID entry for its workstation. For
' workstation 0, the finished display looks up the widget document whose WIP matches and redraws
' its order overview with the lines carried at position 3.
Imports TELVIRIX_Logger.Logger
Imports InTheHand.Net.Sockets
Imports MyHotspot.SocketConnect
Imports HslCommunication
Imports Sygole.HFReader
Imports DevExpress.XtraBars.Docking2010.Views

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The array arrives as sender and is wrapped again as the single Invoke argument, so each
    ''' display routine receives the same array as its own sender.
    ''' </summary>
    Private Sub Tool_1_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim Payload As Object() = sender
        Dim Workstation As Integer = Payload(0)
        Dim Index As Integer = Payload(1)
        ' If the index differs from Tool_ID for that workstation, nothing happens. Workstation
        ' numbers outside 0 to 7 also fall through the Select without action.
        Dim reason_found As Boolean = Index = Tool_ID(Workstation)
        If reason_found = True Then
            Select Case Workstation
                Case 0
                    Try
                        ' Invoke blocks this thread until the display routine returns. Any
                        ' exception raised by the call or by the display code is caught and
                        ' discarded by the empty Catch.
                        Invoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 1
                    Try
                        Invoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 2
                    Try
                        Invoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 3
                    Try
                        Invoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 4
                    Try
                        Invoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 5
                    Try
                        Invoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 6
                    Try
                        Invoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 7
                    Try
                        ' Only this case posts with BeginInvoke, which queues the display and
                        ' returns at once, so later failures inside it are not caught here.
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Display routine for workstation 0, running on the UI thread. Positions 0 and 3 of the array
    ''' are read here.
    ''' </summary>
    Private Sub Tool_1_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim Payload As Object() = sender
        Dim Order As Integer = Payload(0)
        Try
            Dim Workstation As Integer = 0
            ' A Tool_In_Used value of zero or less means there is no order in progress, and the
            ' routine returns without touching any document.
            Dim WorkingOrder As Boolean = Tool_In_Used(Workstation) > 0
            If WorkingOrder = True Then
                If WidgetView.Documents.Count > 0 Then
                    For i As Integer = 0 To WidgetView.Documents.Count - 1
                        Dim Doc As BaseDocument = WidgetView.Documents(i)
                        ' Each document caption is resolved through the SQL lookup and compared
                        ' with the value in use at workstation 0. Because of Exit For, only the
                        ' first match is redrawn. For example, with Tool_In_Used(0) = 12, the
                        ' first document whose lookup returns 12 is chosen.
                        Dim find_wip As Boolean = Tool_In_Used(Workstation) = SQL_search_Wip_fit_this_Document(Doc.Caption.ToString)
                        If find_wip = True Then
                            Dim Lines As String() = Payload(3)
                            ' The cast assumes the matched document hosts an Order_Overview
                            ' control. A different control type throws, and the exception is
                            ' logged below.
                            Dim Order_Doc As Order_Overview = Doc.Control
                            Display_Order_Overview(Order_Doc, True, Lines, "")
                            Exit For
                        End If
                    Next
                End If
            Else 'there is no WIP right now, should not fire like this
                Exit Sub
            End If

        Catch ex As Exception
            ' Errors from the lookup, casts or redraw are logged instead of being passed back to
            ' the invoking handler.
            log.add_log(ex)

        End Try
    End Sub
    ''' <summary>
    ''' Applies the same Tool_ID filter as the finished handler but dispatches to the unfinished
    ''' display routines.
    ''' </summary>
    Private Sub Tool_1_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim Payload As Object() = sender
        Dim Workstation As Integer = Payload(0)
        Dim Index As Integer = Payload(1)
        Dim reason_found As Boolean = Index = Tool_ID(Workstation)
        If reason_found = True Then
            Select Case Workstation
                Case 0
                    Try
                        Invoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 1
                    Try
                        ' Workstations 1 to 5 are posted with BeginInvoke. Workstations 0, 6 and 7
                        ' use Invoke and wait for their display to complete.
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 6
                    Try
                        Invoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
                Case 7
                    Try
                        Invoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception

                    End Try
            End Select
        End If
    End Sub
End Class
