' Handles connection, enable and data events from up to eight tool slots on the runtime form. Each
' handler's sender is an Object array: element 0 is the slot index and element 1 is the tool ID.
' Most handlers ignore the event unless that ID still equals Tool_ID for the slot. State goes into
' Tool_Connect_Status and Tool_Enable_Status, where 1 is on and 0 is off, and Tool_Connect_Status
' is set to 2 on a supplier code error. Data events are queued onto the form's thread, and the
' unfinished-display handler refreshes the open work-order document that belongs to the slot.
Imports DevExpress.XtraBars.Docking2010.Views

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Finds the open document whose Tag equals Tool_In_Used for the slot and refreshes its
    ''' overview with the tool name carried in element 4 of sender.
    ''' </summary>
    Private Sub Tool_3_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)

        Dim Indexs() As Object = sender
        Dim Tool_Index As Integer = Indexs(0)
        Dim Tool_Name As String = Indexs(4).ToString
        Try
            If WidgetView.Documents.Count > 0 Then
                Dim Open_Item_Cont As Integer = 0
                ' A Tool_In_Used value of zero or less means no work order is assigned to the
                ' slot, so no document is searched.
                Dim Allow_Up_fill As Boolean = Tool_In_Used(Tool_Index) > 0
                Dim Foind_the_Work_Order As Boolean = WidgetView.Documents.Count > 0
                Dim document_Order As BaseDocument

                Dim Overview As Order_Overview



                If Allow_Up_fill = True Then
                    If Foind_the_Work_Order = True Then

                        Dim Item_Qty As Integer = Me.WidgetView.Documents.Count - 1
                        For i As Integer = 0 To Item_Qty

                            ' Open_Item_Cont advances in step with i, so documents 0 to Count-1
                            ' are visited in order. For example, with Tool_In_Used = 42 and
                            ' document Tags "17" and "42", the match is at index 1.
                            document_Order = WidgetView.Documents.Item(Open_Item_Cont)
                            ' Each document's Tag holds its work-order (task) number.
                            Dim Compare_Box As Boolean = (Tool_In_Used(Tool_Index) = System.Convert.ToInt32(document_Order.Tag.ToString))
                            If Compare_Box = True Then
                                ' The document's control is cast to Order_Overview, and a control
                                ' of another type throws into the Catch below.
                                Overview = document_Order.Control
                                Dim firstName() As String = {}
                                Sub_UpDate_Overview_Form(Overview, False, firstName, Tool_Name)
                                ' Leaving here means only the first matching document is updated.
                                Exit Sub
                            End If

                            Open_Item_Cont = Open_Item_Cont + 1
                        Next

                    End If
                End If

            End If
        Catch ex As Exception
            ' Any failure is handed to GUI_Exception instead of propagating, including a Tag that
            ' Convert.ToInt32 cannot parse.
            GUI_Exception(ex)
        End Try
    End Sub

    Private Sub Tool_3_Supplier_Code_Error_Event(sender As Object, e As EventArgs)

        Dim Indexs() As Object = sender
        Dim Tool_Index As Integer = Indexs(0)
        Dim Tool_ID_Index As Integer = Indexs(1)

        ' Unlike the other events, this handler does not check whether the tool is MAIN.
        Dim ID_Compare As Boolean = Tool_ID_Index = Tool_ID(Tool_Index)
        If ID_Compare Then
            Tool_Connect_Status(Tool_Index) = 2
        End If

    End Sub
    Private Sub Tool_4_Connected_Event(sender As Object, e As EventArgs)
        Dim Indexs() As Object = sender
        Dim Tool_Index As Integer = Indexs(0)
        Dim Tool_ID_Index As Integer = Indexs(1)

        Dim ID_Compare As Boolean = Tool_ID_Index = Tool_ID(Tool_Index)
        If ID_Compare = False Then
            Exit Sub
        End If
        ' The slot is marked connected before the MAIN check, so non-MAIN tools stop here with
        ' only their own status changed.
        Tool_Connect_Status(Tool_Index) = 1

        Dim Tool_Type_Value As String = Tool_Type(Tool_Index)
        If Tool_Type_Value <> ("MAIN") Then
            Exit Sub
        End If
        ' A MAIN connection is shared by every MAIN slot among the first Tool_Name.Length entries.
        ' For example, if slots 0 and 3 are MAIN, a connect on slot 0 sets both to 1.
        Dim Length As Integer = Tool_Name.Length - 1
        For i As Integer = 0 To Length
            Dim Tool_Type_Compare As Boolean = Tool_Type(i) = ("MAIN")
            If Tool_Type_Compare = True Then
                Tool_Connect_Status(i) = 1
            End If
        Next
    End Sub
    Private Sub Tool_4_Disconnected_Event(sender As Object, e As EventArgs)
        Dim Indexs() As Object = sender
        Dim Tool_Index As Integer = Indexs(0)
        Dim Tool_ID_Index As Integer = Indexs(1)

        Dim ID_Compare As Boolean = Tool_ID_Index = Tool_ID(Tool_Index)
        If ID_Compare = False Then
            Exit Sub
        End If

        ' The disconnecting slot loses both its connection and its enable state.
        Tool_Connect_Status(Tool_Index) = 0
        Tool_Enable_Status(Tool_Index) = 0

        Dim Tool_Type_Value As String = Tool_Type(Tool_Index)
        If Tool_Type_Value <> ("MAIN") Then
            Exit Sub
        End If
        ' Other MAIN slots are marked disconnected, but their Tool_Enable_Status is left as it
        ' was.
        Dim Length As Integer = Tool_Name.Length - 1
        For i As Integer = 0 To Length
            Dim Tool_Type_Compare As Boolean = Tool_Type(i) = ("MAIN")
            If Tool_Type_Compare = True Then
                Tool_Connect_Status(i) = 0
            End If
        Next

    End Sub
    Private Sub Tool_4_Enable_Event(sender As Object, e As EventArgs)
        Dim Indexs() As Object = sender
        Dim Tool_Index As Integer = Indexs(0)
        Dim Tool_ID_Index As Integer = Indexs(1)

        ' Only the matching slot's enable state changes, with no propagation to MAIN slots.
        Dim ID_Compare As Boolean = Tool_ID_Index = Tool_ID(Tool_Index)
        If ID_Compare = True Then
            Tool_Enable_Status(Tool_Index) = 1
        End If
    End Sub
    Private Sub Tool_4_Disable_Event(sender As Object, e As EventArgs)
        Dim Indexs() As Object = sender
        Dim Tool_Index As Integer = Indexs(0)
        Dim Tool_ID_Index As Integer = Indexs(1)

        Dim ID_Compare As Boolean = Tool_ID_Index = Tool_ID(Tool_Index)
        If ID_Compare = True Then
            Tool_Enable_Status(Tool_Index) = 0

        End If
    End Sub
    Private Sub Tool_4_Data_Event(sender As Object, e As EventArgs)
        Dim Indexs() As Object = sender
        Dim Tool_Index As Integer = Indexs(0)
        Dim Tool_ID_Index As Integer = Indexs(1)
        ' This drops events that still carry a tool ID other than the one currently assigned to
        ' the slot.
        Dim Need_Up_Date As Boolean = Tool_ID_Index = Tool_ID(Tool_Index)
        If Need_Up_Date Then
            ' Slot indexes 0 to 7 map to Tool_1 through Tool_8 display routines, and any other
            ' index is ignored. BeginInvoke queues the routine on the form's thread and passes the
            ' original sender array as its sender. An exception thrown while queuing, for example
            ' before the window handle exists, is discarded.
            Select Case Tool_Index
                Case 0
                    Try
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
        Else
            Exit Sub
        End If

    End Sub

End Class
