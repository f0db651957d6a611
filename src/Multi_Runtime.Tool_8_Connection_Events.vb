' Tracks the connection, enable and data events raised by the form's tools and records them in
' shared per-tool arrays indexed by tool position. Each handler receives an object array as
' sender, with the tool index at position 0 and the tool ID at position 1. It acts only when that
' ID still matches Tool_ID at the index, so events from a tool no longer in that slot are ignored.
' Status changes go into Tool_Connect_Status and Tool_Enable_Status. Data events are marshalled
' onto the form's UI thread through one display routine per tool index.
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "上料条件未满足"
    ''' <summary>
    ''' Reports unmet loading conditions for the seventh tool. It reads the work order number from
    ''' position 4 of the sender array, finds the widget document bound to that tool and calls that
    ''' document's Order_Overview routine with False and a Nothing info list.
    ''' </summary>
    Private Sub Tool_7_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim obj() As Object = sender
        Dim Tool_Index As Integer = CInt(obj(0))
        Dim Work_OrderNumber As String = obj(4).ToString
        Try
            Dim Tool_Used_Index As Integer = 6
            ' Slot 6 is the seventh tool, and its value is matched against each document's Tag. A
            ' value of 0 or less means no document is linked, so nothing is shown.
            Dim Order_Overflow_Bls As Boolean = Tool_In_Used(Tool_Used_Index) > 0
            If Order_Overflow_Bls Then '需要上料工具 且 上料未满足
                '状态提示
                Dim Document_Bls As Boolean = WidgetView.Documents.Count > 0
                If Document_Bls Then
                    For Document_Index As Integer = 0 To WidgetView.Documents.Count - 1
                        Dim Document As DevExpress.XtraBars.Docking2010.Views.BaseDocument = WidgetView.Documents(Document_Index)
                        ' Tag must hold an integer string. A Nothing or non-numeric Tag throws,
                        ' and the Catch below logs it.
                        Dim Tool_In_Used_Bls As Boolean = Tool_In_Used(Tool_Used_Index) = CInt(Document.Tag.ToString) '工具7是否使用
                        If Tool_In_Used_Bls Then
                            Dim Suppu_Feed_Info_List() As String = Nothing
                            ' The cast throws if the matched document hosts some other control,
                            ' and that error is also logged.
                            Dim Order_Overview_Ctrl As Order_Overview = CType(Document.Control, Order_Overview)
                            '状态显示
                            Order_Overview_Ctrl.直接调用关联上料函数(False, Suppu_Feed_Info_List, Work_OrderNumber)
                            ' Only the first document whose Tag matches is updated.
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
    ''' Status 2 marks a supplier code error, apart from 1 for connected and 0 for disconnected.
    ''' </summary>
    Private Sub Tool_7_Supplier_Code_Error_Event(sender As Object, e As EventArgs)
        Dim obj() As Object = sender
        Dim Tool_Index As Integer = CInt(obj(0))
        Dim Tool_ID_INT As Integer = CInt(obj(1))
        If Tool_ID_INT = Tool_ID(Tool_Index) Then
            Tool_Connect_Status(Tool_Index) = 2
        End If
    End Sub
#End Region

#Region "上料事件"
    Private Sub Tool_8_Connected_Event(sender As Object, e As EventArgs)
        '连接成功
        Dim obj() As Object = sender
        Dim Tool_Index As Integer = CInt(obj(0))
        Dim Tool_ID_INT As Integer = CInt(obj(1))
        ' The ID check guards against stale events for a slot that has since been given another
        ' tool.
        Dim Bls As Boolean = Tool_ID_INT = Tool_ID(Tool_Index)
        If Bls Then
            Tool_Connect_Status(Tool_Index) = 1
            Dim Tool_Type_Str As String = Tool_Type(Tool_Index)
            '特殊处理
            '首先是双通道扭力
            If Tool_Type_Str = "双通道扭力螺丝" Then
                '特殊处理，找到另外一个通道
                For Tool_Index_Temp As Integer = 0 To Tool_Name.Length - 1
                    ' The loop marks every slot of the dual-channel torque type, including
                    ' Tool_Index itself. It is bounded by Tool_Name's length, so Tool_Type needs
                    ' at least that many entries.
                    If Tool_Type(Tool_Index_Temp) = "双通道扭力螺丝" Then
                        Tool_Connect_Status(Tool_Index_Temp) = 1
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub Tool_8_Disconnected_Event(sender As Object, e As EventArgs)
        Dim obj() As Object = sender
        Dim Tool_Index As Integer = CInt(obj(0))
        Dim Tool_ID_INT As Integer = CInt(obj(1))
        '所有工具
        Dim Bls As Boolean = Tool_ID_INT = Tool_ID(Tool_Index)
        If Bls Then
            ' A disconnect clears both connection and enable for this slot.
            Tool_Connect_Status(Tool_Index) = 0
            Tool_Enable_Status(Tool_Index) = 0
            Dim Tool_Type_Str As String = Tool_Type(Tool_Index)
            '特殊处理
            If Tool_Type_Str = "双通道扭力螺丝" Then

                '特殊处理，找到另外一个通道
                For Tool_Index_Temp As Integer = 0 To Tool_Name.Length - 1
                    If Tool_Type(Tool_Index_Temp) = "双通道扭力螺丝" Then
                        ' Only the connection flag is cleared on the other channels. Their enable
                        ' status stays as it was.
                        Tool_Connect_Status(Tool_Index_Temp) = 0
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub Tool_8_Enable_Event(sender As Object, e As EventArgs)
        Dim obj() As Object = sender
        Dim Tool_Index As Integer = CInt(obj(0))
        Dim Tool_ID_INT As Integer = CInt(obj(1))
        Dim Bls As Boolean = Tool_ID_INT = Tool_ID(Tool_Index)
        If Bls Then
            ' Enable and disable change only Tool_Enable_Status and never the connection state.
            Tool_Enable_Status(Tool_Index) = 1
        End If
    End Sub

    Private Sub Tool_8_Disable_Event(sender As Object, e As EventArgs)
        Dim obj() As Object = sender
        Dim Tool_Index As Integer = CInt(obj(0))
        Dim Tool_ID_INT As Integer = CInt(obj(1))
        Dim Bls As Boolean = Tool_ID_INT = Tool_ID(Tool_Index)
        If Not Bls Then Exit Sub
        Tool_Enable_Status(Tool_Index) = 0
    End Sub

    Private Sub Tool_8_Data_Event(sender As Object, e As EventArgs)
        Dim obj() As Object = sender
        Dim Tool_Index As Integer = CInt(obj(0))
        Dim Tool_ID_INT As Integer = CInt(obj(1))
        Dim Bls As Boolean = Tool_ID_INT = Tool_ID(Tool_Index)
        If Bls Then
            ' Index 0 to 7 maps to Tool_1 through Tool_8_Data_Display, each given the same sender
            ' array. Any other index is silently dropped.
            Select Case Tool_Index '工具索引

                Case 0
                    Try
                        ' Invoke blocks the calling thread until the display routine finishes, and
                        ' any exception it passes back is swallowed.
                        Invoke(New EventHandler(AddressOf Tool_1_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 1
                    Try
                        Invoke(New EventHandler(AddressOf Tool_2_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 2
                    Try
                        Invoke(New EventHandler(AddressOf Tool_3_Data_Display), sender)
                    Catch ex As Exception

                    End Try

                Case 3
                    Try
                        Invoke(New EventHandler(AddressOf Tool_4_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 4
                    Try
                        ' BeginInvoke queues the display and returns at once. For index 4,
                        ' Tool_5_Data_Display runs later on the UI thread, and its errors do not
                        ' reach this Try.
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 5
                    Try
                        Invoke(New EventHandler(AddressOf Tool_6_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Data_Display), sender)
                    Catch ex As Exception

                    End Try
            End Select
        End If
    End Sub
#End Region

End Class
