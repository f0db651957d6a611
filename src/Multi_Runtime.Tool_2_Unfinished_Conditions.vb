' Handles status events from the attached tools, each of which passes an object array as the
' sender, with the tool index at element 0 and the tool ID at element 1. Every handler first
' compares that ID with the one stored in Tool_ID for the index and ignores the event when they
' differ. The connection, supplier-code, enable and disable handlers write the shared
' Tool_Connect_Status and Tool_Enable_Status arrays, and a packing station's connection state is
' copied to every packing-station slot. The unfinished-start-conditions event is moved to the UI
' thread, where the handler for index 1 finds the open order tab and blocks its start with the
' received message.
Imports System.Net.Sockets
Imports DevExpress.XtraCharts
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports System.IO.IsolatedStorage
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Customization
Imports System.Data.SQLite
Imports DevExpress.Charts.Native
Imports System.Drawing.Imaging
Imports DevExpress.XtraPrinting.Native.WebClientUIControl
Imports DevExpress.XtraBars
Imports InTheHand.Net.Sockets
Imports UnitAbbreviations
Imports Newtonsoft.Json.Linq
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions.Regex

Imports System.Xml.XPath
Imports DevExpress.Pdf
Imports DevExpress.XtraTreeList.Nodes.Operations
Imports System.Diagnostics.Eventing.Reader
Imports Newtonsoft.Json
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraRichEdit.History
Imports DevExpress.XtraEditors.TextEditController

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tool 2 Event"
    ''' <summary>
    ''' Routes the event to the display method for tool indexes 0 to 7 and passes the same array on;
    ''' any other index does nothing. Index 1 is posted with BeginInvoke, so the caller does not
    ''' wait. The other indexes use Invoke, which blocks until the UI thread has run the display.
    ''' Exceptions raised by the marshalling call are swallowed.
    ''' </summary>
    Private Sub Tool_2_Starting_Conditions_Unfinished_Event(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Object_Array() As Object = CType(sender, Object())  '转为数组类型
        Dim Tool_index As Integer = CInt(Object_Array(0))
        Dim Tool_ID_current As Integer = CInt(Object_Array(1))
        ' Example: an event carrying index 1 and ID 7 is dropped when Tool_ID(1) currently holds
        ' 8.
        If Tool_ID_current = Tool_ID(Tool_index) Then
            Select Case Tool_index
                Case 0
                    Try
                        Invoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Invoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Invoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Invoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Invoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Invoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Invoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If
        Exit Sub

    End Sub
    ''' <summary>
    ''' Blocks Start on the order tab whose number matches the order held by the packing slot. The
    ''' array needs at least five elements, and element 4 is the message shown. That element is read
    ''' before the Try, so a missing or Nothing element raises to the caller and is not logged here.
    ''' </summary>
    Private Sub Tool_2_Starting_Conditions_Unfinished_Display(ByVal sender As Object, ByVal e As System.EventArgs)
        '记录需要禁止开始的工单

        Dim Object_Array() As Object = CType(sender, Object())  '转为数组类型
        Dim Tool_index As Integer = CInt(Object_Array(0))
        Dim Run_status As Boolean
        Dim Packing_Run_Status As Boolean
        Dim Start_Message As String = Object_Array(4).ToString()
        Dim max_num As Integer
        Dim Order_Document As DevExpress.XtraBars.Docking2010.Views.BaseDocument
        Dim Order_Matched As Boolean
        Dim Disable_Reason() As String
        Dim Order_Ctrl As Order_Overview
        Try
            ' The packing slot is fixed at index 1 and is not taken from the event's index, which
            ' matches the Case 1 dispatch above.
            Dim Tool_index_packing As Integer = 1
            ' A value of zero or below skips the tab search. Otherwise the value is compared with
            ' each tab's order number.
            Packing_Run_Status = Tool_In_Used(Tool_index_packing) > 0
            If Packing_Run_Status = True Then
                Run_status = WidgetView.Documents.Count > 0
                If Run_status = True Then
                    '循环所有工单
                    For max_num = 0 To WidgetView.Documents.Count - 1
                        ' Example: with Tool_In_Used(1) = 1052 and tabs tagged 1050, 1052 and
                        ' 1060, the second tab matches.
                        Order_Document = WidgetView.Documents(max_num)
                        ' Each tab's Tag must parse as an integer order number. A non-numeric Tag
                        ' throws, which ends the loop through the outer Catch, which logs it.
                        Order_Matched = Tool_In_Used(Tool_index_packing) = CInt(Order_Document.Tag.ToString)
                        If Order_Matched = True Then
                            Disable_Reason = Nothing
                            ' The cast expects each matching tab to host an Order_Overview. Any
                            ' other control throws, and the Catch logs it.
                            Order_Ctrl = CType(Order_Document.Control, Order_Overview)
                            Order_Ctrl.Set_Start_Status(False, Disable_Reason, Start_Message)
                            ' Only the first tab with the matching number is updated. Later tabs
                            ' with the same tag are left as they are.
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            log.add_log(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Status 2 marks the slot as connected with an error. The enable flag is left unchanged.
    ''' </summary>
    Private Sub Tool_2_Supplier_Code_Error_Event(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Object_Array() As Object = CType(sender, Object())  '转为数组类型
        Dim Tool_Index As Integer = CInt(Object_Array(0))
        Dim Tool_ID_current As Integer = CInt(Object_Array(1))
        If Tool_ID_current = Tool_ID(Tool_Index) Then
            Tool_Connect_Status(Tool_Index) = 2 '0 设备未连接；1 设备连接； 2 设备连接错误
        End If
        Exit Sub

    End Sub


    ''' <summary>
    ''' Marks the reporting slot as connected. If it is a packing station, every slot typed
    ''' Packing_Station is marked connected as well, so those slots share one connection state.
    ''' </summary>
    Private Sub Tool_3_Connected_Event(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Object_Array() As Object = CType(sender, Object())  '转为数组类型
        Dim Tool_index As Integer = CInt(Object_Array(0))
        Dim Tool_ID_current As Integer = CInt(Object_Array(1))
        Dim tool_type_current As String
        Dim Tool_index_packing As Integer
        Dim Packing_Run_Status As Boolean

        If Tool_ID_current = Tool_ID(Tool_index) Then '获取该设备的ID
            Tool_Connect_Status(Tool_index) = 1 '0 设备未连接；1 设备连接； 2 设备连接错误

            tool_type_current = Tool_Type(Tool_index)
            If tool_type_current = "Packing_Station" Then
                ' The bound comes from Tool_Name but indexes Tool_Type and Tool_Connect_Status, so
                ' those arrays must be at least as long as Tool_Name.
                For Tool_index_packing = 0 To Tool_Name.Length - 1
                    Packing_Run_Status = Tool_Type(Tool_index_packing) = "Packing_Station"
                    If Packing_Run_Status = True Then
                        Tool_Connect_Status(Tool_index_packing) = 1 '0 设备未连接；1 设备连接； 2 设备连接错误
                    End If
                Next
            Else
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Clears both the connection and enable state of the reporting slot. The other packing-station
    ''' slots are only marked disconnected, and their enable flags keep their values.
    ''' </summary>
    Private Sub Tool_3_Disconnected_Event(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Object_Array() As Object = CType(sender, Object())  '转为数组类型
        Dim Tool_Index As Integer = CInt(Object_Array(0))
        Dim Tool_ID_current As Integer = CInt(Object_Array(1))
        Dim tool_type_current As String
        Dim Tool_index_packing As Integer
        Dim Packing_Run_Status As Boolean

        If Tool_ID_current = Tool_ID(Tool_Index) Then
            Tool_Connect_Status(Tool_Index) = 0 '0 设备未连接；1 设备连接； 2 设备连接错误
            Tool_Enable_Status(Tool_Index) = 0  '0 设备未使能；1 设备已使能
            tool_type_current = Tool_Type(Tool_Index)
            If tool_type_current = "Packing_Station" Then
                For Tool_index_packing = 0 To Tool_Name.Length - 1
                    Packing_Run_Status = Tool_Type(Tool_index_packing) = "Packing_Station"
                    If Packing_Run_Status = True Then
                        Tool_Connect_Status(Tool_index_packing) = 0 '0 设备未连接；1 设备连接； 2 设备连接错误
                    End If
                Next
            Else
                Exit Sub
            End If
        End If
        Exit Sub

    End Sub

    '使能事件
    Private Sub Tool_3_Enable_Event(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Object_Array() As Object = CType(sender, Object())  '转为数组类型
        Dim Tool_Index As Integer = CInt(Object_Array(0))
        Dim Tool_ID_current As Integer = CInt(Object_Array(1))

        ' Connection state is not checked here, so a slot can be enabled while it is marked
        ' disconnected.
        If Tool_ID_current = Tool_ID(Tool_Index) Then
            Tool_Enable_Status(Tool_Index) = 1  '0 设备未使能；1 设备已使能
        End If
    End Sub
    ''' <summary>
    ''' Clears the enable flag of the matching slot only. The change is not copied to other
    ''' packing-station slots.
    ''' </summary>
    Private Sub Tool_3_Disable_Event(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Object_Array() As Object = CType(sender, Object())  '转为数组类型
        Dim Tool_index As Integer = CInt(Object_Array(0))
        Dim Tool_ID_current As Integer = CInt(Object_Array(1))
        If Tool_ID_current = Tool_ID(Tool_index) Then
            Tool_Enable_Status(Tool_index) = 0  '0 设备未使能；1 设备已使能
        End If
    End Sub

#End Region
End Class
