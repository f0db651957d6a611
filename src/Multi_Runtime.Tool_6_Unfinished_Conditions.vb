' Handles tool events for a multi-tool runtime form. Each handler unpacks an Object() payload
' passed as sender: element 0 is a slot index into the form's per-tool arrays, and element 1 is a
' tool ID. A handler acts only when that ID equals Tool_ID at the slot, so events for a tool no
' longer in that slot are ignored. The unfinished-starting-conditions event moves to the UI thread
' and routes by slot to a per-slot display method. The other handlers write status codes into
' Tool_Connect_Status and Tool_Enable_Status, and connection changes spread to every slot of
' hotspot type.
Imports HslCommunication
Imports HslCommunication.LogNet
Imports DevExpress.XtraBars.Docking2010

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Routes by slot number: for example, payload {2, 17, ...} with Tool_ID(2) = 17 goes to
    ''' Tool_3_Starting_Conditions_Unfinished_Display. Slot indexes above 7 do nothing, and any
    ''' exception raised by the marshalled call is discarded here.
    ''' </summary>
    Private Sub Tool_6_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim Payload As Object() = DirectCast(sender, Object())
        Dim Tool_name_index As Integer = Payload(0)
        Dim Tool_ID_value As Integer = CInt(Payload(1))

        ' Payload(0) is converted implicitly here, so a non-numeric element throws before the ID
        ' check.
        If Tool_ID_value = Tool_ID(Tool_name_index) Then
            Select Case Tool_name_index
                Case 0
                    Try
                        Invoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Invoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Invoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Invoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Invoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Invoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        ' Slot 6 uses BeginInvoke, so its display is queued and this handler
                        ' returns without waiting, unlike the synchronous Invoke on every other
                        ' slot.
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Invoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke and needs a payload of at least five elements, since
    ''' element 4 holds the reply text.
    ''' </summary>
    Private Sub Tool_6_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim Payload As Object() = DirectCast(sender, Object())
        Dim Tool_name_index As Integer = CInt(Payload(0))

        Dim Tool_reply_result As String = Payload(4).ToString
        Try
            ' The widget slot is fixed at 5 rather than taken from the payload's slot index.
            Dim WidgetView_index As Integer = 5
            ' A value of zero or less in Tool_In_Used means no widget is bound, so nothing is
            ' shown.
            If Tool_In_Used(WidgetView_index) > 0 Then
                If WidgetView.Documents.Count > 0 Then
                    For widget_loop = 0 To WidgetView.Documents.Count - 1
                        Dim Widget_Document As Views.BaseDocument = WidgetView.Documents(widget_loop)
                        ' Each document whose Tag parses to the bound widget number is updated, so
                        ' duplicate tags all receive the same reply.
                        If Tool_In_Used(WidgetView_index) = CInt(Widget_Document.Tag.ToString) Then
                            Dim Tool_Checklist() As String = Nothing
                            Dim Order_Overview_do As Order_Overview = CType(Widget_Document.Control, Order_Overview) 'convert the tab content into the order overview format
                            ' Passes False with a Nothing checklist, so only the reply text is
                            ' supplied for display.
                            Order_Overview_do.Tool_Starting_Conditions_Display(False, Tool_Checklist, Tool_reply_result)
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ' A missing Tag, a non-numeric Tag or a control that is not an Order_Overview ends the
            ' loop and is logged here.
            log.add_log(ex)
        End Try
    End Sub

    Private Sub Tool_6_Supplier_Code_Error_Event(sender As Object, e As EventArgs)

        Dim Payload As Object() = DirectCast(sender, Object())
        Dim Tool_name_index As Integer = CInt(Payload(0))
        Dim ToolID As Integer = CInt(Payload(1))
        If ToolID = Tool_ID(Tool_name_index) Then
            ' Status 2 marks a supplier code error for this slot only and leaves the enable status
            ' unchanged.
            Tool_Connect_Status(Tool_name_index) = 2
        End If

    End Sub

    ''' <summary>
    ''' Marks the slot connected (status 1). When that slot is a hotspot, every hotspot slot becomes
    ''' connected; for example, hotspots in slots 1 and 4 both show 1 after slot 1 connects.
    ''' </summary>
    Private Sub Tool_7_Connected_Event(sender As Object, e As EventArgs)

        Dim Payload As Object() = DirectCast(sender, Object())
        Dim Tool_name_index As Integer = Payload(0)
        Dim Tool_Index As Integer = Payload(1)
        Dim Same_ToolID As Boolean
        Same_ToolID = Tool_Index = Tool_ID(Tool_name_index)

        If Same_ToolID = True Then
            Tool_Connect_Status(Tool_name_index) = 1
            Dim Tool_Type_Select As String = Tool_Type(Tool_name_index)

            If Tool_Type_Select = "TOOL_HOTSPOT" Then
                ' The loop bounds come from Tool_Name, so Tool_Type and Tool_Connect_Status must
                ' be at least as long.
                For loop_index = 0 To (Tool_Name.Length - 1)
                    If Tool_Type(loop_index) = "TOOL_HOTSPOT" Then
                        Tool_Connect_Status(loop_index) = 1
                    End If
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sets the slot to disconnected and disabled (both 0).
    ''' </summary>
    Private Sub Tool_7_Disconnected_Event(sender As Object, e As EventArgs)

        Dim Payload As Object() = DirectCast(sender, Object())
        Dim Tool_name_index As Integer = Payload(0)
        Dim Tool_Index As Integer = Payload(1)
        Dim Same_ToolID As Boolean
        Same_ToolID = Tool_Index = Tool_ID(Tool_name_index)

        If Same_ToolID = True Then
            Tool_Connect_Status(Tool_name_index) = 0
            Tool_Enable_Status(Tool_name_index) = 0
            Dim Tool_Type_Select As String = Tool_Type(Tool_name_index)

            ' Other hotspot slots lose only their connect status; their enable status is kept.
            If Tool_Type_Select = "TOOL_HOTSPOT" Then
                For loop_index = 0 To (Tool_Name.Length - 1)
                    If Tool_Type(loop_index) = "TOOL_HOTSPOT" Then
                        Tool_Connect_Status(loop_index) = 0
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the enable status to 1 only when the tool ID matches the slot.
    ''' </summary>
    Private Sub Tool_7_Enable_Event(sender As Object, e As EventArgs)
        Dim Payload As Object() = DirectCast(sender, Object())
        Dim Tool_name_index As Integer = CInt(Payload(0))
        Dim ToolID As Integer = CInt(Payload(1))
        Dim Same_ToolID As Boolean
        Same_ToolID = ToolID = Tool_ID(Tool_name_index)

        If Same_ToolID = True Then
            Tool_Enable_Status(Tool_name_index) = 1
        End If

    End Sub
    ''' <summary>
    ''' Mirrors the enable handler, resetting the enable status to 0 for the matching slot.
    ''' </summary>
    Private Sub Tool_7_Disable_Event(sender As Object, e As EventArgs)
        Dim Payload As Object() = DirectCast(sender, Object())
        Dim Tool_name_index As Integer = CInt(Payload(0))
        Dim ToolID As Integer = CInt(Payload(1))
        Dim Same_ToolID As Boolean
        Same_ToolID = ToolID = Tool_ID(Tool_name_index)

        If Same_ToolID = True Then
            Tool_Enable_Status(Tool_name_index) = 0
        End If
    End Sub

End Class
