' Handles the events of the sixth tool slot (index 5) on the multi-tool runtime form: cycle data,
' connection close, job abort and starting-conditions finished. Each event's sender is an Object
' array whose first element is the slot index and, for the close, abort and starting-conditions
' events, whose second element is a tool id. These events act only when that id still equals
' Tool_ID for the slot. Abort and starting-conditions events are posted to the UI thread with
' BeginInvoke, each to the display routine of its own slot. The display routines find the widget
' document whose Tag equals Tool_In_Used(5) and pass the data to its Order_Overview control.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports System.Resources
Imports DevExpress.XtraBars
Imports TELVIRIX.Language
Imports TELVIRIX.Tool_Common_Class
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports HslCommunication
Imports System.Runtime.InteropServices
Imports System.Net.Sockets

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "多機種同時"

#Region "宣告"

    '1:Production Run/2:Setup/3:Training/
    '4:Repair/5:Calibration/6:Jogging

#End Region

#Region "Tool 1"

    ''' <summary>
    ''' Copies row 0 of the two-dimensional array held in the sender's third element into a flat
    ''' array. It then gives that array to the Order_Overview of the widget document tagged for slot
    ''' 5.
    ''' </summary>
    Private Sub Tool_6_Data_Display(sender As Object, e As EventArgs)
        Dim objs() As Object = CType(sender, Object())
        Dim tool_no As Integer = CInt(objs(0))
        Dim objs_data(,) As Object = CType(objs(2), Object(,))
        Dim objs_data_ary() As Object
        ' ReDim 33 gives 34 elements, indices 0 to 33, matching the copy loop. Row 0 of objs_data
        ' needs at least 34 columns, or the copy throws and ends in the Catch below.
        ReDim objs_data_ary(33)

        Try
            ' Slot 5 is the sixth tool. When Tool_In_Used(5) is 0 or less, no widget is looked up
            ' and the data is not shown.
            Dim TID As Integer = 5
            Dim T_Inused As Boolean = False
            Dim e_index As Integer
            Dim Tag_Matches As Boolean = False


            For index As Integer = 0 To 33
                objs_data_ary(index) = objs_data(0, index)
            Next

            T_Inused = Tool_In_Used(TID) > 0
            If T_Inused Then
                If WidgetView.Documents.Count > 0 Then
                    e_index = WidgetView.Documents.Count - 1
                    ' Documents are scanned in order, and only the first one whose Tag converts to
                    ' Tool_In_Used(5) gets the data. For example, with Tool_In_Used(5) = 3 and
                    ' tags "1" and "3", the second document is used. A Tag that CInt cannot
                    ' convert throws, and the Catch handles it.
                    For doc_index As Integer = 0 To e_index
                        Dim item As BaseDocument = WidgetView.Documents(doc_index)
                        Tag_Matches = (Tool_In_Used(TID) = CInt(item.Tag.ToString))

                        If Tag_Matches Then
                            Dim tool As Order_Overview = CType(item.Control, Order_Overview)
                            tool.Order_Data_Display(objs_data_ary)
                            Exit Sub
                        End If
                    Next
                End If
            End If


        Catch ex As Exception
            ' On any failure the cycle data is dropped; the error is logged.
            log.add_log(ex)
            objs_data_ary = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Marks the slot as disconnected and disabled by zeroing both of its status entries. This
    ''' happens only if the event's tool id matches the id currently held for that slot.
    ''' </summary>
    Private Sub Tool_6_Closed_Event(sender As Object, e As EventArgs)

        Dim sender_ary As Object() = CType(sender, Object())
        ' The index is used directly on Tool_ID. An index outside its bounds throws, and this
        ' handler has no Try.
        Dim index As Integer = sender_ary(0)
        Dim rec_tid As Integer = sender_ary(1)

        If rec_tid = Tool_ID(index) Then
            Tool_Connect_Status(index) = 0
            Tool_Enable_Status(index) = 0
        End If
    End Sub

    ''' <summary>
    ''' Routes a job-abort event to the abort display of the slot named in the event. The event is
    ''' ignored when its tool id differs from Tool_ID for that slot.
    ''' </summary>
    Private Sub Tool_6_Job_Aborted_Event(sender As Object, e As EventArgs)

        Dim sender_ary As Object() = CType(sender, Object())
        Dim index As Integer = sender_ary(0)
        Dim rec_tid As Integer = sender_ary(1)

        If rec_tid = Tool_ID(index) Then

            ' Each slot 0 to 7 goes to its tool's abort display, as the data events do.
            If index = 0 Then
                Try
                    ' BeginInvoke queues the call on the form's UI thread and returns at once. The
                    ' single argument reaches the display handler as its sender, so the handler
                    ' gets the original array. An exception from BeginInvoke, such as when the
                    ' form's handle is gone, is discarded here.
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            ElseIf index = 1 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            ElseIf index = 2 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            ElseIf index = 3 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            ElseIf index = 4 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            ElseIf index = 5 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            ElseIf index = 6 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            ElseIf index = 7 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub Tool_6_Job_Aborted_Display(sender As Object, e As EventArgs)
        Dim sender_ary As Object() = CType(sender, Object())

    End Sub

    ''' <summary>
    ''' Uses the same id check and the same per-slot BeginInvoke routing as the abort event, but
    ''' chooses the slot with Select Case. An index outside 0 to 7 passes the check and is not
    ''' dispatched.
    ''' </summary>
    Private Sub Tool_6_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim sender_ary As Object() = CType(sender, Object())

        Dim index As Integer = CInt(sender_ary(0))
        Dim rec_tid As Integer = sender_ary(1)

        If rec_tid = Tool_ID(index) Then
            Select Case index
                Case 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the dispatch above. It finds the widget tagged for slot 5 and
    ''' calls its starting-conditions display with True, the name array and an empty string.
    ''' </summary>
    Private Sub Tool_6_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim sender_ary As Object() = CType(sender, Object())

        Dim index As Integer = sender_ary(0)

        Dim tid As Integer

        Try
            tid = 5
            Dim t_inused As Boolean = False
            Dim doc_count As Integer

            t_inused = False
            ' As in the data display, a Tool_In_Used value of 0 or less means no widget shows this
            ' tool, and nothing is done.
            t_inused = Tool_In_Used(tid) > 0
            If t_inused Then
                doc_count = 0
                doc_count = WidgetView.Documents.Count
                If doc_count > 0 Then
                    Dim e_index As Integer = WidgetView.Documents.Count - 1
                    For doc_index As Integer = 0 To e_index
                        Dim item As BaseDocument = WidgetView.Documents(doc_index)
                        Dim Tag_Matches As Boolean = False
                        Tag_Matches = (Tool_In_Used(tid) = CInt(item.Tag.ToString))

                        If Tag_Matches Then
                            ' The fourth element of the sender array must be a String array. It is
                            ' read only after a matching widget is found, so a wrong type throws
                            ' only in that case and is logged by the Catch.
                            Dim t_name() As String = CType(sender_ary(3), String())
                            Dim tool As Order_Overview = CType(item.Control, Order_Overview)
                            tool.Tool_Starting_Conditions_Display(True, t_name, "")
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            log.add_log(ex)

        End Try
    End Sub
#End Region


#End Region

End Class
