' Routes "starting conditions finished" and "unfinished" notifications from a tool to the form's
' UI thread, then shows the finished result on the widget document bound to the fifth tool slot.
' Each event handler unpacks an Object array, drops notifications whose tool ID no longer matches
' the slot's current Tool_ID entry, and marshals the same array to the slot's Tool_N display
' handler. The display handler looks up the document whose Tag equals the Tool_In_Used entry for
' slot 4 and passes the parameters to its Order_Overview control.
Imports DevExpress.XtraBars.Docking2010.Views

Partial Class Multi_Runtime

    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' sender must be an Object array with Payload(0) as the slot index and Payload(1) as the tool ID. The
    ''' display handlers also read Payload(3) as a String array.
    ''' </summary>
    Private Sub Tool_5_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)

        Dim Payload = CType(sender, Object())
        Dim Tool_Index_Update As Integer = CInt(Payload(0))
        Dim Tool_ID_Value As Integer = CInt(Payload(1))
        Dim Tool_Index_Visible As Boolean
        ' A stale notification is ignored. For example, payload {4, 17, …} passes only if
        ' Tool_ID(4) is 17; if the slot now holds ID 12, the method exits and nothing is
        ' displayed.
        Tool_Index_Visible = (Tool_ID_Value = Tool_ID(Tool_Index_Update))
        If Not Tool_Index_Visible Then Exit Sub
        ' Slot indexes 0–7 map to Tool_1…Tool_8 handlers, so the slot index is zero-based. Any
        ' other index falls through the Select and does nothing.
        Select Case Tool_Index_Update
            Case 0
                Try
                    ' BeginInvoke queues the handler on the UI thread and returns without waiting.
                    ' The Invoke calls in the other cases block until the handler has run. Any
                    ' exception from marshalling, or surfaced by Invoke, is swallowed.
                    BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), New Object() {sender})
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
                    Invoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' This runs on the UI thread. It finds the first docked widget document bound to tool slot 4
    ''' and marks its starting conditions as finished.
    ''' </summary>
    Private Sub Tool_5_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim Payload = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Payload(0))
        Dim Tool_Index_Update As Boolean
        Dim i As Integer
        Try
            Dim Tool_Number As Integer = 4
            ' A Tool_In_Used value of zero or less means no document is bound to this slot, so
            ' nothing is updated.
            If Tool_In_Used(Tool_Number) > 0 Then
                If WidgetView.Documents.Count > 0 Then
                    Dim doc As BaseDocument
                    Dim Parameters() As String
                    Dim Overview As Order_Overview
                    For i = 0 To WidgetView.Documents.Count - 1
                        doc = WidgetView.Documents(i)
                        ' Each document's Tag is read as an integer key. A Tag that is Nothing or
                        ' not numeric throws, which the Catch below logs, and the loop ends.
                        Tool_Index_Update = (Tool_In_Used(Tool_Number) = CInt(doc.Tag.ToString()))
                        If Tool_Index_Update Then
                            ' Payload(3) is read only after a matching document is found. A
                            ' payload with fewer than four elements therefore fails only when a
                            ' display actually happens.
                            Parameters = CType(Payload(3), String())
                            Overview = CType(doc.Control, Order_Overview)
                            ' Exit For stops the loop after this update, so only the first
                            ' document with a matching Tag is updated, even if several share that
                            ' key.
                            Overview.Update_Starting_Conditions_Finished(True, Parameters, "")
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Failures are logged, not rethrown, so a bad payload never propagates back through
            ' Invoke to the raising thread.
            log.add_log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This uses the same ID check and slot routing as the finished event, but it dispatches to the
    ''' Unfinished display handlers.
    ''' </summary>
    Private Sub Tool_5_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim Payload = CType(sender, Object())
        Dim Tool_Index_Update As Integer = CInt(Payload(0))
        Dim Tool_ID_Value As Integer = CInt(Payload(1))
        Dim Tool_Index_Visible As Boolean
        Tool_Index_Visible = (Tool_ID_Value = Tool_ID(Tool_Index_Update))
        If Not Tool_Index_Visible Then Exit Sub
        Select Case Tool_Index_Update
            Case 0
                Try
                    Invoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 1
                Try
                    ' Only slot 1 is queued without waiting here. The other slots block the
                    ' raising thread until their display handler completes.
                    BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 2
                Try
                    Invoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 3
                Try
                    Invoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 4
                Try
                    Invoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 5
                Try
                    Invoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), New Object() {sender})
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
    End Sub

End Class
