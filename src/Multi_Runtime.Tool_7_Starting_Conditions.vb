' Routes starting-condition "finished" and "unfinished" notifications for eight tools to per-tool
' display handlers on the form's UI thread, and shows the seventh tool's finished news in its
' order document. Both event handlers take an Object array as sender, whose first two items are a
' zero-based tool index and a station ID. A notification is dropped unless that station ID equals
' Tool_ID for the index. The matching Tool_N display handler then runs through Invoke or
' BeginInvoke with the same array. The seventh tool's finished display looks for the open document
' whose Tag equals that tool's order number in Tool_In_Used, then hands the array's fourth item to
' its Order_Overview.
Imports TELVIRIX.Order_Overview
Imports DevExpress.Utils
Imports TELVIRIX_Logger
Imports System.Data.SQLite
Imports DevExpress.Mvvm.Native
Imports Sygole
Imports Vision_Inspection
Imports DevExpress.XtraEditors
Imports System.Data.Common
Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraBars.Docking
Imports Newtonsoft
Imports DevExpress.XtraGrid
Imports Microsoft.Scripting.Actions
Imports MyHotspot
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ZXing.QrCode.Internal
Imports HslCommunication
Imports HslCommunication.Profinet.Siemens
Imports Windows
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraPdfViewer
Imports HslControls
Imports FluentFTP
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors.Controls
Imports System.Net.Sockets
Imports DevExpress.Pdf.Native
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars.Docking2010.Views
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Can be raised off the UI thread, so every handler it picks is marshalled onto the form
    ''' before it touches controls. The sender array looks like {tool index, station ID, ..., news
    ''' lines}.
    ''' </summary>
    Private Sub Tool_7_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim value As Object() = sender
        Dim tool_num As Integer = value(0)
        Dim stationID As Integer = value(1)
        ' The notification only counts if it comes from the station currently bound to this tool.
        ' For example, {6, 12, ...} goes on only when Tool_ID(6) is 12.
        Dim isequal As Boolean = stationID = Tool_ID(tool_num)
        If Not isequal Then Exit Sub
        ' Zero-based indices 0 to 7 map to Tool_1 through Tool_8. Any other index falls through
        ' the Select and does nothing.
        Select Case tool_num
            Case 0
                Try
                    ' Wrapping sender in a one-item array passes the original array on to the
                    ' display handler. Invoke waits for the handler to finish, and any exception
                    ' it raises here is swallowed.
                    Me.Invoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 1
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 2
                Try
                    ' BeginInvoke only queues the handler and returns at once, so this caller does
                    ' not wait for the display to update.
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 3
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 4
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 5
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 6
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 7
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
        End Select

    End Sub
    ''' <summary>
    ''' Runs on the UI thread. It writes the finished news into the order document tied to the
    ''' seventh tool.
    ''' </summary>
    Private Sub Tool_7_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim value As Object() = sender
        Dim stationID As Integer = value(0)
        Try
            Dim Tool_Order_Docs As DevExpress.XtraBars.Docking2010.Views.BaseDocument
            Dim isin As Boolean
            Dim isequal As Boolean
            Dim hasdocs As Boolean

            ' The index is fixed at 6 because this handler serves only the seventh tool.
            Dim tool_num As Integer = 6
            Dim DocumentNum1 As Integer
            Dim Docnum As Integer

            ' A positive Tool_In_Used entry is the order number assigned to the tool. Zero or less
            ' means no order is assigned, so nothing is shown.
            isin = Tool_In_Used(tool_num) > 0

            If isin Then
                hasdocs = Me.DocumentManager.View.Documents.Count > 0
                If hasdocs Then
                    ' Docnum is the last valid index, which is why the loop test uses <=. With
                    ' three documents, indices 0 to 2 are checked.
                    Docnum = Me.DocumentManager.View.Documents.Count - 1
                    DocumentNum1 = 0

                    While (DocumentNum1 <= Docnum)
                        Tool_Order_Docs = Me.DocumentManager.View.Documents(DocumentNum1)
                        ' The document's Tag holds the assigned order (task) number.
                        isequal = Tool_In_Used(tool_num) = CInt(Tool_Order_Docs.Tag.ToString)
                        If isequal Then
                            ' The fourth array item is expected to be a String array of news
                            ' lines. A different type throws and is logged.
                            Dim News_Lines As String() = value(3)
                            Dim Order_Display = DirectCast(Tool_Order_Docs.Control, Order_Overview)
                            ' DirectCast requires the document's hosted control to be an
                            ' Order_Overview.
                            Order_Display.Display_News(True, News_Lines, "")
                            ' Stops at the first document whose order number matches, so later
                            ' documents with the same Tag are left unchanged.
                            Exit Sub
                        End If
                        DocumentNum1 = DocumentNum1 + 1
                    End While
                End If
            End If
        Catch ex As Exception
            ' Failures here go to the logger instead of being rethrown to the UI message loop.
            log.add_log(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the finished event, including the station check, but routes to the Unfinished
    ''' display handlers.
    ''' </summary>
    Private Sub Tool_7_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim value As Object() = sender
        Dim tool_num As Integer = value(0)
        Dim stationID As Integer = value(1)
        Dim isequal As Boolean = stationID = Tool_ID(tool_num)
        If Not isequal Then Exit Sub
        Select Case tool_num
            Case 0
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), New Object() {sender})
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
                    Me.Invoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 4
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 5
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 6
                Try
                    ' For the seventh tool, the unfinished display is queued with BeginInvoke,
                    ' while its finished display above uses the blocking Invoke.
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 7
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
        End Select
    End Sub

End Class
