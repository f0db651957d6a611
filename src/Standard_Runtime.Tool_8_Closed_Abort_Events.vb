' Two handlers react to events raised by a tool connection and pass each one an Object array as
' the sender, with the tool's slot index first. When a connection closes, the handler clears that
' slot's connect status in Tool_Connect_Status. When a job is aborted, the handler checks that the
' event still belongs to the tool's current ID. It then hands the same sender array to a per-slot
' Job_Aborted_Display routine on the form's UI thread.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Net.NetworkInformation
Imports System.Runtime.CompilerServices
Imports System.IO.Ports
Imports TELVIRIX.Global_Variables
Imports TELVIRIX.Standard_Script_Creation
Imports TELVIRIX.SECS
Imports TELVIRIX.System_Status
Imports TELVIRIX.TIBCO
Imports TELVIRIX.User_Data
Imports TELVIRIX.HSMS
Imports TELVIRIX_Logger.TELVIRIX_Logger
Imports DevExpress.Pdf
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.TextEditController
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.XtraReports.UI
Imports HslCommunication.Profinet.Siemens
Imports InTheHand.Net.Bluetooth
Imports InTheHand.Net.Sockets
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Sygole.HFReader
Imports System.Threading.Timer
Imports Vision_Inspection.Inspection
Imports MyHotspot.Hotspot
Imports FluentFTP
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraPdfViewer.Layout
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Docking
Imports TELVIRIX.Window_Library
Imports System.Dynamic
Imports System.Management
Imports DevExpress.XtraSpellChecker.Native
Imports System.Security.AccessControl
Imports System.Text.Json.Serialization
Imports System.Timers
Imports System.Web.UI.WebControls
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraScheduler.Native
Partial Public Class Standard_Runtime
    Inherits XtraForm
#Region "Public - Variables"



    ''' <summary>
    ''' Resets the closed tool's connect status to 0 and, when that tool has no type set, also
    ''' resets every other untyped slot.
    ''' </summary>
    Private Sub Tool_8_Closed_Display(sender As Object, e As EventArgs)

        Dim Index As Integer
        Dim Tool_Type_Text As String
        Dim Sender_1 As Object()
        ' The sender must be an Object array whose first element converts to an Integer slot
        ' index; any other shape throws here.
        Sender_1 = sender
        Index = CInt(Sender_1(0))


        Tool_Connect_Status(Index) = 0

        Tool_Type_Text = Tool_Type(Index)

        ' For example, if slot 2 closes with an empty type and slot 5's type is also empty, both
        ' statuses become 0, while typed slots keep theirs.
        If Tool_Type_Text = "" Then

            Dim ar_2 As Integer
            Dim Connect_Flag As Boolean

            ' The loop is bounded by Tool_Name's length, so Tool_Type and Tool_Connect_Status must
            ' have at least that many entries.
            For ar_2 = 0 To Tool_Name.Length - 1

                Connect_Flag = Tool_Type(ar_2) = ""
                If Connect_Flag = True Then
                    Tool_Connect_Status(ar_2) = 0
                End If

            Next


        End If

    End Sub

    ''' <summary>
    ''' Sender element 0 is the slot index and element 1 is the ID of the tool that raised the
    ''' event; a mismatch with Tool_ID(Index) drops the event.
    ''' </summary>
    Private Sub Tool_8_Job_Aborted_Event(sender As Object, e As EventArgs)

        Dim Index_Sender As Integer
        Dim Index As Integer
        Dim Sender_2 As Object()
        Sender_2 = sender

        Index = CInt(Sender_2(0))
        Index_Sender = CInt(Sender_2(1))

        If Index_Sender = Tool_ID(Index) Then

            ' Slots 0 to 7 map to Tool_1 to Tool_8 display routines; any other index does nothing.
            Select Case Index

                Case 0

                    Try
                        ' BeginInvoke queues the display and returns at once, while the other
                        ' slots use Invoke, which blocks until the display finishes.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), sender)
                    Catch ex As Exception
                        ' Any exception from marshalling, or from the display routine itself, is
                        ' swallowed, so the abort is not shown.
                        Exit Sub
                    End Try

                Case 1

                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), sender)
                    Catch ex As Exception
                        Exit Sub
                    End Try

                Case 2

                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), sender)
                    Catch ex As Exception
                        Exit Sub
                    End Try

                Case 3

                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), sender)
                    Catch ex As Exception
                        Exit Sub
                    End Try

                Case 4

                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), sender)
                    Catch ex As Exception

                    End Try

                Case 5

                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), sender)
                    Catch ex As Exception
                        Exit Sub
                    End Try

                Case 6

                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), sender)
                    Catch ex As Exception
                        Exit Sub
                    End Try

                Case 7

                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), sender)
                    Catch ex As Exception
                        Exit Sub
                    End Try

            End Select

        End If


    End Sub


#End Region


End Class
