' Handles data, closed and job-aborted notifications from a tool connection. Each handler receives
' an Object array as sender, with element 0 as the slot index and element 1 as the tool ID. A
' handler acts only when that ID equals the form's Tool_ID entry for the slot. Data and abort
' events are passed to the form's UI thread and dispatched by slot index to that tool's display
' routine, which gets the same array as sender. The slot 6 data display copies the first 34 cells
' of row 0 of the result table in element 2 and hands them to the Order_Overview in WidgetView
' whose Tag matches Tool_In_Used(6). The closed event sets the slot's connection and enable flags
' to zero.
Imports DevExpress.Utils.Frames
Imports DevExpress.Utils.HtmlRender
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports HslCommunication.Algorithms
Imports DevExpress.Accessibility
Imports DevExpress.Data.Browsing.Design
Imports System.Data.SqlClient
Imports DevExpress.XtraBars.Docking
Imports System.Drawing.Imaging
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraReports.Wizards
Imports DevExpress.XtraGrid
Imports System.Drawing.Printing
Imports DevExpress.Utils.Tagging.Info
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Sygole.HFReader
Imports Newtonsoft.Json
Imports FluentFTP
Imports DevExpress.XtraEditors.Repository
Imports System.Net.Mail
Imports DevExpress.XtraCharts
Imports HslCommunication.Core
Imports HslCommunication
Imports DevExpress.XtraCharts.Designer.Native
Imports DevExpress.XtraRichEdit

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_7_Data_Event(sender As Object, e As EventArgs)
        Dim Tool_Index As Integer = Nothing
        Dim Tool_ID_Value As Integer = Nothing
        Dim ID_Matches As Boolean = False
        ' The payload is read as slot index, tool ID and, for the displays, a result table in
        ' element 2. An index outside Tool_ID's bounds throws here, outside any Try, back to the
        ' raiser. An index beyond 0 to 7 matches no Case, so nothing is dispatched.
        Dim Payload As Object() = sender
        Tool_Index = CInt(Payload(0))
        Tool_ID_Value = CInt(Payload(1))
        ID_Matches = (Tool_ID_Value = Me.Tool_ID(Tool_Index))
        If True = ID_Matches Then
            ' Invoke, used for slots 0, 1, 3, 4 and 7, blocks the raising thread until the display
            ' returns, and exceptions from the display surface in the empty Catch. BeginInvoke,
            ' used for slots 2, 5 and 6, queues the call and returns at once, so its Catch only
            ' sees failures to post, such as a form whose window handle no longer exists.
            Select Case Tool_Index
                Case 0
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_1_Data_Display), sender)
                    Catch err As Exception
                    End Try
                Case 1
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_2_Data_Display), sender)
                    Catch err As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Data_Display), sender)
                    Catch err As Exception
                    End Try
                Case 3
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_4_Data_Display), sender)
                    Catch err As Exception
                    End Try
                Case 4
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_5_Data_Display), sender)
                    Catch err As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Data_Display), sender)
                    Catch err As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Data_Display), sender)
                    Catch err As Exception
                    End Try
                Case 7
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_8_Data_Display), sender)
                    Catch err As Exception
                    End Try
            End Select
        End If
    End Sub

    Private Sub Tool_7_Data_Display(sender As Object, e As EventArgs)
        Dim Tool_Index As Integer = Nothing
        Dim Result_Table As Object(,) = Nothing
        Dim Payload As Object() = sender
        Tool_Index = CInt(Payload(0))
        Result_Table = CType(Payload(2), Object(,))
        ' data(33) has 34 elements, indices 0 to 33, so the loop copies Result_Table(0,0) through
        ' Result_Table(0,33). A table with fewer than 34 columns throws into the Catch below, and
        ' no document is updated.
        Dim datacount As Integer = 33
        Dim data(datacount) As Object
        Try
            Dim count As Integer = 0
            While count <= datacount
                data(count) = Result_Table(0, count)
                count += 1
            End While
            Dim Tool_Slot As Integer = 6
            ' Tool_In_Used(6) holds the tag number of the document that shows this slot. Zero or
            ' less means no such document, and the data is dropped.
            Dim inUse As Boolean = Me.Tool_In_Used(Tool_Slot) > 0
            If True = inUse Then
                Dim hasDocs As Boolean = WidgetView.Documents.Count > 0
                If True = hasDocs Then
                    Dim Slot_Document As DevExpress.XtraBars.Docking2010.Views.BaseDocument
                    Dim found As Boolean = False
                    Dim cnt As Integer = WidgetView.Documents.Count - 1
                    For counter As Integer = 0 To cnt
                        Slot_Document = WidgetView.Documents(counter)
                        ' The tag is compared as an integer after ToString and CInt. For example,
                        ' Tool_In_Used(6) = 3 with document tags "1" and "3" selects the second
                        ' document. A Nothing or non-numeric tag throws and ends the search in the
                        ' Catch.
                        found = (Me.Tool_In_Used(Tool_Slot) = CInt(Slot_Document.Tag.ToString))
                        If True = found Then
                            ' The cast requires the matched document to host an Order_Overview.
                            ' Exit For stops at the first match, so with duplicate tags only the
                            ' earliest document is updated.
                            Dim Order_Ctrl As Order_Overview = CType(Slot_Document.Control, Order_Overview)
                            Order_Ctrl.DisplayJob(data)
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Failures are logged rather than raised. Setting data to Nothing only drops the local
            ' reference.
            log.add_log(ex)
            data = Nothing
        End Try
    End Sub

    Private Sub Tool_7_Closed_Event(sender As Object, e As EventArgs)
        Dim Tool_Index As Integer = Nothing
        Dim Tool_ID_Value As Integer = Nothing
        Dim ID_Matches As Boolean = False
        Dim Payload As Object() = CType(sender, Object())
        Tool_Index = CInt(Payload(0))
        Tool_ID_Value = CInt(Payload(1))
        ID_Matches = (Tool_ID_Value = Me.Tool_ID(Tool_Index))
        If True = ID_Matches Then
            ' The flags are reset only on an ID match. A close reported under an ID that no longer
            ' belongs to the slot leaves both flags unchanged.
            Me.Tool_Connect_Status(Tool_Index) = 0
            Me.Tool_Enable_Status(Tool_Index) = 0
        End If
    End Sub

    Private Sub Tool_7_Job_Aborted_Event(sender As Object, e As EventArgs)
        ' The payload layout is the same as in the data event. Every branch uses BeginInvoke, so
        ' the raising thread never waits for an abort display to run.
        Dim Payload As Object() = sender
        Dim tIdx As Integer = CInt(Payload(0))
        Dim Tool_ID_Value As Integer = CInt(Payload(1))
        Dim bState As Boolean = Tool_ID_Value = Me.Tool_ID(tIdx)
        ' Each slot 0 to 7 goes to its tool's abort display, as the data events do.
        If True = bState AndAlso tIdx = 0 Then
            Try
                Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), sender)
            Catch err As Exception
            End Try
        ElseIf True = bState AndAlso tIdx = 1 Then
            Try
                Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), sender)
            Catch err As Exception
            End Try
        ElseIf True = bState AndAlso tIdx = 2 Then
            Try
                Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), sender)
            Catch err As Exception
            End Try
        ElseIf True = bState AndAlso tIdx = 3 Then
            Try
                Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), sender)
            Catch err As Exception
            End Try
        ElseIf True = bState AndAlso tIdx = 4 Then
            Try
                Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), sender)
            Catch err As Exception
            End Try
        ElseIf True = bState AndAlso tIdx = 5 Then
            Try
                Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), sender)
            Catch err As Exception
            End Try
        ElseIf True = bState AndAlso tIdx = 6 Then
            Try
                Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), sender)
            Catch err As Exception
            End Try
        ElseIf True = bState AndAlso tIdx = 7 Then
            Try
                Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), sender)
            Catch err As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the slot 6 abort event posts it with BeginInvoke. Only the
    ''' payload array is taken from sender.
    ''' </summary>
    Private Sub Tool_7_Job_Aborted_Display(sender As Object, e As EventArgs)
        Dim Payload As Object() = sender
    End Sub
End Class
