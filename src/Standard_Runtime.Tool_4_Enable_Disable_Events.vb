' Handles tool enable and disable events for up to eight tools and updates the form's display for
' them. Each event carries an Object array whose element 0 is the tool index and whose element 1
' is the tool ID. The event handlers drop events whose ID no longer matches the tool at that
' index. Matching events are passed with BeginInvoke to a per-tool display handler on the form's
' thread. The enable display handler for index 3 finds the tool's hotspot, may colour it yellow,
' sets the tool's enable status and may report the device status.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports HslCommunication
Imports System.Data.SQLite
Imports HslCommunication.ModBus
Imports HslCommunication.Serial
Imports System.Data.SqlClient
Imports TELVIRIX_Logger
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraRichEdit.Import.Doc

Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraLayout
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraPrinting.Native.LayoutAdjustment
Imports MyHotspot
Imports DevExpress.Data.ImportExport
Imports DevExpress.Utils.CommonDialogs.Internal
Imports DevExpress.DataProcessing.InMemoryDataProcessor
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.Utils.Svg.CommonSvgImages
Imports InTheHand.Net.Bluetooth
Imports Microsoft.VisualBasic.PowerPacks
Imports Newtonsoft.Json
Imports System.Net.Mail
Imports FluentFTP
Imports DevExpress.XtraGrid.Views.Tile

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The sender must be an Object array with at least two elements. The e argument is not used.
    ''' </summary>
    Private Sub Tool_4_Enable_Event(sender As Object, e As EventArgs)
        Dim Tool_Pset_Array As Object() = sender
        Dim Current_Pset_Tool As Integer = Tool_Pset_Array(0)   '0 to 7 (Tool 1-8)
        Dim Current_Pset_Tool_ID As Integer = Tool_Pset_Array(1)

        ' A stale event is ignored here. For example, if index 2 now holds tool ID 15 and the
        ' event carries ID 12, nothing is queued. This lookup sits outside any Try, so an index
        ' beyond Tool_ID's bounds throws here.
        If Current_Pset_Tool_ID = Tool_ID(Current_Pset_Tool) Then
            Select Case Current_Pset_Tool
                Case 0
                    Try
                        ' BeginInvoke queues the handler on the form's thread and returns at once.
                        ' The same sender array is passed on, so the display handler reads the
                        ' index from element 0. Any exception raised while queuing is discarded.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub


    ''' <summary>
    ''' Runs on the form's thread, queued by Tool_4_Enable_Event for index 3. Within this method the
    ''' local Tool_ID holds the index from element 0 and hides the Tool_ID array, so
    ''' Tool_Name(Tool_ID) and Tool_Enable_Status(Tool_ID) are indexed by position, not by ID.
    ''' </summary>
    Private Sub Tool_4_Enable_Display(sender As Object, e As EventArgs)
        Dim Tool_ID_Name As Object() = sender
        Dim Tool_ID As Integer = Tool_ID_Name(0)

        Dim Device_Tag_Name As String
        Dim Pset_Position_Control As Integer
        Dim Device_Status_ID As Integer

        Dim Current_Pset_Hotspot_ID As Integer = -1
        Dim Tool_Enabled_Status As Boolean

        ' The last hotspot whose tool name matches wins. If none matches, or the name array is
        ' Nothing, no hotspot or status is updated.
        Try
            For i = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Tool_ID) Then
                    Current_Pset_Hotspot_ID = i
                End If
            Next
        Catch ex As Exception
        End Try

        ' Hotspot colouring is only considered when no multi-device name is set.
        Device_Tag_Name = Current_Pset_Multi_Device    'The device name
        If Device_Tag_Name = "" Then
            Tool_Enabled_Status = Tool_Tightening_Guide_In_Use(Tool_ID)    'Check if tightening guide is in use.
            If Tool_Enabled_Status = True Then
                Pset_Position_Control = Current_Pset_Position_Control
                ' Only position control 1 changes the display. Cases 0 and 2 leave the hotspot as
                ' it is.
                Select Case Pset_Position_Control
                    Case 0

                    Case 1
                        ' Without the check, an unmatched tool would index Current_Hotspot_ID with
                        ' -1 and throw.
                        If Current_Pset_Hotspot_ID >= 0 Then Change_Hotspot_Oval_Color_Yellow_4(Current_Hotspot_ID(Current_Pset_Hotspot_ID))
                    Case 2

                End Select
            End If
        End If

        ' This is set even when no hotspot matched or the guide is off, so the enabled state is
        ' kept apart from the display.
        Tool_Enable_Status(Tool_ID) = 1

        ' Each hotspot maps to an odd status slot. Hotspot 3 gives 3 * 2 + 1 = 7, and the
        ' unmatched value -1 gives -1, which the guard below keeps from being used.
        Device_Status_ID = Current_Pset_Hotspot_ID * 2 + 1
        ' Device status is only written when Remote_DatabaseType is 0 and a hotspot matched. The
        ' value sent is the 1 just stored.
        If Remote_DatabaseType = 0 AndAlso Current_Pset_Hotspot_ID >= 0 Then
            Change_Device_Status(Device_Status_ID, Tool_Enable_Status(Tool_ID))
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Tool_4_Enable_Event. It uses the same sender layout and the same stale-ID check, but
    ''' queues the per-tool disable display handlers instead.
    ''' </summary>
    Private Sub Tool_4_Disable_Event(sender As Object, e As EventArgs)
        Dim Tool_ID_Name As Object() = sender
        Dim Current_Pset_Tool As Integer = Tool_ID_Name(0)   '0 to 7 (Tool 1-8)
        Dim Current_Pset_Tool_ID As Integer = Tool_ID_Name(1)

        ' Events with a mismatched ID are dropped without any display change, just as for enable.
        If Current_Pset_Tool_ID = Tool_ID(Current_Pset_Tool) Then
            Select Case Current_Pset_Tool
                Case 0
                    Try
                        ' As with enable, queuing errors are swallowed, so a failed BeginInvoke
                        ' leaves the display unchanged.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub


End Class
