' These handlers react to tool events on the runtime form, each receiving an Object array as its
' sender. Most of them read a slot index and a tool ID from the array and act only when the ID
' matches Tool_ID at that slot, then update the shared per-slot arrays Tool_Connect_Status and
' Tool_Enable_Status. For Screw_Driver_1_To_Many slots, connect and disconnect changes spread to
' every slot of that type. Data events are queued onto the form's UI thread through BeginInvoke to
' a per-slot display routine, and one handler adds an NG record to the open Order_Overview
' document of the fifth slot.
Imports DevExpress.XtraEditors
Imports HslCommunication.Profinet.AllenBradley
Imports HslCommunication.Profinet.Omron
Imports HslCommunication.Profinet.Panasonic
Imports TELVIRIX_Logger
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Microsoft.VisualBasic.Logging
Imports HslCommunication.BasicFramework
Imports System.Runtime.Remoting.Contexts
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports DevExpress.XtraRichEdit.Import.Html
Imports HslCommunication
Imports DevExpress.XtraEditors.Filtering.Templates
Imports MyHotspot
Imports TELVIRIX.Multi_MDI
Imports DevExpress.XtraReports.UI
Imports TELVIRIX.PDF_Report_Content
Imports System.Security.Cryptography
Imports DevExpress.Data.Browsing
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraBars.Docking2010.Views
Imports TELVIRIX.BaslerCamera
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraBars

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Here the array layout differs from the other handlers: the failure text is read from element
    ''' 4, so the array needs at least five elements.
    ''' </summary>
    Private Sub Tool_5_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim Arguments() As Object = DirectCast(sender, Object())
        Dim ToolID As Integer = CInt(Arguments(0))
        ' This read sits outside the Try, so a short array or a Nothing element raises to the
        ' caller instead of being logged.
        Dim Failure_Content As String = Arguments(4).ToString()
        Try
            ' The slot is fixed at index 4, the fifth tool, whatever element 0 carries.
            Dim Tool_Index As Integer = 4
            ' Tool_In_Used holds a task number per slot, and a value of zero or less means there
            ' is nothing to record. For example, a value of 12 continues to the search, while 0
            ' returns at once.
            Dim In_Used As Boolean = Tool_In_Used(Tool_Index) > 0
            If Not In_Used Then Return
            Dim Has_Documents As Boolean = WidgetView.Documents.Count > 0
            If Not Has_Documents Then Return
            Dim Doc_Count As Integer = WidgetView.Documents.Count - 1
            For i As Integer = 0 To Doc_Count
                ' The document list is read from index 0 upward, so when several documents share
                ' the same Tag, the earliest one receives the record.
                Dim doc As BaseDocument = WidgetView.Documents(i)
                ' A document's Tag holds its task number.
                Dim Doc_ToolID_Matched As Boolean = Tool_In_Used(Tool_Index) = CInt(doc.Tag.ToString)
                If Doc_ToolID_Matched Then
                    Dim NG_Items() As String = Nothing
                    ' If the document's control is not an Order_Overview, or its Tag is Nothing or
                    ' not numeric, the exception is caught below and logged.
                    Dim Order_Overview_Form As Order_Overview = CType(doc.Control, Order_Overview)
                    Order_Overview_Form.Add_NG_Record(False, NG_Items, Failure_Content)
                    ' Only the first document whose Tag matches gets the record.
                    Exit For
                End If
            Next

        Catch ex As Exception
            log.add_log(ex)
        End Try
    End Sub
    ''' <summary>
    ''' A matching event sets connect status 2, a third state distinct from the 1 and 0 written by
    ''' the connect and disconnect handlers.
    ''' </summary>
    Private Sub Tool_5_Supplier_Code_Error_Event(sender As Object, e As EventArgs)
        Dim Arguments() As Object = DirectCast(sender, Object())
        Dim Tool_Index As Integer = CInt(Arguments(0))
        Dim ToolID As Integer = CInt(Arguments(1))
        ' The event is applied only when its ID equals the ID configured for the slot. For
        ' example, slot 2 with ID 17 changes state only if Tool_ID(2) is 17.
        Dim Matched As Boolean = (ToolID = Tool_ID(Tool_Index))
        If Matched Then
            Tool_Connect_Status(Tool_Index) = 2
        End If
    End Sub
    Private Sub Tool_6_Connected_Event(sender As Object, e As EventArgs)
        Dim Arguments() As Object = DirectCast(sender, Object())
        Dim Tool_Index As Integer = CInt(Arguments(0))
        Dim ToolID As Integer = CInt(Arguments(1))
        Dim Matched As Boolean = (ToolID = Tool_ID(Tool_Index))
        If Matched Then
            Tool_Connect_Status(Tool_Index) = 1
            Dim Tool_Type_Value As String = Tool_Type(Tool_Index)
            ' Every slot typed Screw_Driver_1_To_Many is marked connected, including slots with
            ' other IDs. The loop runs over the length of Tool_Name, so Tool_Type must be at least
            ' that long.
            If Tool_Type_Value = Global.TELVIRIX.TOOL_TYPE.Screw_Driver_1_To_Many Then
                Dim Index_Max As Integer = Tool_Name.Length - 1
                For i As Integer = 0 To Index_Max
                    Dim Is_Screw_Driver_Check As Boolean = (Tool_Type(i) = Global.TELVIRIX.TOOL_TYPE.Screw_Driver_1_To_Many)
                    If Is_Screw_Driver_Check Then
                        Tool_Connect_Status(i) = 1
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub Tool_6_Disconnected_Event(sender As Object, e As EventArgs)
        Dim Arguments() As Object = DirectCast(sender, Object())
        Dim Tool_Index As Integer = CInt(Arguments(0))
        Dim ToolID As Integer = CInt(Arguments(1))
        Dim Matched As Boolean = (ToolID = Tool_ID(Tool_Index))
        If Matched Then
            Tool_Connect_Status(Tool_Index) = 0
            ' A disconnect also clears the enable flag of the matched slot, but the spread loop
            ' below resets only the connect status of the other one-to-many slots.
            Tool_Enable_Status(Tool_Index) = 0
            Dim Tool_Type_Value As String = Tool_Type(Tool_Index)
            If Tool_Type_Value = Global.TELVIRIX.TOOL_TYPE.Screw_Driver_1_To_Many Then
                Dim Index_Max As Integer = Tool_Name.Length - 1
                For i As Integer = 0 To Index_Max
                    Dim Is_Screw_Driver_Check As Boolean = (Tool_Type(i) = Global.TELVIRIX.TOOL_TYPE.Screw_Driver_1_To_Many)
                    If Is_Screw_Driver_Check Then
                        Tool_Connect_Status(i) = 0
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enable and disable change only Tool_Enable_Status and leave connect status untouched.
    ''' </summary>
    Private Sub Tool_6_Enable_Event(sender As Object, e As EventArgs)
        Dim Arguments() As Object = DirectCast(sender, Object())
        Dim Tool_Index As Integer = CInt(Arguments(0))
        Dim ToolID As Integer = CInt(Arguments(1))
        Dim Matched As Boolean = (ToolID = Tool_ID(Tool_Index))
        If Matched Then
            Tool_Enable_Status(Tool_Index) = 1
            Exit Sub
        End If
    End Sub
    Private Sub Tool_6_Disable_Event(sender As Object, e As EventArgs)
        Dim Arguments() As Object = DirectCast(sender, Object())
        Dim Tool_Index As Integer = CInt(Arguments(0))
        Dim ToolID As Integer = CInt(Arguments(1))
        Dim Matched As Boolean = (ToolID = Tool_ID(Tool_Index))
        If Matched Then
            Tool_Enable_Status(Tool_Index) = 0
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The sender array is wrapped as the single invoke argument, so the display routine receives
    ''' the same array as its own sender.
    ''' </summary>
    Private Sub Tool_6_Data_Event(sender As Object, e As EventArgs)
        Dim Arguments() As Object = DirectCast(sender, Object())
        Dim Tool_Index As Integer = CInt(Arguments(0))
        Dim ToolID As Integer = CInt(Arguments(1))
        Dim Matched As Boolean = (ToolID = Tool_ID(Tool_Index))
        If Matched Then
            ' Slot indexes 0 to 7 map to the display routines for tools 1 to 8. For example, index
            ' 3 queues Tool_4_Data_Display, and an index above 7 falls through with no display.
            Select Case Tool_Index
                Case 0
                    Try
                        ' BeginInvoke only queues the call, so this handler returns without
                        ' waiting. Any exception from queuing, such as the form handle not
                        ' existing, is swallowed silently.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Sub
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Sub
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Sub
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Sub
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Sub
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Sub
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Sub
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                    Exit Sub
            End Select
        End If
    End Sub
End Class
