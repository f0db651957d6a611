' Routes the events that tools raise for each slot, and shows data for slot index 7 in its
' assigned dashboard widget. Each event carries an Object array as sender: element 0 is the slot
' index, element 1 the tool ID, and later elements carry data. The close, abort and
' starting-condition handlers first compare the ID with Tool_ID of the slot, so events from a tool
' that no longer holds the slot are dropped. The close handler then resets the slot's status
' flags, while the other two use BeginInvoke to run a display step on the form's UI thread. The
' display steps find the widget document whose Tag equals Tool_In_Used(7) and push the data into
' its Order_Overview control.
Imports TELVIRIX_Logger
Imports DevExpress.Utils.Serialization
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraCharts
Imports System.Data.SQLite
Imports System.Threading.Timer
Imports DevExpress.Utils
Imports Microsoft.VisualBasic.CompilerServices
Imports Newtonsoft.Json
Imports System.Management
Imports System.Reflection.Emit

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Tool_Communication"
#Region "Tool Event"
#Region "Connect Status & Event"
#End Region
#Region "Enable Status & Event"
#End Region
#Region "Define The Tool ID & In Used & Widget"
#End Region
#End Region
#End Region

    ''' <summary>
    ''' Element 2 of the payload must be a two-dimensional table, and only row 0, columns 0 to 33,
    ''' is read, so the widget always receives exactly 34 values, each passed through CheckDBNull.
    ''' </summary>
    Private Sub Tool_8_Data_Display(sender As Object, e As EventArgs)
        Dim Payload() As Object = sender
        Dim num As Integer = Payload(0)
        Dim array As Object(,) = Payload(2)

        Dim str(33) As Object
        Try
            ' A table with fewer than 34 columns throws IndexOutOfRangeException here, which the
            ' catch logs, and no widget is updated.
            For j As Integer = 0 To 33
                str(j) = CheckDBNull(array(0, j))
            Next

            ' Slot 7 is the zero-based slot of tool 8. Tool_In_Used holds, per slot, the value
            ' matched against a widget document's Tag, and 0 or less skips the update.
            Dim Index As Integer = 7
            Dim In_Used As Boolean = Tool_In_Used(Index) > 0
            If (In_Used) Then
                Dim Ordered As Boolean = (WidgetView.Documents.Count > 0)
                If (Ordered) Then
                    Dim Scan_Widget As Integer = WidgetView.Documents.Count - 1
                    Dim list As Integer = 0
                    Do While (list <= Scan_Widget)
                        Dim document As BaseDocument = WidgetView.Documents.Item(list)

                        ' The Tag goes through ToString and CInt, so a document with no Tag or a
                        ' non-numeric Tag throws and ends the whole scan in the catch, even if a
                        ' later document would match. For example, Tool_In_Used(7) = 3 matches the
                        ' document whose Tag is "3".
                        Dim Widget_Assign As Boolean = (Tool_In_Used(Index) = CInt(document.Tag.ToString()))

                        If (Widget_Assign) Then
                            ' The matched control must be an Order_Overview, otherwise
                            ' InvalidCastException is logged; Exit Do means only the first
                            ' matching document is updated.
                            Dim UC As Order_Overview = CType(document.Control, Order_Overview)
                            UC.Tool_8_Data_Update(str)
                            Exit Do
                        End If
                        list = (list + 1)
                    Loop
                End If
            End If
        Catch ex As Exception
            log.add_log(ex)
            str = Nothing
        End Try
    End Sub

    Private Sub Tool_8_Closed_Event(sender As Object, e As EventArgs)
        Dim Payload() As Object = sender
        Dim num As Integer = Payload(0)
        Dim ID As Integer = Payload(1)

        ' A different ID means the event comes from a tool that no longer holds this slot, so the
        ' slot's status is left untouched.
        Dim Widget_Assign As Boolean = (ID = Tool_ID(num))

        If (Widget_Assign) Then
            ' Both flags are cleared together, leaving the slot neither connected nor enabled.
            Tool_Connect_Status(num) = 0
            Tool_Enable_Status(num) = 0
        End If
    End Sub

    Private Sub Tool_8_Job_Aborted_Event(sender As Object, e As EventArgs)
        Dim Payload() As Object = sender
        ' Unlike the data display, this handler serves every slot, and an index that passes the ID
        ' check but is outside 0 to 7 matches no branch, so nothing is dispatched.
        Dim Index As Integer = Payload(0)
        Dim ID As Integer = Payload(1)

        Dim Widget_Assign As Boolean = (ID = Tool_ID(Index))
        If (Widget_Assign) Then
            ' Each slot 0 to 7 goes to its tool's abort display, as the data events do.
            If Index = 0 Then
                Try
                    ' BeginInvoke queues the display on the form's UI thread and returns at once,
                    ' passing the same payload array as sender. An exception while queueing, such
                    ' as when the form has no window handle yet, is swallowed by the empty catch.
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), sender)
                Catch ex As Exception

                End Try
            ElseIf Index = 1 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), sender)
                Catch ex As Exception

                End Try
            ElseIf Index = 2 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), sender)
                Catch ex As Exception

                End Try
            ElseIf Index = 3 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), sender)
                Catch ex As Exception

                End Try
            ElseIf Index = 4 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), sender)
                Catch ex As Exception

                End Try
            ElseIf Index = 5 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), sender)
                Catch ex As Exception

                End Try
            ElseIf Index = 6 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), sender)
                Catch ex As Exception

                End Try
            ElseIf Index = 7 Then
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), sender)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub Tool_8_Job_Aborted_Display(sender As Object, e As EventArgs)
        Dim Payload() As Object = sender
    End Sub

    Private Sub Tool_8_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim Payload() As Object = sender
        ' CInt converts the boxed slot and ID explicitly, so a Long or a digit string in the
        ' payload is also accepted.
        Dim num As Integer = CInt(Payload(0))
        Dim ID As Integer = CInt(Payload(1))

        Dim Widget_Assign As Boolean = (ID = Tool_ID(num))

        If (Widget_Assign) Then
            ' Same dispatch as the abort event: case n queues the display handler of tool n+1 with
            ' the original payload.
            Select Case num
                Case 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), sender)
                    Catch ex As Exception

                    End Try
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread when the starting-conditions event for slot 7 queues it.
    ''' </summary>
    Private Sub Tool_8_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim data() As Object = sender
        Dim num As Integer = data(0)
        Try
            Dim Index As Integer = 7
            Dim In_Used As Boolean = Tool_In_Used(Index) > 0
            If (In_Used) Then
                Dim Ordered As Boolean = (WidgetView.Documents.Count > 0)
                If (Ordered) Then
                    Dim Scan_Widget As Integer = WidgetView.Documents.Count - 1
                    Dim list As Integer = 0
                    Do While (list <= Scan_Widget)
                        Dim document As BaseDocument = WidgetView.Documents.Item(list)

                        ' The widget is matched exactly as in the data display, so a missing or
                        ' non-numeric Tag ends the scan in the catch.
                        Dim Widget_Assign As Boolean = (Tool_In_Used(Index) = CInt(document.Tag.ToString()))

                        If (Widget_Assign) Then
                            ' Element 3 must be a String array, and it is forwarded to the widget
                            ' as the cut tray content together with True and an empty string.
                            Dim cut_tray_content() As String = data(3)
                            Dim UC As Order_Overview = CType(document.Control, Order_Overview)
                            UC.Tool_8_Starting_Condition_Finished(True, cut_tray_content, "")
                            Exit Do
                        End If
                        list = (list + 1)
                    Loop
                End If
            End If
        Catch ex As Exception
            ' Any failure, such as a wrong element type or a non-Order_Overview control, is logged
            ' and not passed to the caller.
            log.add_log(ex)

        End Try
    End Sub

#Region "Tool_8_Setting"

#End Region


End Class
