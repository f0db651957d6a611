' Routes events for tool slots 0 to 7 to this form. Each event's sender is an Object array whose
' first item is the slot index and second a part ID, and the event is acted on only when that ID
' equals Tool_ID for the slot. Data and job-aborted events are queued to the UI thread with
' BeginInvoke, and the original array goes to the display handler numbered one above the slot. The
' slot 2 data display passes the first row of the table in the array's third item to the
' Order_Overview panel whose document Tag equals Tool_In_Used(2). Closed events clear the slot's
' status flags on the calling thread.
Imports System.Threading.Timer
Imports HslCommunication
Imports DevExpress.XtraCharts
Imports InTheHand.Net
Imports InTheHand.Net.Bluetooth
Imports DevExpress.XtraRichEdit
Imports MyHotspot

Imports DevExpress.Utils.Menu
Imports DevExpress.LookAndFeel
Imports HslCommunication.Profinet.Melsec
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports DevExpress.XtraBars.Docking2010.Views

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The matching display is queued with BeginInvoke rather than called directly. A mismatched
    ''' part ID, or a slot outside 0 to 7, does nothing.
    ''' </summary>
    Private Sub Tool_3_Data_Event(sender As Object, e As EventArgs)
        Dim Input() As Object = CType(sender, Object())
        Dim Status As Integer = CInt(Input(0))

        Dim Part_ID As Integer = CInt(Input(1))
        ' Example: with Input = {2, 17, ...} the event goes on only if Tool_ID(2) is 17. Any other
        ' ID is dropped.
        Dim Part_Status As Boolean = CBool(Part_ID = Tool_ID(Status))

        If Part_Status Then
            Select Case Status
                Case 0
                    Try
                        ' Any exception from queueing is swallowed and not logged, so that event
                        ' is lost.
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
                Case 4

                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Data_Display), sender)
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
                ' Case order has no effect. Each slot index maps to the display numbered one
                ' higher.
                Case 3

                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Data_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 5

                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Data_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Slot 2 is fixed here, so this handler only serves events that Tool_3_Data_Event routes for
    ''' that slot.
    ''' </summary>
    Private Sub Tool_3_Data_Display(sender As Object, e As EventArgs)
        Dim Input() As Object = CType(sender, Object())
        Dim Status As Integer = CInt(Input(0))
        Dim Data_List_Array(,) As Object = CType(Input(2), Object(,))
        Dim Tool_Data_List(33) As Object
        Try
            Dim Tool As Integer
            Dim Pallet_Row_No As Integer
            Dim Total_Pallet As Integer

            Dim Part_Status As Boolean
            Dim Panel_Status As Boolean

            ' Row 0, columns 0 to 33, are copied as strings. A table with fewer than 34 columns,
            ' or a Nothing cell, throws. The catch below logs it, and no panel is updated.
            For i = 0 To 33
                Tool_Data_List(i) = Data_List_Array.GetValue(0, i).ToString()
            Next
            Tool = 2

            ' Tool_In_Used(2) is compared with document tags below. A value of zero or less
            ' discards the data.
            Part_Status = CBool(Tool_In_Used(Tool) > 0)
            If Part_Status = False Then Exit Sub

            Dim Main_Form As Order_Overview

            If Me.WidgetView.Documents.Count > 0 Then
                Total_Pallet = Me.WidgetView.Documents.Count - 1
                For Pallet_Row_No = 0 To Total_Pallet
                    Dim Document As BaseDocument = Me.WidgetView.Documents(Pallet_Row_No)
                    ' Example: with Tool_In_Used(2) = 3, the first document tagged "3" receives
                    ' the data and the search stops. A Nothing or non-numeric tag throws, which
                    ' ends the loop through the catch.
                    Panel_Status = CBool(Tool_In_Used(Tool) = CInt(Document.Tag.ToString()))
                    If Panel_Status Then

                        ' The CType throws if the matched document's control is not an
                        ' Order_Overview.
                        Main_Form = CType(Document.Control, Order_Overview)

                        Main_Form.Tool_Data_Import(Tool_Data_List)

                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            log.add_log(ex)
            Tool_Data_List = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the data and abort events, this runs on the raising thread and writes the status
    ''' arrays directly, with Input(0) as the slot index.
    ''' </summary>
    Private Sub Tool_3_Closed_Event(sender As Object, e As EventArgs)
        Dim Input() As Object = CType(sender, Object())
        Dim Tool As Integer = CInt(Input(0))
        Dim Part_ID As Integer = CInt(Input(1))
        Dim Part_Status As Boolean = CBool(Part_ID = Tool_ID(Tool))

        If Part_Status = True Then
            ' Both flags for the slot are reset to zero only when the part ID matched.
            Tool_Connect_Status(Tool) = 0
            Tool_Enable_Status(Tool) = 0

        End If


    End Sub
    ''' <summary>
    ''' This uses the same part ID check as the data event, and the abort display receives the
    ''' sender array unchanged.
    ''' </summary>
    Private Sub Tool_3_Job_Aborted_Event(sender As Object, e As EventArgs)
        Dim Input() As Object = CType(sender, Object())
        Dim Tool As Integer = CInt(Input(0))
        Dim Part_ID As Integer = CInt(Input(1))
        Dim Part_Status As Boolean = CBool(Part_ID = Tool_ID(Tool))

        If Part_Status Then
            ' Each slot 0 to 7 goes to its tool's abort display, as the data events do.
            Select Case Tool
                Case 0

                    Try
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
    ''' <summary>
    ''' Tool_3_Job_Aborted_Event queues this onto the UI thread for slot 2. The cast throws if
    ''' sender is not an Object array.
    ''' </summary>
    Private Sub Tool_3_Job_Aborted_Display(sender As Object, e As EventArgs)

        Dim Input() As Object = CType(sender, Object())

    End Sub
End Class
