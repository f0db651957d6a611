' Handles tool events for the runtime form. A closed event clears a tool's connection status, and
' an abort event is posted to the matching per-slot display handler on the form's UI thread. Both
' handlers read their data from an Object array passed as sender, not from the EventArgs. They
' share the slot-indexed arrays Tool_Connect_Status, Tool_Type, Tool_Name and Tool_ID.
Imports System
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Net.Sockets
Imports System.Reflection.Emit
Imports HslCommunication
Imports System.Data.SQLite
Imports Newtonsoft.Json
Imports GMap.NET.MapProviders
Imports System.Security.Cryptography
Imports System.ServiceProcess
Imports System.Timers
Imports DevExpress.XtraEditors
Imports LiveCharts.Wpf
Imports ClosedXML.Excel
Imports Vision_Inspection.Mitutoyo_Programe_Format_Class
Imports System.Data.OleDb
Imports System.IO.Ports
Imports DevExpress.XtraCharts
Imports TELVIRIX_Logger
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports System.Web
Imports System.ServiceModel
Imports System.Diagnostics.Eventing
Imports System.Management
Imports System.ServiceModel.Description
Imports System.Security.Policy
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpreadsheet.Utils
Imports DevExpress.Office.Utils
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Drawing2D.GraphicsPath
Imports Sygole.HFReader
Imports DevExpress.Utils.Drawing
Imports DevExpress.Pdf.Native
Imports DevExpress.XtraCharts.Native
Imports HDF.PInvoke
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Linq.Dialects
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Helpers
Imports DevExpress.Utils.Filtering
Imports DevExpress.Pdf.ContentGeneration.Interop
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Security.AccessControl
Imports DevExpress.Office.Drawing
Imports System.Web.Security.AntiXss
Imports DevExpress.Xpo.Helpers
Imports DevExpress.Export.Xl
Imports DevExpress.XtraNavBar.ViewInfo
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.Utils.Frames.Definitions
Imports System.Runtime.CompilerServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.XtraPivotGrid.Customization
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private fields"
#End Region


#Region "FIeld Display"

    ''' <summary>
    ''' Marks the tool in slot Arguments(0) as disconnected. If that tool's type is HDevAuto, every
    ''' HDevAuto tool is cleared too. For example, if slots 1 and 3 are HDevAuto and slot 1 closes,
    ''' slots 1 and 3 both become 0 and all other slots keep their status.
    ''' </summary>
    Private Sub Tool_2_Closed_Display(sender As Object, e As EventArgs)
        Dim Arguments() As Object = sender
        Dim ID As Integer = Arguments(0)
        Tool_Connect_Status(ID) = 0
        Dim toolType As String = Tool_Type(ID)
        ' The cascade runs only when the closed tool itself is HDevAuto. Closing a tool of any
        ' other type resets just its own slot.
        If toolType = HDevAuto Then
            ' The loop bound comes from the length of Tool_Name, so Tool_Type and
            ' Tool_Connect_Status need at least that many entries.
            Dim Total As Integer = Tool_Name.Length - 1
            Dim Con_Manual As Boolean
            For idx = 0 To Total
                Con_Manual = Tool_Type(idx) = HDevAuto
                If Con_Manual Then
                    Tool_Connect_Status(idx) = 0
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Takes Arguments(0) as the slot index and Arguments(1) as the reporting tool's ID. It then
    ''' posts the event to the display handler for that slot without waiting for it to run.
    ''' </summary>
    Private Sub Tool_2_Job_Aborted_Event(sender As Object, e As EventArgs)
        Dim Arguments() As Object = sender
        Dim Index As Integer = Arguments(0)
        Dim ID As Integer = Arguments(1)
        ' An event whose ID differs from the ID currently stored for that slot is ignored and
        ' nothing is displayed.
        If ID = Tool_ID(Index) Then
            ' Index 0 through 7 maps to Tool_1 through Tool_8. Any other index matches no case and
            ' is dropped.
            Select Case Index
                Case 0
                    Try
                        ' With a one-element argument array, WinForms calls the EventHandler with
                        ' that element as sender and EventArgs.Empty as e. The display handler
                        ' therefore receives the same argument array. Any exception thrown while
                        ' posting is discarded.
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
                        ' This is the last handled slot. A ninth slot would need its own Case
                        ' here.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

#End Region

End Class
