' Sends each tool slot's "starting conditions finished" and "unfinished" notifications to the
' form's UI thread, and for the third slot passes the reported items to that slot's open overview
' document. Each sender is an Object() that is passed along unchanged. Element 0 is the slot
' index, element 1 is an id checked against Tool_ID, and element 3 is a String() of items. The
' event handlers filter and dispatch to per-slot display methods through BeginInvoke. The slot 2
' display method then uses Tool_In_Used(2) to find the matching WidgetView document.
Imports TELVIRIX.Trigger
Imports TELVIRIX.ORDERS
Imports DevExpress.Utils.StyleFormatConditions
Imports DevExpress.XtraBars.Docking2010.Views
Imports InTheHand.Net.Security
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports Sygole.HFReader
Imports DevExpress.CodeParser
Imports DevExpress.PivotGrid.OLAP
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraReports.Expressions
Imports DevExpress.Utils.Display
Imports XComUtilities

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Can be raised off the UI thread, so it does no UI work itself. For example, with sender {2,
    ''' 17, …} and Tool_ID(2) = 17, it queues Tool_3_Starting_Conditions_Finished_Display. If
    ''' Tool_ID(2) is anything else, the notification is dropped as belonging to another run.
    ''' </summary>
    Private Sub Tool_3_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim objArray As Object() = CType(sender, Object())
        Dim id As Integer = CInt(objArray(0))
        Dim id_used As Integer = CInt(objArray(1))
        ' An id with no matching Case below posts nothing.
        If id_used = Tool_ID(id) Then
            Select Case id
                Case 0
                    Try
                        ' BeginInvoke queues the call on the form's thread and returns at once.
                        ' The same array reaches the display method as its sender, so the element
                        ' positions must stay as the display methods expect. Errors while posting,
                        ' such as a form handle that is not yet created or already disposed, are
                        ' caught and ignored.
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
    ''' Runs on the UI thread through BeginInvoke. Any cast or lookup failure inside the Try is
    ''' written to the log instead of being thrown.
    ''' </summary>
    Private Sub Tool_3_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim objArray As Object() = CType(sender, Object())
        Dim id As Integer = CInt((objArray(0)))
        Try
            Dim toolIndex As Integer = 2
            ' Tool_In_Used(2) holds the run number currently shown for this slot. A value of zero
            ' or below means the slot is idle, and the notification is ignored.
            Dim startedFrom As Boolean = Tool_In_Used(toolIndex) > 0
            If startedFrom Then
                Dim hasDocuments As Boolean = WidgetView.Documents.Count > 0
                If hasDocuments Then
                    ' The scan stops at the first document whose Tag matches. For example, if
                    ' Tool_In_Used(2) = 5, only the document tagged "5" is started, even if
                    ' another document has the same tag.
                    For index = 0 To WidgetView.Documents.Count - 1
                        Dim documentChild As BaseDocument = WidgetView.Documents.Item(index)
                        ' A document's Tag holds its run (task) number.
                        Dim selected As Boolean = Tool_In_Used(toolIndex) = CInt((documentChild.Tag.ToString()))
                        If selected Then
                            ' The notification must carry a String() at position 3. Any other type
                            ' fails the cast and is logged.
                            Dim items As String() = CType(objArray(3), String())
                            ' The matching document must host an Order_Overview control. Otherwise
                            ' the cast throws and the error is logged.
                            Dim tool = CType(documentChild.Control, Order_Overview)
                            tool.Start_Innovation(True, items, "")
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            log.add_log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the finished handler, with the same Tool_ID filter and slot 0 to 7 dispatch, but
    ''' posts to the Unfinished display methods. The same array is forwarded to them.
    ''' </summary>
    Private Sub Tool_3_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim objArray As Object() = CType(sender, Object())
        Dim id As Integer = CInt(objArray(0))
        Dim id_used As Integer = CInt(objArray(1))
        ' Stale notifications are dropped in the same way, whenever element 1 differs from the
        ' slot's current Tool_ID.
        If id_used = Tool_ID(id) Then
            Select Case id
                Case 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
End Class
