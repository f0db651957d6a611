' Handles events for the fourth tool, which lives in zero-based slot 3, and routes them to the
' order widget shown for it. Each handler reads sender as an object array whose index 0 is the
' tool slot. The event handlers also read index 1 as the tool ID and act only when it equals
' Tool_ID for that slot. They then pass the same array to a per-slot display method on the form's
' UI thread through Invoke or BeginInvoke. The display methods search WidgetView's documents for
' the one whose Tag matches Tool_In_Used(3) and push machine data or status items to its
' Order_Overview control.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraWizard


Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_4_Data_Display(sender As Object, e As EventArgs)

        Dim Parms() As Object = sender
        Dim Tool As Integer = Parms(0)

        Dim MachineStatus(,) As Object = Parms(2)
        ' Holds 34 entries, indexes 0 to 33, one per column copied from row 0 of MachineStatus.
        Dim data(33) As Object

        Try

            Dim cnt As Integer = 0

            ' cnt rises in step with i, so data(k) equals MachineStatus(0, k). If MachineStatus
            ' has fewer than 34 columns, the copy throws and the Catch below logs it.
            For i = 0 To 33
                data(cnt) = MachineStatus(0, i)
                cnt += 1
            Next

            Dim order As Order_Overview
            ' Tool_In_Used(3) holds the value bound to the fourth tool's widget. A value of zero
            ' or less means no widget is bound, so no document is refreshed.
            Dim Tool_Index As Integer = 3

            For i = 0 To Me.WidgetView.Documents.Count - 1

                Dim doc = WidgetView.Documents(i)
                Dim enabled As Boolean = False
                Dim Used As Boolean = False

                Used = Tool_In_Used(Tool_Index) > 0

                If Used Then
                    ' A document is refreshed only when its Tag compares equal to the slot's
                    ' value. If several documents match, each one gets refreshed.
                    enabled = Tool_In_Used(Tool_Index) = doc.Tag.ToString
                    If enabled Then
                        order = doc.Control
                        ' Every matching document receives the same data array.
                        order.Order_Refresh(False, data)
                    End If
                End If

            Next

        Catch ex As Exception
            ' The failure is logged and data is released, but nothing is rethrown, so the caller
            ' never learns of it.
            log.add_log(ex)
            Erase data

        End Try

    End Sub
    Private Sub Tool_4_Closed_Event(sender As Object, e As EventArgs)

        Dim parms() As Object = sender
        Dim tool_index As Integer
        Dim tool_id_select As Integer
        Dim data As Boolean

        tool_index = parms(0)
        tool_id_select = parms(1)

        ' An event whose ID differs from Tool_ID for that slot changes nothing.
        data = (tool_id_select = Tool_ID(tool_index))

        If data = True Then
            ' Both status flags for the slot are set to zero together.
            Tool_Connect_Status(tool_index) = 0
            Tool_Enable_Status(tool_index) = 0
        End If

    End Sub
    Private Sub Tool_4_Job_Aborted_Event(sender As Object, e As EventArgs)

        Dim parms() As Object = sender
        Dim tool_index As Integer
        Dim tool_id_select As Integer
        Dim data As Boolean

        tool_index = parms(0)
        tool_id_select = parms(1)

        ' This is the same ID check as in the closed event, and a mismatch returns before any
        ' display is queued.
        data = (tool_id_select = Tool_ID(tool_index))

        If data = False Then
            Return
        End If

        ' Each slot 0 to 7 goes to its tool's abort display, as the data events do.
        Try
            ' BeginInvoke queues the display on the UI thread and returns at once, passing along
            ' the same sender array. A tool_index outside 0 to 7 matches no case, so nothing is
            ' shown. The empty Catch drops any exception from queuing.
            Select Case tool_index
                Case 0
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), sender)
                Case 1
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), sender)
                Case 2
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), sender)
                Case 3
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), sender)
                Case 4
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), sender)
                Case 5
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), sender)
                Case 6
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), sender)
                Case 7
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), sender)
            End Select

        Catch ex As Exception
        End Try

    End Sub
    Private Sub Tool_4_Job_Aborted_Display(sender As Object, e As EventArgs)

        Dim Parms() As Object = sender

    End Sub
    Private Sub Tool_4_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)

        Dim parms() As Object = sender
        Dim tool_index As Integer
        Dim tool_id_select As Integer
        Dim data As Boolean

        tool_index = parms(0)
        tool_id_select = parms(1)

        data = (tool_id_select = Tool_ID(tool_index))

        If data = False Then
            Return
        End If

        ' Slots 2 and 5 use BeginInvoke, which returns without waiting. The other slots use
        ' Invoke, which blocks this thread until the display method finishes. Each case's Try
        ' swallows any exception.
        Select Case tool_index
            Case 0
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 1
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 2
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 3
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 4
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 5
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 6
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 7
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
        End Select

    End Sub
    Private Sub Tool_4_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)

        Dim Parms() As Object = sender
        Dim tool_index As Integer
        Dim Tool_Slot As Integer

        tool_index = Parms(0)

        Try

            ' The widget is looked up through slot 3 whatever Parms(0) holds, so this method
            ' serves only the fourth tool.
            Tool_Slot = 3

            For i = 0 To Me.WidgetView.Documents.Count - 1

                Dim doc = WidgetView.Documents(i)
                Dim enabled As Boolean = False
                Dim Used As Boolean = False

                Used = Tool_In_Used(Tool_Slot) > 0

                If Used Then
                    enabled = Tool_In_Used(Tool_Slot) = doc.Tag.ToString
                    If enabled Then
                        Dim order As Order_Overview = doc.Control
                        ' Parms(3) carries the status item from the event, and it is added with
                        ' True to each matching order widget.
                        Dim item = Parms(3)
                        order.AddStatusItem(True, item)
                    End If
                End If

            Next

        Catch ex As Exception
            ' The exception is logged only and is not rethrown.
            log.add_log(ex)

        End Try

    End Sub


End Class
