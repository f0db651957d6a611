' Handles one tool slot's disable, data and closed events on a form. Each handler gets an Object
' array as sender: element 0 is the tool slot index, element 1 the tool id, and element 2 the data
' payload. Data and closed events are checked against Tool_ID for the slot. They are then queued
' onto the form's UI thread through BeginInvoke, to the display routine for that slot (0 to 7).
' Tool_4_Data_Display picks one of two display routines by the current multi-device setting.
Imports HslCommunication.Profinet
Imports HslCommunication.Profinet.Siemens
Imports HslCommunication
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.SQLite

Imports System.Management
Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports InTheHand.Net.Bluetooth
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports Newtonsoft.Json.Linq
Imports Newtonsoft
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports FluentFTP
Imports DevExpress.XtraEditors.Repository
Imports System.Runtime.Remoting.Messaging
Imports HslCommunication.Core
Imports System.Collections.Concurrent

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    '********************************************************System Parameter****************************************************************************
    '********************************************************System Parameter****************************************************************************

    '********************************************************Runtime Auto Recovery Parameter****************************************************************************
    '********************************************************Runtime Auto Recovery Parameter****************************************************************************

    '********************************************************Hotspot Tool Name Array***************************************************************************************
    '********************************************************Hotspot Tool Name Array***************************************************************************************

    '********************************************************Project_Config****************************************************************************
    '********************************************************Project_Config****************************************************************************

    '********************************************************Tool_IP_List****************************************************************************
    '********************************************************Tool_IP_List****************************************************************************
    Private Sub Tool_4_Disable_Display(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The cast fails with an exception if sender is not an Object array, and nothing here
        ' catches it.
        Dim Array_Value() As Object = sender
        Dim Pset_Tool_Index As Integer = CInt(Array_Value(0))
        Dim Pset_Tool_Factory_No As Integer = -1
        ' The factory number is the position of this tool's name in the hotspot list. The last
        ' match wins. If no name matches or the lookup throws, it stays -1 and is not reported.
        Try
            Dim Loop_Index As Integer
            For Loop_Index = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Loop_Index) = Tool_Name(Pset_Tool_Index) Then
                    Pset_Tool_Factory_No = Loop_Index
                End If
            Next
        Catch ex As Exception

        End Try
        ' The slot is marked disabled before the report check below, so local status becomes 0
        ' even when nothing is reported.
        Tool_Enable_Status(Pset_Tool_Index) = 0
        ' Each tool has two report slots, and this takes the odd one. For example, factory number
        ' 2 gives 2*2+1 = 5, and 0 gives 1. An unmatched -1 would give -1, but the check below
        ' exits first.
        Dim Report_Data_Index As Integer = Pset_Tool_Factory_No * 2 + 1
        Dim Pset_Remote_DataType As Integer = Remote_DatabaseType
        ' Reports only when Remote_DatabaseType is 0 and a hotspot name matched.
        If Pset_Remote_DataType <> 0 OrElse Pset_Tool_Factory_No < 0 Then Exit Sub

        ' Always sends the status just cleared, so the reported value is 0.
        Change_Device_Status(Report_Data_Index, Tool_Enable_Status(Pset_Tool_Index))
    End Sub
    ''' <summary>
    ''' Data events are dropped entirely while Current_Pset_Type01_Status is False, before any id
    ''' check.
    ''' </summary>
    Private Sub Tool_4_Data_Event(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Current_Pset_Type01_Status Then Exit Sub
        Dim Event_Data As Object() = sender
        Dim tool_index As Integer = CInt(Event_Data(0))
        ' Element 1 is converted to Integer implicitly, unlike the CInt used in the closed
        ' handler.
        Dim received_tool_id As Integer = Event_Data(1)

        ' Drops events whose id differs from the id currently stored for the slot, so data tagged
        ' with another id never reaches the display.
        If received_tool_id = Tool_ID(tool_index) Then
            ' Slot indexes outside 0 to 7 match no case and are silently ignored.
            Select Case tool_index
                Case 0
                    Try
                        ' BeginInvoke returns at once and runs the display later on the UI thread.
                        ' The original sender array is wrapped so the display routine receives it
                        ' as its sender. If BeginInvoke throws, for example before the form handle
                        ' exists, the event is lost without notice.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        ' Slot 3 routes to Tool_4_Data_Display below, which reads the same array
                        ' layout.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after being queued by the data event handler. The payload in element 2
    ''' is passed through unchanged.
    ''' </summary>
    Private Sub Tool_4_Data_Display(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Event_Data As Object() = sender
        Dim Tool_index As Integer = CInt(Event_Data(0))
        Dim Pset_Multi_Device As String = Current_Pset_Multi_Device
        ' Disable_Word selects the type 1 display. The literal wait-key-in text selects type 2.
        ' Any other setting shows nothing.
        If Pset_Multi_Device = Disable_Word Then
            Tool_4_Multi_Device_Type1_Data_Display(Tool_index, Event_Data(2))
        ElseIf Pset_Multi_Device = "Wait_Key_in(2 Key_in)" Then
            Tool_4_Multi_Device_Type2_Data_Display(Tool_index, Event_Data(2))
        End If
    End Sub
    ''' <summary>
    ''' Unlike the data handler, closed events are not gated by Current_Pset_Type01_Status, so they
    ''' are always dispatched when the id matches.
    ''' </summary>
    Private Sub Tool_4_Closed_Event(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Event_Data As Object() = sender
        Dim tool_index As Integer = CInt(Event_Data(0))
        Dim received_tool_id As Integer = CInt(Event_Data(1))
        ' Uses the same id filter as data events, so a close notice carrying a different id is
        ' ignored.
        If received_tool_id = Tool_ID(tool_index) Then
            ' Slot indexes outside 0 to 7 fall through without dispatch.
            Select Case tool_index
                Case 0
                    Try
                        ' Each close display is queued asynchronously on the UI thread with the
                        ' whole sender array. Failures to queue are swallowed.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        ' Slot 3 routes to Tool_4_Closed_Display with the same wrapped array.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select

        End If
    End Sub

End Class
