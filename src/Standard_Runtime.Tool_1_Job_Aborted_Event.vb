' Handles a tool's job-aborted notification, which arrives with an object array as its sender
' holding the tool position and a sequence number. The notification is dropped unless that number
' matches Tool_ID for the position. Otherwise the work is posted to the form's UI thread through
' the display routine for that position, one per tool from 1 to 8.
Imports Sygole.HFReader
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing
Imports DevExpress.XtraPdfViewer
Imports System.IO.Ports
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SQLite
Imports System.Net.Sockets
Imports SW_PLC.PLC.Mitsubishi.FX3G
Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports System.Reflection.Emit
Imports System.Data.SqlClient
Imports Vision_Inspection.CognexTool
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


#Region "-------- Declares --------"

#Region "LAYOUT CONFIGURATION"
#End Region

#End Region

#Region "-------- Events --------"

    'spatny display pri ESC vr aborted jobu
    Private Sub Tool_1_Job_Aborted_Event(sender As Object, e As EventArgs)

        ' The sender must be an Object array with at least two elements, or this cast and the
        ' indexing below throw before any Try.
        Dim tool = CType(sender, Object())
        Dim position As Integer = CInt(tool(0))
        Dim Sequencenumber As Integer = CInt(tool(1))

        ' Stale aborts are ignored: if Tool_ID(2) is 5, an abort carrying sequence 4 for position
        ' 2 shows nothing.
        If Sequencenumber = Tool_ID(position) Then
            ' Positions 0 to 7 map to Tool_1 to Tool_8, and any other position falls through
            ' silently.
            Select Case position
                Case 0
                    Try
                        ' BeginInvoke queues the call without waiting, and this Try only catches
                        ' failures while posting it, such as a missing window handle. Errors
                        ' inside the display routine are raised later on the UI thread.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub

#End Region

End Class
