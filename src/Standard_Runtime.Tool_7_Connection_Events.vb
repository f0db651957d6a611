' Handles connection, disconnection and error events for indexed tools. Each handler receives an
' Object() array as its sender, with the tool index in slot 0, the reporting ID in slot 1 and, for
' the starting-conditions message, text in slot 4. The "_Event" handlers act only when that ID
' matches Tool_ID for the index. They update the shared per-tool status arrays or queue a
' "_Display" handler on the form's thread through BeginInvoke. The "_Display" handlers update the
' message flyout or status arrays directly, without checking the ID.
Imports System.Data.SQLite
Imports System.Globalization
Imports System.IO.Ports
Imports System.Resources
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraEditors
Imports HslCommunication
Imports Sygole.HFReader
Imports CKGLib
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting.Export.Pdf
Imports TELVIRIX_Logger
Imports AxCKGLib
Imports System.Drawing.Drawing2D
Imports AxCapture
Imports System.Runtime.InteropServices.WindowsRuntime
Imports MyHotspot.SearchListDef
Imports System.Management
Imports System.Timers
Imports DevExpress.XtraReports.UI
Imports System.Math
Imports Syscon.Library.Logging
Imports MetaData.Definitions
Imports System.Net.Http
Imports Syscon.Library.Communication.Synchronization
Imports MetaData
Imports Newtonsoft.Json
Imports System.Data.Common
Imports RecoverInfo
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Text.Json
Imports FluentFTP
Imports FluentFTP.GnuTLS.Enums
Imports DevExpress.Utils.CommonDialogs
Imports AxSHDocVw
Imports System.EnterpriseServices.CompensatingResourceManager
Imports System.Management.Instrumentation
Imports System.Numerics
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports System.Threading.Tasks.Dataflow
Imports System.Xml.Serialization
Imports AxFPOLEELib
Imports DevExpress.Charts.Native
Imports DevExpress.LookAndFeel
Imports DevExpress.Pdf.Native.BouncyCastle.Asn1.X500
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports Microsoft.Win32
Imports DevExpress.Spreadsheet
Imports HslCommunication.Core
Imports System.Diagnostics.Metrics
Imports System.Diagnostics.SymbolStore
Imports System.Globalization.CultureInfo
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shows the tool's message in red in the flyout and clears the pset-selection,
    ''' parameter-transfer and offline flags for this tool before disabling it.
    ''' </summary>
    Private Sub Tool_6_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim Args() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Args(0))
        Dim Message As String = Args(4).ToString()
        Message_Label.Text = Message
        Message_Label.Appearance.ForeColor = Color.Red
        Message_FlyoutPanel.ShowPopup()
        Current_Pset_Select_Status = False
        Tool_Parameter_Transfer_Signal(Tool_Index) = False
        Tool_Offline_Signal(Tool_Index) = False
        ' Any exception from Tool_Disable is discarded, so the flags above are already cleared
        ' even if the tool could not be disabled.
        Try
            Tool_Object(Tool_Index).Tool_Disable(Tool_ID(Tool_Index), Tool_Index)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ignores events whose ID in Args(1) differs from Tool_ID for the index, so a report from
    ''' another controller cannot raise this tool's error.
    ''' </summary>
    Private Sub Tool_6_Supplier_Code_Error_Event(sender As Object, e As EventArgs)
        Dim Args() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Args(0))
        Dim Received_ID As Integer = CInt(Args(1))
        If Received_ID = Tool_ID(Tool_Index) Then
            ' Indexes 0 to 7 map to Tool_1 through Tool_8 display handlers. Any other index
            ' matches no case, so nothing is shown.
            Select Case Tool_Index
                Case 0
                    Try
                        ' BeginInvoke queues the display on the form's thread and returns at once.
                        ' The original args array is forwarded as the handler's sender, and
                        ' exceptions raised while queuing are swallowed.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

    Private Sub Tool_6_Supplier_Code_Error_Display(sender As Object, e As EventArgs)
        Dim Args() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Args(0))
        ' The message is the tool's name followed by the localized "Supplier_Code_Error" text from
        ' the resource manager.
        Message_Label.Text = Tool_Name(Tool_Index) & rm.GetString("Supplier_Code_Error", CultureInfo)
        Message_Label.Appearance.ForeColor = Color.Red
        Message_FlyoutPanel.ShowPopup()
    End Sub

    ''' <summary>
    ''' Marks the tool connected (1) only when the reporting ID matches this tool's Tool_ID.
    ''' </summary>
    Private Sub Tool_7_Connected_Event(sender As Object, e As EventArgs)
        Dim Args() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Args(0))
        Dim Received_ID As Integer = CInt(Args(1))
        If Received_ID = Tool_ID(Tool_Index) Then
            Tool_Connect_Status(Tool_Index) = 1
            ' A multi-spindle connection counts for every multi-spindle tool. For example, if
            ' tools 2 and 5 are both "Multi_Spindle" and tool 2 connects, entries 2 and 5 are both
            ' set to 1. The loop bound comes from Tool_Name, so Tool_Type and Tool_Connect_Status
            ' must be at least that long.
            If Tool_Type(Tool_Index) = "Multi_Spindle" Then
                For i As Integer = 0 To Tool_Name.Length - 1
                    If Tool_Type(i) = "Multi_Spindle" Then
                        Tool_Connect_Status(i) = 1
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the connected status without any ID check, for use once the caller has already
    ''' validated the event.
    ''' </summary>
    Private Sub Tool_7_Connected_Display(sender As Object, e As EventArgs)
        Dim Args() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Args(0))
        Tool_Connect_Status(Tool_Index) = 1
    End Sub

    ''' <summary>
    ''' On a matching ID, resets the connection and enable state so the tool must be enabled again
    ''' after it reconnects.
    ''' </summary>
    Private Sub Tool_7_Disconnected_Event(sender As Object, e As EventArgs)
        Dim Args() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Args(0))
        Dim Received_ID As Integer = CInt(Args(1))
        If Received_ID = Tool_ID(Tool_Index) Then
            Tool_Connect_Status(Tool_Index) = 0
            Tool_Enable_Status(Tool_Index) = 0
            Tool_Final_Enable(Tool_Index) = False
            Tool_Final_Disable(Tool_Index) = False
            ' If the tool had been forced, re-enables that index's Pset_Type01 cycle scanner and
            ' then clears the force flag so this runs once per forced disconnect.
            If Force_Tool_Signal(Tool_Index) Then
                Select Case Tool_Index
                    Case 0
                        Pset_Type01_Cycle_Scanner_1.Enabled = True
                    Case 1
                        Pset_Type01_Cycle_Scanner_2.Enabled = True
                    Case 2
                        Pset_Type01_Cycle_Scanner_3.Enabled = True
                    Case 3
                        Pset_Type01_Cycle_Scanner_4.Enabled = True
                    Case 4
                        Pset_Type01_Cycle_Scanner_5.Enabled = True
                    Case 5
                        Pset_Type01_Cycle_Scanner_6.Enabled = True
                    Case 6
                        Pset_Type01_Cycle_Scanner_7.Enabled = True
                    Case 7
                        Pset_Type01_Cycle_Scanner_8.Enabled = True
                End Select
                Force_Tool_Signal(Tool_Index) = False
            End If
            ' A disconnect while a pset is active flags the tool as offline.
            ' Tool_6_Starting_Conditions_Unfinished_Display clears this flag again.
            If Current_Pset_Status Then
                Tool_Offline_Signal(Tool_Index) = True
            End If
            ' Mirrors the connect handler: one multi-spindle disconnect sets every multi-spindle
            ' tool's status to 0. Only the connection status changes for the other spindles, not
            ' their enable flags.
            If Tool_Type(Tool_Index) = "Multi_Spindle" Then
                For i As Integer = 0 To Tool_Name.Length - 1
                    If Tool_Type(i) = "Multi_Spindle" Then
                        Tool_Connect_Status(i) = 0
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears connection and enable status without an ID check. Unlike the event handler, it leaves
    ''' the final enable/disable flags, the force flag and the offline flag unchanged.
    ''' </summary>
    Private Sub Tool_7_Disconnected_Display(sender As Object, e As EventArgs)
        Dim Args() As Object = CType(sender, Object())
        Dim Tool_Index As Integer = CInt(Args(0))
        Tool_Connect_Status(Tool_Index) = 0
        Tool_Enable_Status(Tool_Index) = 0
    End Sub
End Class
